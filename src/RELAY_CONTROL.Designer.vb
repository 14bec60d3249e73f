<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RELAY_CONTROL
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RLY_1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RLY_2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RLY_3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RLY_4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RLY_1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RLY_2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RLY_3, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RLY_4, 7, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(579, 26)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 26)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "RELAY 1"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(147, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 26)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "RELAY 2"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(291, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 26)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "RELAY 3"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(435, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 26)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "RELAY 4"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'RLY_1
        '
        Me.RLY_1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RLY_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RLY_1.Location = New System.Drawing.Point(73, 3)
        Me.RLY_1.Name = "RLY_1"
        Me.RLY_1.Size = New System.Drawing.Size(68, 20)
        Me.RLY_1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RLY_1.TabIndex = 10
        Me.RLY_1.Tag = "2"
        '
        'RLY_2
        '
        Me.RLY_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RLY_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RLY_2.Location = New System.Drawing.Point(217, 3)
        Me.RLY_2.Name = "RLY_2"
        Me.RLY_2.Size = New System.Drawing.Size(68, 20)
        Me.RLY_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RLY_2.TabIndex = 10
        Me.RLY_2.Tag = "3"
        '
        'RLY_3
        '
        Me.RLY_3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RLY_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RLY_3.Location = New System.Drawing.Point(361, 3)
        Me.RLY_3.Name = "RLY_3"
        Me.RLY_3.Size = New System.Drawing.Size(68, 20)
        Me.RLY_3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RLY_3.TabIndex = 10
        Me.RLY_3.Tag = "4"
        '
        'RLY_4
        '
        Me.RLY_4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RLY_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RLY_4.Location = New System.Drawing.Point(505, 3)
        Me.RLY_4.Name = "RLY_4"
        Me.RLY_4.Size = New System.Drawing.Size(71, 20)
        Me.RLY_4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RLY_4.TabIndex = 10
        Me.RLY_4.Tag = "5"
        '
        'RELAY_CONTROL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "RELAY_CONTROL"
        Me.Size = New System.Drawing.Size(579, 26)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents RLY_1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RLY_2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RLY_3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RLY_4 As DevComponents.DotNetBar.Controls.SwitchButton
End Class
