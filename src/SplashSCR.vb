Public Class SplashSCR
    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        Dim g As Graphics = pevent.Graphics
        ' Stretches the image over the whole form, so BackColor never shows.
        g.DrawImage(My.Resources.spalshscreen, New Rectangle(0, 0, Me.Width, Me.Height))
    End Sub

    ''' <summary>
    ''' No base call, so Paint handlers on this form never run.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    End Sub

End Class
