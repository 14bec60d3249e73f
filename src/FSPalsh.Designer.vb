<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fspalsh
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fspalsh))
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.FI_PROGGRESS = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.BTN_RETRY = New DevComponents.DotNetBar.ButtonX()
        Me.BTN_CONT = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Navy
        Me.LabelX1.Location = New System.Drawing.Point(12, 4)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(152, 35)
        Me.LabelX1.TabIndex = 0
        Me.LabelX1.Text = "Connecting To FI600"
        '
        'FI_PROGGRESS
        '
        Me.FI_PROGGRESS.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.FI_PROGGRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FI_PROGGRESS.FocusCuesEnabled = False
        Me.FI_PROGGRESS.Location = New System.Drawing.Point(12, 40)
        Me.FI_PROGGRESS.Name = "FI_PROGGRESS"
        Me.FI_PROGGRESS.Size = New System.Drawing.Size(341, 10)
        Me.FI_PROGGRESS.TabIndex = 1
        Me.FI_PROGGRESS.Text = "ProgressBarX1"
        '
        'BTN_RETRY
        '
        Me.BTN_RETRY.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTN_RETRY.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BTN_RETRY.Location = New System.Drawing.Point(232, 13)
        Me.BTN_RETRY.Name = "BTN_RETRY"
        Me.BTN_RETRY.Size = New System.Drawing.Size(56, 23)
        Me.BTN_RETRY.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTN_RETRY.TabIndex = 2
        Me.BTN_RETRY.Text = "Retry"
        '
        'BTN_CONT
        '
        Me.BTN_CONT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTN_CONT.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BTN_CONT.Location = New System.Drawing.Point(294, 13)
        Me.BTN_CONT.Name = "BTN_CONT"
        Me.BTN_CONT.Size = New System.Drawing.Size(59, 23)
        Me.BTN_CONT.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTN_CONT.TabIndex = 2
        Me.BTN_CONT.Text = "Continue"
        Me.BTN_CONT.Visible = False
        '
        'fspalsh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(366, 57)
        Me.Controls.Add(Me.BTN_CONT)
        Me.Controls.Add(Me.BTN_RETRY)
        Me.Controls.Add(Me.FI_PROGGRESS)
        Me.Controls.Add(Me.LabelX1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fspalsh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form3"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents FI_PROGGRESS As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents BTN_RETRY As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BTN_CONT As DevComponents.DotNetBar.ButtonX
End Class
