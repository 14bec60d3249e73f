''' <summary>
''' Form whose ButtonX1 click handler is empty, so clicking it does nothing.
''' </summary>
Public Class Add_Task_PANEL

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click

    End Sub
End Class
