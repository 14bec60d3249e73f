Public Class ZV_ROW
    Sub New(ZoneNumber As Integer, State As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ZR_ZONE.Text = ZoneNumber
        ' The designer sets the bar's Maximum to 1, so State spans 0 to 1.
        ZR_STATE.Value = State
    End Sub

End Class
