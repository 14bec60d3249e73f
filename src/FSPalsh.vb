''' <summary>
''' Wires a label click, the form load and the retry button click to handlers whose bodies run no
''' code.
''' </summary>
Public Class fspalsh

    Private Sub LabelX1_Click(sender As Object, e As EventArgs) Handles LabelX1.Click

    End Sub

    Private Sub fspalsh_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub BTN_RETRY_Click(sender As Object, e As EventArgs) Handles BTN_RETRY.Click

    End Sub
End Class
