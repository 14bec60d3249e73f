<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainF))
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TASK_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX4 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX5 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX6 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX11 = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.AE_CONNECT = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX7 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX8 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX9 = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.DINFO_NAME = New System.Windows.Forms.TextBox()
        Me.DINFO_ADDRESS = New DevComponents.Editors.IntegerInput()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DINFO_SNOOZE = New DevComponents.Editors.IntegerInput()
        Me.DINFO_PMR = New DevComponents.Editors.IntegerInput()
        Me.DINFO_SCANINTRAVEL = New DevComponents.Editors.IntegerInput()
        Me.DINFO_DEBOUNCE = New DevComponents.Editors.IntegerInput()
        Me.DINFO_CHOVERIDE = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.DINFO_CHSTART = New DevComponents.Editors.IntegerInput()
        Me.DINFO_CHEND = New DevComponents.Editors.IntegerInput()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BTN_UPDATE = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.FUW_CVERSION = New System.Windows.Forms.Label()
        Me.FUW_UPDATEVER = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CH_CONFIG_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ReflectionLabel1 = New DevComponents.DotNetBar.Controls.ReflectionLabel()
        Me.INFO_CONTAINER = New System.Windows.Forms.TableLayoutPanel()
        Me.INFO_VERSION = New System.Windows.Forms.Label()
        Me.DFCU_PNAME = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.INFO_NAME = New System.Windows.Forms.Label()
        Me.INFO_ADDRESS = New System.Windows.Forms.Label()
        Me.SuperTabControl2 = New DevComponents.DotNetBar.SuperTabControl()
        Me.SuperTabControlPanel4 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem4 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel5 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem5 = New DevComponents.DotNetBar.SuperTabItem()
        Me.SuperTabControlPanel6 = New DevComponents.DotNetBar.SuperTabControlPanel()
        Me.SuperTabItem6 = New DevComponents.DotNetBar.SuperTabItem()
        Me.Add_Task_PANEL1 = New Add_Task_PANEL()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.DINFO_ADDRESS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DINFO_SNOOZE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DINFO_PMR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DINFO_SCANINTRAVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DINFO_DEBOUNCE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.DINFO_CHSTART, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DINFO_CHEND, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.INFO_CONTAINER.SuspendLayout()
        CType(Me.SuperTabControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuperTabControl2.SuspendLayout()
        Me.SuperTabControlPanel4.SuspendLayout()
        Me.SuperTabControlPanel5.SuspendLayout()
        Me.SuperTabControlPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TASK_PANEL, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Add_Task_PANEL1, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1002, 591)
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'TASK_PANEL
        '
        Me.TASK_PANEL.AutoScroll = True
        Me.TASK_PANEL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.TASK_PANEL.BackColor = System.Drawing.Color.White
        Me.TASK_PANEL.ColumnCount = 1
        Me.TASK_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 996.0!))
        Me.TASK_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TASK_PANEL.Location = New System.Drawing.Point(3, 48)
        Me.TASK_PANEL.Name = "TASK_PANEL"
        Me.TASK_PANEL.RowCount = 2
        Me.TASK_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TASK_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TASK_PANEL.Size = New System.Drawing.Size(996, 502)
        Me.TASK_PANEL.TabIndex = 1
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 10
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX3, 9, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX4, 8, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX5, 7, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX6, 6, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX11, 5, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(996, 39)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'ButtonX3
        '
        Me.ButtonX3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX3.Location = New System.Drawing.Point(854, 3)
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(139, 33)
        Me.ButtonX3.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX3.TabIndex = 6
        Me.ButtonX3.Text = "Upload To Device"
        '
        'ButtonX4
        '
        Me.ButtonX4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX4.Location = New System.Drawing.Point(709, 3)
        Me.ButtonX4.Name = "ButtonX4"
        Me.ButtonX4.Size = New System.Drawing.Size(139, 33)
        Me.ButtonX4.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX4.TabIndex = 6
        Me.ButtonX4.Text = "Download From Device"
        '
        'ButtonX5
        '
        Me.ButtonX5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX5.Location = New System.Drawing.Point(619, 3)
        Me.ButtonX5.Name = "ButtonX5"
        Me.ButtonX5.Size = New System.Drawing.Size(84, 33)
        Me.ButtonX5.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX5.TabIndex = 6
        Me.ButtonX5.Text = "Load From File"
        '
        'ButtonX6
        '
        Me.ButtonX6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX6.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX6.Location = New System.Drawing.Point(529, 3)
        Me.ButtonX6.Name = "ButtonX6"
        Me.ButtonX6.Size = New System.Drawing.Size(84, 33)
        Me.ButtonX6.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX6.TabIndex = 6
        Me.ButtonX6.Text = "Save To File"
        '
        'ButtonX11
        '
        Me.ButtonX11.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX11.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonX11.Location = New System.Drawing.Point(448, 3)
        Me.ButtonX11.Name = "ButtonX11"
        Me.ButtonX11.Size = New System.Drawing.Size(75, 33)
        Me.ButtonX11.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX11.TabIndex = 7
        Me.ButtonX11.Text = "Reset Tasks"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.AE_CONNECT)
        Me.Panel1.Controls.Add(Me.ButtonX7)
        Me.Panel1.Controls.Add(Me.ButtonX8)
        Me.Panel1.Controls.Add(Me.ButtonX9)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel8)
        Me.Panel1.Controls.Add(Me.BTN_UPDATE)
        Me.Panel1.Controls.Add(Me.ButtonX1)
        Me.Panel1.Controls.Add(Me.FUW_CVERSION)
        Me.Panel1.Controls.Add(Me.FUW_UPDATEVER)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1002, 591)
        Me.Panel1.TabIndex = 0
        '
        'AE_CONNECT
        '
        Me.AE_CONNECT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.AE_CONNECT.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.AE_CONNECT.Location = New System.Drawing.Point(37, 332)
        Me.AE_CONNECT.Name = "AE_CONNECT"
        Me.AE_CONNECT.Size = New System.Drawing.Size(129, 23)
        Me.AE_CONNECT.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.AE_CONNECT.TabIndex = 9
        Me.AE_CONNECT.Text = "Connect To FI6000"
        Me.AE_CONNECT.Visible = False
        '
        'ButtonX7
        '
        Me.ButtonX7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX7.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.ButtonX7.Location = New System.Drawing.Point(338, 332)
        Me.ButtonX7.Name = "ButtonX7"
        Me.ButtonX7.Size = New System.Drawing.Size(67, 23)
        Me.ButtonX7.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX7.TabIndex = 4
        Me.ButtonX7.Text = "Save"
        '
        'ButtonX8
        '
        Me.ButtonX8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX8.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.ButtonX8.Location = New System.Drawing.Point(265, 332)
        Me.ButtonX8.Name = "ButtonX8"
        Me.ButtonX8.Size = New System.Drawing.Size(67, 23)
        Me.ButtonX8.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX8.TabIndex = 4
        Me.ButtonX8.Text = "Refresh"
        '
        'ButtonX9
        '
        Me.ButtonX9.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX9.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.ButtonX9.Location = New System.Drawing.Point(192, 332)
        Me.ButtonX9.Name = "ButtonX9"
        Me.ButtonX9.Size = New System.Drawing.Size(67, 23)
        Me.ButtonX9.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX9.TabIndex = 4
        Me.ButtonX9.Text = "Default"
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Label10, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Label11, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_NAME, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_ADDRESS, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_SNOOZE, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_PMR, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_SCANINTRAVEL, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_DEBOUNCE, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.DINFO_CHOVERIDE, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 1, 3)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(37, 87)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 9
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(368, 235)
        Me.TableLayoutPanel8.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 25)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Device Name"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(4, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 25)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Address"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(4, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 30)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Monitored Channels"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 105)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 25)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Channel Queue"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(4, 131)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 25)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Snooze Duration"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(4, 157)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 25)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Pulse Mode Threshold"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(4, 183)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 25)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Trigger Scan Interval  "
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(4, 209)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 25)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Debounce Threshold"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DINFO_NAME
        '
        Me.DINFO_NAME.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DINFO_NAME.Location = New System.Drawing.Point(136, 25)
        Me.DINFO_NAME.Name = "DINFO_NAME"
        Me.DINFO_NAME.Size = New System.Drawing.Size(228, 20)
        Me.DINFO_NAME.TabIndex = 1
        '
        'DINFO_ADDRESS
        '
        '
        '
        '
        Me.DINFO_ADDRESS.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_ADDRESS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_ADDRESS.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_ADDRESS.Location = New System.Drawing.Point(136, 51)
        Me.DINFO_ADDRESS.MaxValue = 255
        Me.DINFO_ADDRESS.MinValue = 1
        Me.DINFO_ADDRESS.Name = "DINFO_ADDRESS"
        Me.DINFO_ADDRESS.ShowUpDown = True
        Me.DINFO_ADDRESS.Size = New System.Drawing.Size(80, 20)
        Me.DINFO_ADDRESS.TabIndex = 2
        Me.DINFO_ADDRESS.Value = 1
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(4, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Parameter"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DINFO_SNOOZE
        '
        '
        '
        '
        Me.DINFO_SNOOZE.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_SNOOZE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_SNOOZE.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_SNOOZE.Location = New System.Drawing.Point(136, 134)
        Me.DINFO_SNOOZE.MaxValue = 255
        Me.DINFO_SNOOZE.MinValue = 0
        Me.DINFO_SNOOZE.Name = "DINFO_SNOOZE"
        Me.DINFO_SNOOZE.ShowUpDown = True
        Me.DINFO_SNOOZE.Size = New System.Drawing.Size(80, 20)
        Me.DINFO_SNOOZE.TabIndex = 2
        '
        'DINFO_PMR
        '
        '
        '
        '
        Me.DINFO_PMR.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_PMR.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_PMR.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_PMR.Location = New System.Drawing.Point(136, 160)
        Me.DINFO_PMR.MaxValue = 10000
        Me.DINFO_PMR.MinValue = 50
        Me.DINFO_PMR.Name = "DINFO_PMR"
        Me.DINFO_PMR.ShowUpDown = True
        Me.DINFO_PMR.Size = New System.Drawing.Size(80, 20)
        Me.DINFO_PMR.TabIndex = 2
        Me.DINFO_PMR.Value = 50
        '
        'DINFO_SCANINTRAVEL
        '
        '
        '
        '
        Me.DINFO_SCANINTRAVEL.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_SCANINTRAVEL.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_SCANINTRAVEL.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_SCANINTRAVEL.Location = New System.Drawing.Point(136, 186)
        Me.DINFO_SCANINTRAVEL.MaxValue = 1000
        Me.DINFO_SCANINTRAVEL.MinValue = 50
        Me.DINFO_SCANINTRAVEL.Name = "DINFO_SCANINTRAVEL"
        Me.DINFO_SCANINTRAVEL.ShowUpDown = True
        Me.DINFO_SCANINTRAVEL.Size = New System.Drawing.Size(80, 20)
        Me.DINFO_SCANINTRAVEL.TabIndex = 2
        Me.DINFO_SCANINTRAVEL.Value = 50
        '
        'DINFO_DEBOUNCE
        '
        '
        '
        '
        Me.DINFO_DEBOUNCE.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_DEBOUNCE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_DEBOUNCE.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_DEBOUNCE.Location = New System.Drawing.Point(136, 212)
        Me.DINFO_DEBOUNCE.MaxValue = 5000
        Me.DINFO_DEBOUNCE.MinValue = 50
        Me.DINFO_DEBOUNCE.Name = "DINFO_DEBOUNCE"
        Me.DINFO_DEBOUNCE.ShowUpDown = True
        Me.DINFO_DEBOUNCE.Size = New System.Drawing.Size(80, 20)
        Me.DINFO_DEBOUNCE.TabIndex = 2
        Me.DINFO_DEBOUNCE.Value = 50
        '
        'DINFO_CHOVERIDE
        '
        Me.DINFO_CHOVERIDE.AutoSize = True
        Me.DINFO_CHOVERIDE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DINFO_CHOVERIDE.ForeColor = System.Drawing.Color.Black
        Me.DINFO_CHOVERIDE.Location = New System.Drawing.Point(136, 108)
        Me.DINFO_CHOVERIDE.Name = "DINFO_CHOVERIDE"
        Me.DINFO_CHOVERIDE.Size = New System.Drawing.Size(228, 19)
        Me.DINFO_CHOVERIDE.TabIndex = 4
        Me.DINFO_CHOVERIDE.Text = "True"
        Me.DINFO_CHOVERIDE.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(136, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(228, 20)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Setting"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.DINFO_CHSTART, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.DINFO_CHEND, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Label16, 1, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(136, 77)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(228, 24)
        Me.TableLayoutPanel9.TabIndex = 3
        '
        'DINFO_CHSTART
        '
        '
        '
        '
        Me.DINFO_CHSTART.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_CHSTART.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_CHSTART.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_CHSTART.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DINFO_CHSTART.Location = New System.Drawing.Point(3, 3)
        Me.DINFO_CHSTART.MaxValue = 24
        Me.DINFO_CHSTART.MinValue = 1
        Me.DINFO_CHSTART.Name = "DINFO_CHSTART"
        Me.DINFO_CHSTART.ShowUpDown = True
        Me.DINFO_CHSTART.Size = New System.Drawing.Size(88, 20)
        Me.DINFO_CHSTART.TabIndex = 2
        Me.DINFO_CHSTART.Value = 1
        '
        'DINFO_CHEND
        '
        '
        '
        '
        Me.DINFO_CHEND.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.DINFO_CHEND.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DINFO_CHEND.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.DINFO_CHEND.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DINFO_CHEND.Location = New System.Drawing.Point(136, 3)
        Me.DINFO_CHEND.MaxValue = 24
        Me.DINFO_CHEND.MinValue = 1
        Me.DINFO_CHEND.Name = "DINFO_CHEND"
        Me.DINFO_CHEND.ShowUpDown = True
        Me.DINFO_CHEND.Size = New System.Drawing.Size(89, 20)
        Me.DINFO_CHEND.TabIndex = 2
        Me.DINFO_CHEND.Value = 1
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(97, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 24)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "To"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTN_UPDATE
        '
        Me.BTN_UPDATE.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTN_UPDATE.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.BTN_UPDATE.Location = New System.Drawing.Point(338, 49)
        Me.BTN_UPDATE.Name = "BTN_UPDATE"
        Me.BTN_UPDATE.Size = New System.Drawing.Size(67, 23)
        Me.BTN_UPDATE.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.BTN_UPDATE.TabIndex = 1
        Me.BTN_UPDATE.Text = "Update"
        Me.BTN_UPDATE.Visible = False
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.ButtonX1.Location = New System.Drawing.Point(197, 49)
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(135, 23)
        Me.ButtonX1.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ButtonX1.TabIndex = 1
        Me.ButtonX1.Text = "Select Firmware Image"
        '
        'FUW_CVERSION
        '
        Me.FUW_CVERSION.AutoSize = True
        Me.FUW_CVERSION.ForeColor = System.Drawing.Color.Black
        Me.FUW_CVERSION.Location = New System.Drawing.Point(142, 28)
        Me.FUW_CVERSION.Name = "FUW_CVERSION"
        Me.FUW_CVERSION.Size = New System.Drawing.Size(79, 13)
        Me.FUW_CVERSION.TabIndex = 0
        Me.FUW_CVERSION.Text = "Not Connected"
        '
        'FUW_UPDATEVER
        '
        Me.FUW_UPDATEVER.AutoSize = True
        Me.FUW_UPDATEVER.ForeColor = System.Drawing.Color.Black
        Me.FUW_UPDATEVER.Location = New System.Drawing.Point(142, 55)
        Me.FUW_UPDATEVER.Name = "FUW_UPDATEVER"
        Me.FUW_UPDATEVER.Size = New System.Drawing.Size(16, 13)
        Me.FUW_UPDATEVER.TabIndex = 0
        Me.FUW_UPDATEVER.Text = "..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(34, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Update to"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(34, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Firmware Version"
        '
        'CH_CONFIG_PANEL
        '
        Me.CH_CONFIG_PANEL.AutoScroll = True
        Me.CH_CONFIG_PANEL.BackColor = System.Drawing.Color.White
        Me.CH_CONFIG_PANEL.ColumnCount = 4
        Me.CH_CONFIG_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.CH_CONFIG_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.CH_CONFIG_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.00001!))
        Me.CH_CONFIG_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.CH_CONFIG_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CH_CONFIG_PANEL.Location = New System.Drawing.Point(0, 0)
        Me.CH_CONFIG_PANEL.Name = "CH_CONFIG_PANEL"
        Me.CH_CONFIG_PANEL.RowCount = 6
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.CH_CONFIG_PANEL.Size = New System.Drawing.Size(1002, 591)
        Me.CH_CONFIG_PANEL.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SuperTabControl2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 106.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1008, 729)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel7.ColumnCount = 3
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 227.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.PictureBox1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ReflectionLabel1, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.INFO_CONTAINER, 2, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1002, 100)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(124, 94)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ReflectionLabel1
        '
        Me.ReflectionLabel1.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.ReflectionLabel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReflectionLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReflectionLabel1.Location = New System.Drawing.Point(133, 3)
        Me.ReflectionLabel1.Name = "ReflectionLabel1"
        Me.ReflectionLabel1.ReflectionEnabled = False
        Me.ReflectionLabel1.Size = New System.Drawing.Size(639, 94)
        Me.ReflectionLabel1.TabIndex = 1
        Me.ReflectionLabel1.Text = "&nbsp;&nbsp;<b><font size=""+6""><i>FI6000</i>&nbsp;<font color=""#575551"">Fireman" & _
            " Interface Configurator</font></font></b>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'INFO_CONTAINER
        '
        Me.INFO_CONTAINER.BackColor = System.Drawing.Color.White
        Me.INFO_CONTAINER.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.INFO_CONTAINER.ColumnCount = 2
        Me.INFO_CONTAINER.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.72727!))
        Me.INFO_CONTAINER.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.27273!))
        Me.INFO_CONTAINER.Controls.Add(Me.INFO_VERSION, 1, 1)
        Me.INFO_CONTAINER.Controls.Add(Me.DFCU_PNAME, 1, 0)
        Me.INFO_CONTAINER.Controls.Add(Me.Label9, 0, 0)
        Me.INFO_CONTAINER.Controls.Add(Me.Label12, 0, 1)
        Me.INFO_CONTAINER.Controls.Add(Me.Label13, 0, 2)
        Me.INFO_CONTAINER.Controls.Add(Me.Label14, 0, 3)
        Me.INFO_CONTAINER.Controls.Add(Me.INFO_NAME, 1, 2)
        Me.INFO_CONTAINER.Controls.Add(Me.INFO_ADDRESS, 1, 3)
        Me.INFO_CONTAINER.Dock = System.Windows.Forms.DockStyle.Fill
        Me.INFO_CONTAINER.ForeColor = System.Drawing.Color.White
        Me.INFO_CONTAINER.Location = New System.Drawing.Point(778, 3)
        Me.INFO_CONTAINER.Name = "INFO_CONTAINER"
        Me.INFO_CONTAINER.RowCount = 4
        Me.INFO_CONTAINER.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.1411!))
        Me.INFO_CONTAINER.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.63158!))
        Me.INFO_CONTAINER.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 38.94737!))
        Me.INFO_CONTAINER.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.INFO_CONTAINER.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.INFO_CONTAINER.Size = New System.Drawing.Size(221, 94)
        Me.INFO_CONTAINER.TabIndex = 2
        '
        'INFO_VERSION
        '
        Me.INFO_VERSION.AutoSize = True
        Me.INFO_VERSION.Dock = System.Windows.Forms.DockStyle.Fill
        Me.INFO_VERSION.ForeColor = System.Drawing.Color.Black
        Me.INFO_VERSION.Location = New System.Drawing.Point(98, 21)
        Me.INFO_VERSION.Name = "INFO_VERSION"
        Me.INFO_VERSION.Size = New System.Drawing.Size(119, 22)
        Me.INFO_VERSION.TabIndex = 2
        Me.INFO_VERSION.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DFCU_PNAME
        '
        Me.DFCU_PNAME.AutoSize = True
        Me.DFCU_PNAME.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DFCU_PNAME.ForeColor = System.Drawing.Color.Black
        Me.DFCU_PNAME.Location = New System.Drawing.Point(98, 1)
        Me.DFCU_PNAME.Name = "DFCU_PNAME"
        Me.DFCU_PNAME.Size = New System.Drawing.Size(119, 19)
        Me.DFCU_PNAME.TabIndex = 1
        Me.DFCU_PNAME.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 19)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "PORT"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 22)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Firmware Version"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(4, 44)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(87, 26)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Device Name"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(4, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(87, 22)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Address"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'INFO_NAME
        '
        Me.INFO_NAME.AutoSize = True
        Me.INFO_NAME.Dock = System.Windows.Forms.DockStyle.Fill
        Me.INFO_NAME.ForeColor = System.Drawing.Color.Black
        Me.INFO_NAME.Location = New System.Drawing.Point(98, 44)
        Me.INFO_NAME.Name = "INFO_NAME"
        Me.INFO_NAME.Size = New System.Drawing.Size(119, 26)
        Me.INFO_NAME.TabIndex = 3
        Me.INFO_NAME.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'INFO_ADDRESS
        '
        Me.INFO_ADDRESS.AutoSize = True
        Me.INFO_ADDRESS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.INFO_ADDRESS.ForeColor = System.Drawing.Color.Black
        Me.INFO_ADDRESS.Location = New System.Drawing.Point(98, 71)
        Me.INFO_ADDRESS.Name = "INFO_ADDRESS"
        Me.INFO_ADDRESS.Size = New System.Drawing.Size(119, 22)
        Me.INFO_ADDRESS.TabIndex = 3
        Me.INFO_ADDRESS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SuperTabControl2
        '
        '
        '
        '
        Me.SuperTabControl2.ControlBox.CloseBox.Name = ""
        '
        '
        '
        Me.SuperTabControl2.ControlBox.MenuBox.Name = ""
        Me.SuperTabControl2.ControlBox.Name = ""
        Me.SuperTabControl2.ControlBox.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabControl2.ControlBox.MenuBox, Me.SuperTabControl2.ControlBox.CloseBox})
        Me.SuperTabControl2.Controls.Add(Me.SuperTabControlPanel4)
        Me.SuperTabControl2.Controls.Add(Me.SuperTabControlPanel5)
        Me.SuperTabControl2.Controls.Add(Me.SuperTabControlPanel6)
        Me.SuperTabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControl2.Location = New System.Drawing.Point(3, 109)
        Me.SuperTabControl2.Name = "SuperTabControl2"
        Me.SuperTabControl2.ReorderTabsEnabled = True
        Me.SuperTabControl2.SelectedTabFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SuperTabControl2.SelectedTabIndex = 0
        Me.SuperTabControl2.Size = New System.Drawing.Size(1002, 617)
        Me.SuperTabControl2.TabFont = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SuperTabControl2.TabIndex = 4
        Me.SuperTabControl2.Tabs.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuperTabItem4, Me.SuperTabItem5, Me.SuperTabItem6})
        Me.SuperTabControl2.TabStyle = CType(6, DevComponents.DotNetBar.eSuperTabStyle)
        Me.SuperTabControl2.Text = "SuperTabControl2"
        '
        'SuperTabControlPanel4
        '
        Me.SuperTabControlPanel4.Controls.Add(Me.TableLayoutPanel3)
        Me.SuperTabControlPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel4.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel4.Name = "SuperTabControlPanel4"
        Me.SuperTabControlPanel4.Size = New System.Drawing.Size(1002, 591)
        Me.SuperTabControlPanel4.TabIndex = 1
        Me.SuperTabControlPanel4.TabItem = Me.SuperTabItem4
        '
        'SuperTabItem4
        '
        Me.SuperTabItem4.AttachedControl = Me.SuperTabControlPanel4
        Me.SuperTabItem4.GlobalItem = False
        Me.SuperTabItem4.Name = "SuperTabItem4"
        Me.SuperTabItem4.Text = "Task Configuration"
        '
        'SuperTabControlPanel5
        '
        Me.SuperTabControlPanel5.Controls.Add(Me.CH_CONFIG_PANEL)
        Me.SuperTabControlPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel5.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel5.Name = "SuperTabControlPanel5"
        Me.SuperTabControlPanel5.Size = New System.Drawing.Size(1002, 591)
        Me.SuperTabControlPanel5.TabIndex = 0
        Me.SuperTabControlPanel5.TabItem = Me.SuperTabItem5
        '
        'SuperTabItem5
        '
        Me.SuperTabItem5.AttachedControl = Me.SuperTabControlPanel5
        Me.SuperTabItem5.GlobalItem = False
        Me.SuperTabItem5.Name = "SuperTabItem5"
        Me.SuperTabItem5.Text = "Channel Configuration"
        '
        'SuperTabControlPanel6
        '
        Me.SuperTabControlPanel6.Controls.Add(Me.Panel1)
        Me.SuperTabControlPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SuperTabControlPanel6.Location = New System.Drawing.Point(0, 26)
        Me.SuperTabControlPanel6.Name = "SuperTabControlPanel6"
        Me.SuperTabControlPanel6.Size = New System.Drawing.Size(1002, 591)
        Me.SuperTabControlPanel6.TabIndex = 0
        Me.SuperTabControlPanel6.TabItem = Me.SuperTabItem6
        '
        'SuperTabItem6
        '
        Me.SuperTabItem6.AttachedControl = Me.SuperTabControlPanel6
        Me.SuperTabItem6.GlobalItem = False
        Me.SuperTabItem6.Name = "SuperTabItem6"
        Me.SuperTabItem6.Text = "Device Configuration"
        '
        'Add_Task_PANEL1
        '
        Me.Add_Task_PANEL1.BackColor = System.Drawing.Color.DimGray
        Me.Add_Task_PANEL1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Add_Task_PANEL1.Location = New System.Drawing.Point(3, 556)
        Me.Add_Task_PANEL1.Name = "Add_Task_PANEL1"
        Me.Add_Task_PANEL1.Size = New System.Drawing.Size(996, 32)
        Me.Add_Task_PANEL1.TabIndex = 2
        '
        'MainF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fireman Interface Configurator"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.DINFO_ADDRESS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DINFO_SNOOZE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DINFO_PMR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DINFO_SCANINTRAVEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DINFO_DEBOUNCE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        CType(Me.DINFO_CHSTART, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DINFO_CHEND, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.INFO_CONTAINER.ResumeLayout(False)
        Me.INFO_CONTAINER.PerformLayout()
        CType(Me.SuperTabControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SuperTabControl2.ResumeLayout(False)
        Me.SuperTabControlPanel4.ResumeLayout(False)
        Me.SuperTabControlPanel5.ResumeLayout(False)
        Me.SuperTabControlPanel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FUW_CVERSION As Label
    Friend WithEvents FUW_UPDATEVER As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents BTN_UPDATE As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents ReflectionLabel1 As DevComponents.DotNetBar.Controls.ReflectionLabel
    Friend WithEvents INFO_CONTAINER As TableLayoutPanel
    Friend WithEvents INFO_VERSION As Label
    Friend WithEvents DFCU_PNAME As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents INFO_NAME As Label
    Friend WithEvents INFO_ADDRESS As Label
    Friend WithEvents ButtonX9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents DINFO_ADDRESS As DevComponents.Editors.IntegerInput
    Friend WithEvents DINFO_SNOOZE As DevComponents.Editors.IntegerInput
    Friend WithEvents DINFO_PMR As DevComponents.Editors.IntegerInput
    Friend WithEvents DINFO_SCANINTRAVEL As DevComponents.Editors.IntegerInput
    Friend WithEvents DINFO_DEBOUNCE As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents DINFO_CHSTART As DevComponents.Editors.IntegerInput
    Friend WithEvents DINFO_CHEND As DevComponents.Editors.IntegerInput
    Friend WithEvents Label16 As Label
    Friend WithEvents DINFO_CHOVERIDE As CheckBox
    Friend WithEvents Label17 As Label
    Friend WithEvents AE_CONNECT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label3 As Label
    Friend WithEvents DINFO_NAME As TextBox
    Friend WithEvents CH_CONFIG_PANEL As TableLayoutPanel
    Friend WithEvents Label18 As Label
    Friend WithEvents SuperTabControl2 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents SuperTabControlPanel6 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem6 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel4 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem4 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents SuperTabControlPanel5 As DevComponents.DotNetBar.SuperTabControlPanel
    Friend WithEvents SuperTabItem5 As DevComponents.DotNetBar.SuperTabItem
    Friend WithEvents ButtonX11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TASK_PANEL As TableLayoutPanel
    Friend WithEvents Add_Task_PANEL1 As Add_Task_PANEL
End Class
