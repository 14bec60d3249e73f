<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MR_CONTROL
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
        Me.WAIT_MSG = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.REPEAT_COUNT = New DevComponents.Editors.IntegerInput()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MSG_ID = New DevComponents.Editors.IntegerInput()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MR_ADDRESS = New DevComponents.Editors.IntegerInput()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.REPEAT_COUNT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSG_ID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MR_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WAIT_MSG
        '
        Me.WAIT_MSG.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.WAIT_MSG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WAIT_MSG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WAIT_MSG.Location = New System.Drawing.Point(392, 3)
        Me.WAIT_MSG.Name = "WAIT_MSG"
        Me.WAIT_MSG.Size = New System.Drawing.Size(216, 19)
        Me.WAIT_MSG.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.WAIT_MSG.TabIndex = 12
        Me.WAIT_MSG.Tag = "5"
        Me.WAIT_MSG.Text = "Wait Until Message Finished Playing"
        Me.WAIT_MSG.TextColor = System.Drawing.Color.Black
        '
        'REPEAT_COUNT
        '
        Me.REPEAT_COUNT.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.REPEAT_COUNT.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.REPEAT_COUNT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.REPEAT_COUNT.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.REPEAT_COUNT.Location = New System.Drawing.Point(334, 3)
        Me.REPEAT_COUNT.MaxValue = 255
        Me.REPEAT_COUNT.MinValue = -1
        Me.REPEAT_COUNT.Name = "REPEAT_COUNT"
        Me.REPEAT_COUNT.ShowUpDown = True
        Me.REPEAT_COUNT.Size = New System.Drawing.Size(52, 20)
        Me.REPEAT_COUNT.TabIndex = 11
        Me.REPEAT_COUNT.Tag = "4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(142, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 25)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Message ID"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(77, 25)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "MR Address"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MSG_ID
        '
        Me.MSG_ID.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.MSG_ID.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.MSG_ID.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MSG_ID.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.MSG_ID.Location = New System.Drawing.Point(222, 3)
        Me.MSG_ID.MaxValue = 16
        Me.MSG_ID.MinValue = 1
        Me.MSG_ID.Name = "MSG_ID"
        Me.MSG_ID.ShowUpDown = True
        Me.MSG_ID.Size = New System.Drawing.Size(46, 20)
        Me.MSG_ID.TabIndex = 10
        Me.MSG_ID.Tag = "3"
        Me.MSG_ID.Value = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(274, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(54, 25)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Repeat"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MR_ADDRESS
        '
        Me.MR_ADDRESS.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        '
        '
        Me.MR_ADDRESS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.MR_ADDRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MR_ADDRESS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.MR_ADDRESS.Location = New System.Drawing.Point(86, 3)
        Me.MR_ADDRESS.MaxValue = 255
        Me.MR_ADDRESS.MinValue = 1
        Me.MR_ADDRESS.Name = "MR_ADDRESS"
        Me.MR_ADDRESS.ShowUpDown = True
        Me.MR_ADDRESS.Size = New System.Drawing.Size(50, 20)
        Me.MR_ADDRESS.TabIndex = 10
        Me.MR_ADDRESS.Tag = "2"
        Me.MR_ADDRESS.Value = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 56.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 222.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.WAIT_MSG, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MR_ADDRESS, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.REPEAT_COUNT, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MSG_ID, 3, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(611, 25)
        Me.TableLayoutPanel1.TabIndex = 15
        '
        'MR_CONTROL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "MR_CONTROL"
        Me.Size = New System.Drawing.Size(611, 25)
        CType(Me.REPEAT_COUNT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSG_ID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MR_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WAIT_MSG As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents REPEAT_COUNT As DevComponents.Editors.IntegerInput
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MSG_ID As DevComponents.Editors.IntegerInput
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents MR_ADDRESS As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

End Class
