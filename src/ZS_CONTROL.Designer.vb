<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZS_CONTROL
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VAL_ADD_TYPE = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ComboItem1 = New DevComponents.Editors.ComboItem()
        Me.ComboItem2 = New DevComponents.Editors.ComboItem()
        Me.VAL_TRIGSTATE = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VAL_ADDRESS = New DevComponents.Editors.IntegerInput()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.VAL_PRIORITY = New DevComponents.Editors.IntegerInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LBL_X = New System.Windows.Forms.Label()
        Me.Set_NO = New DevComponents.Editors.IntegerInput()
        CType(Me.VAL_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VAL_PRIORITY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.Set_NO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(116, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 31)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Type"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VAL_ADD_TYPE
        '
        Me.VAL_ADD_TYPE.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VAL_ADD_TYPE.DisplayMember = "Text"
        Me.VAL_ADD_TYPE.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.VAL_ADD_TYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VAL_ADD_TYPE.FormattingEnabled = True
        Me.VAL_ADD_TYPE.ItemHeight = 14
        Me.VAL_ADD_TYPE.Items.AddRange(New Object() {Me.ComboItem1, Me.ComboItem2})
        Me.VAL_ADD_TYPE.Location = New System.Drawing.Point(162, 5)
        Me.VAL_ADD_TYPE.Name = "VAL_ADD_TYPE"
        Me.VAL_ADD_TYPE.Size = New System.Drawing.Size(139, 20)
        Me.VAL_ADD_TYPE.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.VAL_ADD_TYPE.TabIndex = 7
        Me.VAL_ADD_TYPE.Tag = "10"
        '
        'ComboItem1
        '
        Me.ComboItem1.Text = "Channel Specific"
        '
        'ComboItem2
        '
        Me.ComboItem2.Text = "All Call"
        '
        'VAL_TRIGSTATE
        '
        '
        '
        '
        Me.VAL_TRIGSTATE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.VAL_TRIGSTATE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VAL_TRIGSTATE.Location = New System.Drawing.Point(644, 3)
        Me.VAL_TRIGSTATE.Name = "VAL_TRIGSTATE"
        Me.VAL_TRIGSTATE.OffText = "Detrigger"
        Me.VAL_TRIGSTATE.OnText = "Trigger"
        Me.VAL_TRIGSTATE.Size = New System.Drawing.Size(117, 25)
        Me.VAL_TRIGSTATE.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.VAL_TRIGSTATE.TabIndex = 13
        Me.VAL_TRIGSTATE.Tag = "5"
        Me.VAL_TRIGSTATE.Value = True
        Me.VAL_TRIGSTATE.ValueObject = "Y"
        '
        'VAL_ADDRESS
        '
        Me.VAL_ADDRESS.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.VAL_ADDRESS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.VAL_ADDRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.VAL_ADDRESS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.VAL_ADDRESS.Location = New System.Drawing.Point(65, 5)
        Me.VAL_ADDRESS.MaxValue = 255
        Me.VAL_ADDRESS.MinValue = 1
        Me.VAL_ADDRESS.Name = "VAL_ADDRESS"
        Me.VAL_ADDRESS.ShowUpDown = True
        Me.VAL_ADDRESS.Size = New System.Drawing.Size(45, 20)
        Me.VAL_ADDRESS.TabIndex = 12
        Me.VAL_ADDRESS.Tag = "2"
        Me.VAL_ADDRESS.Value = 255
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 31)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Address"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VAL_PRIORITY
        '
        Me.VAL_PRIORITY.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.VAL_PRIORITY.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.VAL_PRIORITY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.VAL_PRIORITY.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.VAL_PRIORITY.Location = New System.Drawing.Point(368, 5)
        Me.VAL_PRIORITY.MaxValue = 255
        Me.VAL_PRIORITY.MinValue = 1
        Me.VAL_PRIORITY.Name = "VAL_PRIORITY"
        Me.VAL_PRIORITY.ShowUpDown = True
        Me.VAL_PRIORITY.Size = New System.Drawing.Size(50, 20)
        Me.VAL_PRIORITY.TabIndex = 12
        Me.VAL_PRIORITY.Tag = "4"
        Me.VAL_PRIORITY.Value = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(307, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 31)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Priority"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 10
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VAL_ADDRESS, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VAL_TRIGSTATE, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VAL_ADD_TYPE, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VAL_PRIORITY, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LBL_X, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Set_NO, 7, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 31)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'LBL_X
        '
        Me.LBL_X.AutoSize = True
        Me.LBL_X.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBL_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LBL_X.ForeColor = System.Drawing.Color.Black
        Me.LBL_X.Location = New System.Drawing.Point(424, 0)
        Me.LBL_X.Name = "LBL_X"
        Me.LBL_X.Size = New System.Drawing.Size(46, 31)
        Me.LBL_X.TabIndex = 14
        Me.LBL_X.Text = "Set No"
        Me.LBL_X.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Set_NO
        '
        Me.Set_NO.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.Set_NO.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.Set_NO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.Set_NO.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.Set_NO.Location = New System.Drawing.Point(476, 5)
        Me.Set_NO.MaxValue = 10
        Me.Set_NO.MinValue = 1
        Me.Set_NO.Name = "Set_NO"
        Me.Set_NO.ShowUpDown = True
        Me.Set_NO.Size = New System.Drawing.Size(48, 20)
        Me.Set_NO.TabIndex = 12
        Me.Set_NO.Tag = "3"
        Me.Set_NO.Value = 1
        '
        'ZS_CONTROL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ZS_CONTROL"
        Me.Size = New System.Drawing.Size(764, 31)
        CType(Me.VAL_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VAL_PRIORITY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.Set_NO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents VAL_ADD_TYPE As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents VAL_TRIGSTATE As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VAL_ADDRESS As DevComponents.Editors.IntegerInput
    Friend WithEvents Label4 As Label
    Friend WithEvents VAL_PRIORITY As DevComponents.Editors.IntegerInput
    Friend WithEvents Label5 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LBL_X As Label
    Friend WithEvents Set_NO As DevComponents.Editors.IntegerInput
End Class
