Public Class MR_CONTROL
    Dim MR_DATA(6) As Byte
    Public ReadOnly Property C_DATA As Byte()
        Get
            Return MR_DATA
        End Get
    End Property


    ''' <summary>
    ''' Edits write into the caller's Config array itself; it needs six bytes, indexed by each
    ''' control's Tag.
    ''' </summary>
    Public Sub New(Config As Byte())

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MR_DATA = Config
        MR_ADDRESS.Value = Config(MR_ADDRESS.Tag)
        MSG_ID.Value = Config(MSG_ID.Tag)
        REPEAT_COUNT.Value = Config(REPEAT_COUNT.Tag)
        WAIT_MSG.Checked = Config(WAIT_MSG.Tag) <> 0

    End Sub

    Private Sub MR_ADDRESS_ValueChanged(sender As Object, e As EventArgs) Handles MSG_ID.ValueChanged, REPEAT_COUNT.ValueChanged, MR_ADDRESS.ValueChanged
        Try
            ' A repeat of -1 is kept as the byte 255.
            MR_DATA(sender.Tag) = sender.Value And 255
        Catch ex As Exception

        End Try
    End Sub

    Private Sub WAIT_MSG_CheckedChanged(sender As Object, e As EventArgs) Handles WAIT_MSG.CheckedChanged
        MR_DATA(sender.tag) = sender.Checked
    End Sub

End Class
