Public Class SplashSCR
    Protected Overrides Sub OnPaintBackground(ByVal pevent As PaintEventArgs)
        Dim g As Graphics = pevent.Graphics
        ' Stretches the image over the whole form, so BackColor never shows. Each read of the
        ' resource makes a new bitmap, which is disposed once drawn.
        Using SPLASH As Image = My.Resources.spalshscreen
            g.DrawImage(SPLASH, New Rectangle(0, 0, Me.Width, Me.Height))
        End Using
    End Sub

    ''' <summary>
    ''' No base call, so Paint handlers on this form never run.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
    End Sub

End Class
