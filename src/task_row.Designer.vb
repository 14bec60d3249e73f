<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class task_row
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
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.ComboBoxEx1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.C_Disabled = New DevComponents.Editors.ComboItem()
        Me.C_MR = New DevComponents.Editors.ComboItem()
        Me.C_ZS = New DevComponents.Editors.ComboItem()
        Me.C_RELAY = New DevComponents.Editors.ComboItem()
        Me.C_DELAY = New DevComponents.Editors.ComboItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OT_PAN = New System.Windows.Forms.Panel()
        Me.TASK_PANEL = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.OT_PAN.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(3, 3)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(58, 31)
        Me.LabelX1.TabIndex = 2
        Me.LabelX1.Text = "01"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(67, 3)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(76, 31)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "Task Type"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ComboBoxEx1
        '
        Me.ComboBoxEx1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxEx1.DisplayMember = "Text"
        Me.ComboBoxEx1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxEx1.FormattingEnabled = True
        Me.ComboBoxEx1.ItemHeight = 14
        Me.ComboBoxEx1.Items.AddRange(New Object() {Me.C_Disabled, Me.C_MR, Me.C_ZS, Me.C_RELAY, Me.C_DELAY})
        Me.ComboBoxEx1.Location = New System.Drawing.Point(149, 8)
        Me.ComboBoxEx1.Name = "ComboBoxEx1"
        Me.ComboBoxEx1.Size = New System.Drawing.Size(126, 20)
        Me.ComboBoxEx1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ComboBoxEx1.TabIndex = 4
        Me.ComboBoxEx1.ValueMember = "0"
        '
        'C_Disabled
        '
        Me.C_Disabled.Text = "Disabled"
        '
        'C_MR
        '
        Me.C_MR.Text = "Message Recorder"
        '
        'C_ZS
        '
        Me.C_ZS.Text = "Zone Selector"
        '
        'C_RELAY
        '
        Me.C_RELAY.Text = "Relay"
        '
        'C_DELAY
        '
        Me.C_DELAY.Text = "Delay"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBoxEx1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OT_PAN, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(939, 37)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'OT_PAN
        '
        Me.OT_PAN.BackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer))
        Me.OT_PAN.Controls.Add(Me.TASK_PANEL)
        Me.OT_PAN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OT_PAN.Location = New System.Drawing.Point(278, 0)
        Me.OT_PAN.Margin = New System.Windows.Forms.Padding(0)
        Me.OT_PAN.Name = "OT_PAN"
        Me.OT_PAN.Padding = New System.Windows.Forms.Padding(3)
        Me.OT_PAN.Size = New System.Drawing.Size(661, 37)
        Me.OT_PAN.TabIndex = 7
        '
        'TASK_PANEL
        '
        Me.TASK_PANEL.AllowDrop = True
        Me.TASK_PANEL.BackColor = System.Drawing.Color.Gainsboro
        Me.TASK_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TASK_PANEL.Location = New System.Drawing.Point(3, 3)
        Me.TASK_PANEL.Margin = New System.Windows.Forms.Padding(0)
        Me.TASK_PANEL.Name = "TASK_PANEL"
        Me.TASK_PANEL.Size = New System.Drawing.Size(655, 31)
        Me.TASK_PANEL.TabIndex = 8
        '
        'task_row
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "task_row"
        Me.Size = New System.Drawing.Size(939, 40)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.OT_PAN.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ComboBoxEx1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents C_Disabled As DevComponents.Editors.ComboItem
    Friend WithEvents C_MR As DevComponents.Editors.ComboItem
    Friend WithEvents C_ZS As DevComponents.Editors.ComboItem
    Friend WithEvents C_RELAY As DevComponents.Editors.ComboItem
    Friend WithEvents C_DELAY As DevComponents.Editors.ComboItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OT_PAN As Panel
    Friend WithEvents TASK_PANEL As Panel
End Class
