<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ZV_ROW
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ZR_STATE = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.ZR_ZONE = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ZR_STATE, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ZR_ZONE, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ZR_STATE
        '
        Me.ZR_STATE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ZR_STATE.ColorTable = DevComponents.DotNetBar.eProgressBarItemColor.Paused
        Me.ZR_STATE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZR_STATE.Location = New System.Drawing.Point(75, 4)
        Me.ZR_STATE.Maximum = 1
        Me.ZR_STATE.Name = "ZR_STATE"
        Me.ZR_STATE.Size = New System.Drawing.Size(63, 19)
        Me.ZR_STATE.TabIndex = 0
        Me.ZR_STATE.Text = "ZONE"
        '
        'ZR_ZONE
        '
        Me.ZR_ZONE.BackColor = System.Drawing.Color.White
        Me.ZR_ZONE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ZR_ZONE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZR_ZONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZR_ZONE.ForeColor = System.Drawing.Color.Black
        Me.ZR_ZONE.Location = New System.Drawing.Point(4, 4)
        Me.ZR_ZONE.Name = "ZR_ZONE"
        Me.ZR_ZONE.Size = New System.Drawing.Size(64, 19)
        Me.ZR_ZONE.TabIndex = 1
        Me.ZR_ZONE.Text = "255"
        Me.ZR_ZONE.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ZV_ROW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ZV_ROW"
        Me.Size = New System.Drawing.Size(142, 27)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents ZR_STATE As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents ZR_ZONE As DevComponents.DotNetBar.LabelX
End Class
