Public Class DELAY_CONTROL
    Dim DLY_DATA(6) As Byte
    Public ReadOnly Property C_DATA As Byte()
        Get
            Return DLY_DATA
        End Get
    End Property

    ''' <summary>
    ''' Keeps the caller's array itself; the delay is held in bytes 2 and 3, high byte first.
    ''' </summary>
    Public Sub New(Config As Byte())
        InitializeComponent()
        DLY_DATA = Config
        DELAY_TIME.Value = (CInt(Config(2)) << 8) Or Config(3)
    End Sub

    Private Sub DELAY_TIME_ValueChanged(sender As Object, e As EventArgs) Handles DELAY_TIME.ValueChanged
        DLY_DATA(2) = DELAY_TIME.Value >> 8
        DLY_DATA(3) = DELAY_TIME.Value And 255
    End Sub
End Class
