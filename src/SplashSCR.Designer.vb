<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashSCR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BTN_CONT = New DevComponents.DotNetBar.ButtonX()
        Me.BTN_RETRY = New DevComponents.DotNetBar.ButtonX()
        Me.FI_PROGGRESS = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.FI_INFO = New DevComponents.DotNetBar.LabelX()
        Me.SuspendLayout()
        '
        'BTN_CONT
        '
        Me.BTN_CONT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTN_CONT.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTN_CONT.Location = New System.Drawing.Point(362, 208)
        Me.BTN_CONT.Name = "BTN_CONT"
        Me.BTN_CONT.Size = New System.Drawing.Size(59, 23)
        Me.BTN_CONT.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BTN_CONT.TabIndex = 5
        Me.BTN_CONT.TabStop = False
        Me.BTN_CONT.Text = "Continue"
        Me.BTN_CONT.Visible = False
        '
        'BTN_RETRY
        '
        Me.BTN_RETRY.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTN_RETRY.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BTN_RETRY.Location = New System.Drawing.Point(300, 208)
        Me.BTN_RETRY.Name = "BTN_RETRY"
        Me.BTN_RETRY.Size = New System.Drawing.Size(56, 23)
        Me.BTN_RETRY.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BTN_RETRY.TabIndex = 6
        Me.BTN_RETRY.TabStop = False
        Me.BTN_RETRY.Text = "Retry"
        Me.BTN_RETRY.Visible = False
        '
        'FI_PROGGRESS
        '
        Me.FI_PROGGRESS.BackColor = System.Drawing.Color.Transparent
        Me.FI_PROGGRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FI_PROGGRESS.FocusCuesEnabled = False
        Me.FI_PROGGRESS.Location = New System.Drawing.Point(62, 192)
        Me.FI_PROGGRESS.Name = "FI_PROGGRESS"
        Me.FI_PROGGRESS.Size = New System.Drawing.Size(359, 10)
        Me.FI_PROGGRESS.TabIndex = 4
        Me.FI_PROGGRESS.Text = "ProgressBarX1"
        '
        'FI_INFO
        '
        Me.FI_INFO.BackColor = System.Drawing.Color.Transparent
        Me.FI_INFO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FI_INFO.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FI_INFO.ForeColor = System.Drawing.Color.Navy
        Me.FI_INFO.Location = New System.Drawing.Point(62, 165)
        Me.FI_INFO.Name = "FI_INFO"
        Me.FI_INFO.Size = New System.Drawing.Size(359, 23)
        Me.FI_INFO.TabIndex = 3
        Me.FI_INFO.Text = "Connecting To FI600"
        '
        'SplashSCR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(439, 260)
        Me.ControlBox = False
        Me.Controls.Add(Me.BTN_CONT)
        Me.Controls.Add(Me.BTN_RETRY)
        Me.Controls.Add(Me.FI_PROGGRESS)
        Me.Controls.Add(Me.FI_INFO)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashSCR"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SplashSCR"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BTN_CONT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BTN_RETRY As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FI_PROGGRESS As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents FI_INFO As DevComponents.DotNetBar.LabelX
End Class
