<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Download_Status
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
        Me.FI_PROGGRESS = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.FI_INFO = New DevComponents.DotNetBar.LabelX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FI_PROGGRESS
        '
        Me.FI_PROGGRESS.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.FI_PROGGRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FI_PROGGRESS.FocusCuesEnabled = False
        Me.FI_PROGGRESS.Location = New System.Drawing.Point(11, 38)
        Me.FI_PROGGRESS.Name = "FI_PROGGRESS"
        Me.FI_PROGGRESS.Size = New System.Drawing.Size(374, 10)
        Me.FI_PROGGRESS.TabIndex = 6
        Me.FI_PROGGRESS.Text = "ProgressBarX1"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = CType(3, DevComponents.DotNetBar.eButtonColor)
        Me.ButtonX1.Location = New System.Drawing.Point(345, 11)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(40, 23)
        Me.ButtonX1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX1.TabIndex = 7
        Me.ButtonX1.Text = "OK"
        Me.ButtonX1.Visible = False
        '
        'FI_INFO
        '
        Me.FI_INFO.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.FI_INFO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.FI_INFO.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FI_INFO.ForeColor = System.Drawing.Color.Navy
        Me.FI_INFO.Location = New System.Drawing.Point(11, 11)
        Me.FI_INFO.Name = "FI_INFO"
        Me.FI_INFO.Size = New System.Drawing.Size(328, 23)
        Me.FI_INFO.TabIndex = 5
        Me.FI_INFO.Text = "Connecting To FI600"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.FI_INFO)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.FI_PROGGRESS)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(401, 58)
        Me.Panel1.TabIndex = 10
        '
        'Download_Status
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(401, 58)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Download_Status"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Downloading Settings"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FI_PROGGRESS As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FI_INFO As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
