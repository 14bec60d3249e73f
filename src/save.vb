Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Public Class save

    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        ' Once the button reads OK, a click closes the dialog instead of uploading again.
        If sender.text = "OK" Then
            ' Close ends the modal loop that ShowDialog runs; Mono keeps it running past Dispose alone.
            Me.Close()
            Me.Dispose()
            Exit Sub
        End If
        DFCU_UPLOAD_CONFIGURATION(ProgressBarX1, status, sender)
    End Sub

    Private Sub save_Load(sender As Object, e As EventArgs) Handles Me.Load
        ButtonX1.Text = "Upload"
        ProgressBarX1.Value = 0
    End Sub
End Class
