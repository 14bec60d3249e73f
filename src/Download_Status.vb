''' <summary>
''' Status window that takes its title from the constructor argument; SET_CLOSE shows ButtonX1 and
''' stores a callback, which runs when the form is closing if one is set, and which the button also
''' runs before disposing the form.
''' </summary>
Public Class Download_Status
    Sub New(ByVal D_TITLE As String)
        InitializeComponent()
        Me.Text = D_TITLE
    End Sub
    Dim CX_A As [Action]
    Private Sub Download_Status_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CX_A IsNot Nothing Then
            CX_A()
        End If
    End Sub
    Private Sub Download_Status_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Public Sub SET_CLOSE(ByVal Close_D As [Action])
        ButtonX1.Visible = True
        CX_A = Close_D
    End Sub
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        CX_A()
        Me.Dispose()
    End Sub
End Class
