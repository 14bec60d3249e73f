<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CH_CONFIG
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CH_LABEL = New DevComponents.DotNetBar.LabelX()
        Me.SET_NO = New DevComponents.Editors.IntegerInput()
        Me.ZONE_LIST = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.SET_NO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CH_LABEL
        '
        Me.CH_LABEL.BackColor = System.Drawing.Color.White
        Me.CH_LABEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_LABEL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CH_LABEL.ForeColor = System.Drawing.Color.Black
        Me.CH_LABEL.Name = "CH_LABEL"
        Me.CH_LABEL.TabIndex = 0
        Me.CH_LABEL.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'SET_NO
        '
        Me.SET_NO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SET_NO.MaxValue = 10
        Me.SET_NO.MinValue = 1
        Me.SET_NO.Name = "SET_NO"
        Me.SET_NO.ShowUpDown = True
        Me.SET_NO.TabIndex = 1
        Me.SET_NO.Value = 1
        '
        'ZONE_LIST
        '
        Me.ZONE_LIST.AutoScroll = True
        Me.ZONE_LIST.BackColor = System.Drawing.Color.White
        Me.ZONE_LIST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ZONE_LIST.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ZONE_LIST.Name = "ZONE_LIST"
        Me.ZONE_LIST.TabIndex = 2
        Me.ZONE_LIST.WrapContents = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CH_LABEL, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SET_NO, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ZONE_LIST, 0, 1)
        Me.TableLayoutPanel1.SetColumnSpan(Me.ZONE_LIST, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CH_CONFIG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CH_CONFIG"
        Me.Size = New System.Drawing.Size(160, 180)
        CType(Me.SET_NO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CH_LABEL As DevComponents.DotNetBar.LabelX
    Friend WithEvents SET_NO As DevComponents.Editors.IntegerInput
    Friend WithEvents ZONE_LIST As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
