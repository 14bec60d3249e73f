' Edits and moves an FI6000 configuration. It keeps a task list in TASK_PANEL and a 24-channel
' zone grid, saves both to and loads both from a .cfg file, and reads firmware versions from
' .appbin images. Device work goes through the imported DFCU module. Before each long DFCU call,
' its GL_PROGRESSBAR and GL_PROGRESSTEXT globals are pointed at whichever splash or
' Download_Status window is showing. TASK_COUNTS must always equal the number of rows in
' TASK_PANEL. Load_Local_CFG must run first, because packing and unpacking find channel controls
' by the names it gives them.
Imports FiremanInterface.DFCU
Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Threading

Public Class MainF
    ''' <summary>
    ''' Members take values from 0 upward in the order declared, so DFCU_IDLE is 0 and
    ''' DFCU_Obtain_TaskCFG is 15.
    ''' </summary>
    Enum DFCU_COMMANDS
        DFCU_IDLE
        DFCU_Init_FW_UD
        DFCU_Init_CFG_UD
        DFCU_Transmit
        DFCU_Acknowledged
        DFCU_NACK
        DFCU_NACK_NOTENOUGH_SPACE
        DFCU_NACK_TRANSMIT_ERROR
        DFCU_FWUD_Ready
        DFCU_Configurator_Ready
        DFCU_Restart_Device
        DFCU_Reset_Configuration
        DFCU_Transmit_Complete
        DFCU_Update_Settings
        DFCU_Obtain_Settings
        DFCU_Obtain_TaskCFG
    End Enum

    Public Delegate Sub StringSubPointer()

    Enum TransmitTypes
        NULL
        Firmware
        Configuration
    End Enum

    Dim UART_WAIT_TIME As Integer = 50

    Dim DFCU_PORT_OPENED As Boolean = False
    Dim DFCU_PORT_NAME As String = "Not Connected"

    Dim DFCU_TIMEOUT As New Stopwatch

    ''' <summary>
    ''' Holds the number of task rows. It is also the grid row and the byte-0 index that the next
    ''' task gets, and Pack_Configuration loops over exactly this many panel controls.
    ''' </summary>
    Public TASK_COUNTS As Integer = 0
    ''' <summary>
    ''' Receives each array passed to Add_TASK_, in the order added, by reference.
    ''' </summary>
    Public TASK_DB As New List(Of Byte())

    ''' <summary>
    ''' Closes the splash form together with this one.
    ''' </summary>
    Private Sub MainF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        My.Forms.fspalsh.Close()
    End Sub
    ''' <summary>
    ''' Adds a blank task row. The check runs before the increment, so with 150 rows present one
    ''' more is still accepted.
    ''' </summary>
    Public Sub Add_New_TASK()
        If TASK_COUNTS > 150 Then
            MsgBox("Max Task Number (150) Reached !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Byte 0 is the row index, narrowed from TASK_COUNTS. The other seven bytes are zero, the
        ' same layout as the NONE template in X_Add_New_TASK.
        Dim TDATA() As Byte = {TASK_COUNTS, 0, 0, 0, 0, 0, 0, 0}

        ' The third argument is the task type byte. Add_TASK_ takes it from Data(1), and here it
        ' is 0.
        Dim task1 As New task_row(TASK_COUNTS, TDATA, 0)
        task1.Dock = DockStyle.Fill
        task1.AutoSize = False
        ' Rows are placed in column 0 at the next index, and RowCount then grows to make room for
        ' the following row. Pack_Configuration reads rows back by control index, so insertion
        ' order is the saved order.
        TASK_PANEL.Controls.Add(task1, 0, TASK_COUNTS)
        TASK_PANEL.ScrollControlIntoView(task1)
        TASK_COUNTS += 1
        TASK_PANEL.RowCount += 1

    End Sub
    ''' <summary>
    ''' Builds a row from an existing 8-byte task. Data(1) gives the type, the array is kept in
    ''' TASK_DB, and the count and grid grow as in Add_New_TASK.
    ''' </summary>
    Public Sub Add_TASK_(Data() As Byte) 'rec from device
        Dim task1 As New task_row(TASK_COUNTS, Data, Data(1))
        task1.Dock = DockStyle.Fill
        task1.AutoSize = False
        TASK_PANEL.Controls.Add(task1, 0, TASK_COUNTS)
        TASK_PANEL.ScrollControlIntoView(task1)

        TASK_DB.Add(Data)
        TASK_COUNTS += 1
        TASK_PANEL.RowCount += 1
    End Sub

    ''' <summary>
    ''' Creates a task from a per-type template: byte 0 is the index, byte 1 a type code from 0 to
    ''' 4, and the rest are defaults. For example, DELAY at index 5 gives {5,4,0,10,0,0,0,0}. A type
    ''' with no Case leaves TDATA empty, and Add_TASK_ then fails on Data(1).
    ''' </summary>
    Public Sub X_Add_New_TASK(ttype As _Task_type)
        ' Allowing up to 255 keeps TASK_COUNTS within a Byte when it is written as byte 0.
        If TASK_COUNTS > 255 Then
            MsgBox("Max Task Number (255) Reached !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim TDATA() As Byte = {}
        Select Case ttype
            Case _Task_type.NONE
                TDATA = {TASK_COUNTS, 0, 0, 0, 0, 0, 0, 0}
            Case _Task_type.MSG_TRIGGER
                TDATA = {TASK_COUNTS, 1, 1, 1, 0, 0, 0, 0}
            Case _Task_type.ZONE_TRIGGER
                TDATA = {TASK_COUNTS, 2, 1, 0, 1, 1, 0, 0}
            Case _Task_type.RELAY
                TDATA = {TASK_COUNTS, 3, 1, 1, 0, 0, 0, 0}
            Case _Task_type.DELAY
                TDATA = {TASK_COUNTS, 4, 0, 10, 0, 0, 0, 0}
        End Select
        Add_TASK_(TDATA)


    End Sub

    ''' <summary>
    ''' Eight ASCII bytes that begin every file from Pack_Configuration. Unpack_Configuration
    ''' compares the first 8 bytes of a file with them.
    ''' </summary>
    Dim FI_CFG_HEADER() As Byte = System.Text.Encoding.ASCII.GetBytes("FI6K_CFG")

    ''' <summary>
    ''' Fills the 3×8 grid row by row with 24 CH_CONFIG controls named CH_ZCONFIG_0 to
    ''' CH_ZCONFIG_23. For example, row 1, column 2 becomes index 10. Pack and Unpack look the
    ''' controls up by these names.
    ''' </summary>
    Public Sub Load_Local_CFG()
        DFCU_PNAME.Text = DFCU_PORT_NAME
        Me.Add_Task_PANEL1.Visible = True
        Dim ch_index As Integer = 0
        For row = 0 To 2
            For col = 0 To 7
                ' The first byte of each channel's initial data is its index, and the rest are
                ' zero.
                Dim chx As New CH_CONFIG({ch_index, 0, 0, 0, 0, 0})

                chx.Name = "CH_ZCONFIG_" & ch_index
                chx.Dock = DockStyle.Fill

                CH_CONFIG_PANEL.Controls.Add(chx, col, row)


                ch_index += 1
            Next
        Next


        ' Add_New_TASK takes no parameters, so VB's relaxed delegate conversion lets it handle
        ' Click directly. Calling this method twice would attach it twice.
        AddHandler Add_Task_PANEL1.ButtonX1.Click, AddressOf Add_New_TASK
    End Sub
    Dim Packed_Data As New List(Of Byte)
    Dim FW_FILE As String = ""
    ''' <summary>
    ''' Writes the file block by block, not from one buffer. With 3 tasks, block 0 is 8 header bytes
    ''' + 'T' + count + 3×9 = 37 bytes, and the 24 zone blocks follow it.
    ''' </summary>
    Public Sub Pack_Configuration(Filename As String)
        Packed_Data.Clear()

        ' Block 0 holds the header, a "T" marker, the task count and each task ("#" and its 8
        ' bytes). Blocks 1 to 24 hold the zone data of channels 0 to 23.
        For ch_blk_ptr = 0 To 24
            Dim ch_data As New List(Of Byte)
            If ch_blk_ptr = 0 Then
                ch_data.AddRange(FI_CFG_HEADER)
                ch_data.Add(AscW("T")) 'Tasks
                ch_data.Add(TASK_COUNTS)
                For T_ptr = 0 To TASK_COUNTS - 1
                    ' Takes rows by position, so every control in TASK_PANEL must be a task_row,
                    ' and positions must follow task order.
                    Dim TASK_X As task_row = TASK_PANEL.Controls.Item(T_ptr)
                    ch_data.Add(AscW("#"))
                    ch_data.AddRange(TASK_X.Get_DATA)
                Next
            Else

                ' Block n holds channel n−1. Find searches nested controls, and First throws if
                ' the grid was never built.
                Dim CG_X As CH_CONFIG = CH_CONFIG_PANEL.Controls.Find("CH_ZCONFIG_" & ch_blk_ptr - 1, True).First
                ch_data.AddRange(CG_X.ZONE_DATA)
            End If

            If ch_blk_ptr = 0 Then
                ' Block 0 writes without append, so an existing file is replaced. The later blocks
                ' append behind it.
                My.Computer.FileSystem.WriteAllBytes(Filename, ch_data.ToArray, False)
            Else
                My.Computer.FileSystem.WriteAllBytes(Filename, ch_data.ToArray, True)
            End If

        Next

    End Sub
    Dim restart As Boolean = False
    Public DragDropData As Object = Nothing
    Dim DTO As New Stopwatch
    ''' <summary>
    ''' Reads records by marker byte after the header: 'T', a count, then '#' plus 8 bytes per task;
    ''' or 'Z', a zone index, then up to ten 'S' sets. Any other byte is skipped. If the header
    ''' differs, nothing on screen changes.
    ''' </summary>
    Public Sub Unpack_Configuration(Filename As String)
        Dim CFG_STRM As New FileStream(Filename, FileMode.Open)


        Dim hdr_cmp(7) As Byte
        CFG_STRM.Read(hdr_cmp, 0, 8)
        If hdr_cmp.SequenceEqual(FI_CFG_HEADER) Then
            ' Clearing the rows and resetting the count makes loaded tasks start again at index 0.
            TASK_PANEL.Controls.Clear()
            TASK_COUNTS = 0

            Dim TSK_HEADER As Integer = AscW("#")
            Dim TSK_CONFIG As Integer = AscW("T")
            Dim ZONE_CONFIG As Integer = AscW("Z")
            While CFG_STRM.Position < CFG_STRM.Length
                Dim ffs As Integer = CFG_STRM.ReadByte()
                If ffs = TSK_CONFIG Then
                    Dim Task_Cont As Integer = CFG_STRM.ReadByte()
                    For ptr = 0 To Task_Cont - 1
                        ' A task slot without '#' uses up that one byte, adds no row and reads no
                        ' 8-byte body.
                        If CFG_STRM.ReadByte() = TSK_HEADER Then
                            ' A new buffer per task matters because each row and TASK_DB keep a
                            ' reference to the array they get.
                            Dim tbuff(7) As Byte
                            CFG_STRM.Read(tbuff, 0, 8)
                            Add_TASK_(tbuff)

                        End If
                    Next

                ElseIf ffs = ZONE_CONFIG Then
                    ' The index picks CH_ZCONFIG_n by name. Values above 23 match no control, and
                    ' First then throws.
                    Dim ZONE_INDEX As Byte = CFG_STRM.ReadByte
                    Dim set_ptr As Integer = 0

                    Dim CG_X As CH_CONFIG = CH_CONFIG_PANEL.Controls.Find("CH_ZCONFIG_" & ZONE_INDEX, True).First
                    ' Clears first so that sets missing from the file do not keep earlier values.
                    CG_X.Clear_AllSets()
                    ' A file that ends before the tenth set ends the loop there.
                    While set_ptr < 10 And CFG_STRM.Position < CFG_STRM.Length
                        Dim s_data As Integer = CFG_STRM.ReadByte()
                        ' Bytes other than 'S' are skipped and do not count toward the ten sets.
                        If s_data = AscW("S") Then
                            Dim Sid As Integer = CFG_STRM.ReadByte()
                            ' The array has 33 elements, and Read fills only the first 32, so the
                            ' last one stays 0.
                            Dim Sdata(32) As Byte
                            CFG_STRM.Read(Sdata, 0, 32)
                            CG_X.Update_Set(Sid, Sdata)
                            set_ptr += 1
                        End If
                    End While
                    CG_X.Show_FirstSet()
                End If
            End While

        End If
        CFG_STRM.Dispose()

    End Sub

    ''' <summary>
    ''' Saves the current tasks and zones to a chosen .cfg file. Cancelling writes nothing.
    ''' </summary>
    Private Sub ButtonX6_Click(sender As Object, e As EventArgs) Handles ButtonX6.Click
        Dim FSAVE As New SaveFileDialog
        FSAVE.FileName = "FI6000"
        FSAVE.DefaultExt = ".cfg"
        FSAVE.Filter = "Fireman Interface Configuration|*.cfg"
        If FSAVE.ShowDialog = DialogResult.OK Then
            Pack_Configuration(FSAVE.FileName)
        End If

    End Sub

    ''' <summary>
    ''' Loads a chosen .cfg file into the task list and zone grid.
    ''' </summary>
    Private Sub ButtonX5_Click(sender As Object, e As EventArgs) Handles ButtonX5.Click
        Dim FOPEN As New OpenFileDialog
        FOPEN.Filter = "Fireman Interface Configuration|*.cfg"
        If FOPEN.ShowDialog <> DialogResult.OK Then Exit Sub
        Unpack_Configuration(FOPEN.FileName)
    End Sub
    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        My.Forms.save.ShowDialog()
    End Sub

    ''' <summary>
    ''' Update is hidden and the firmware path cleared before the dialog, so a cancelled pick leaves
    ''' nothing ready to upload.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click
        Dim FOPEN As New OpenFileDialog
        FOPEN.FileName = "FI600"
        FOPEN.DefaultExt = ".appbin"
        FOPEN.Filter = "Fireman Interface Application Binary|*.appbin"
        BTN_UPDATE.Visible = False
        FW_FILE = ""

        If FOPEN.ShowDialog = DialogResult.OK Then Select_Firmware(FOPEN.FileName)
    End Sub
    ''' <summary>
    ''' Shows the version that an .appbin carries after its "_V" marker and reveals Update.
    ''' </summary>
    Public Sub Select_Firmware(FileName As String)
        FW_FILE = FileName
        Dim FI_APPBIN As New FileStream(FileName, FileMode.Open)
        FUW_UPDATEVER.Text = ""

        Dim tdr(10) As Byte
        ' Finds each '_' and then tests the next byte for 'V'. For example, "_V1.2.3" gives the
        ' five bytes "1.2.3" and the text "V1.2.3". A '_' not followed by 'V' continues the
        ' search.
        While FI_APPBIN.Position < FI_APPBIN.Length
            While Not FI_APPBIN.ReadByte = Asc("_")
                ' Rejects the image once at most one byte is left unread and no '_' has been
                ' found.
                If FI_APPBIN.Position >= (FI_APPBIN.Length - 1) Then
                    MsgBox("Invalid Firmware Image !", MsgBoxStyle.Exclamation)
                    BTN_UPDATE.Visible = False
                    FW_FILE = ""
                    FI_APPBIN.Dispose()
                    Return

                End If
            End While
            If FI_APPBIN.ReadByte = Asc("V"c) Then
                Dim fbuff(5) As Byte
                FI_APPBIN.Read(fbuff, 0, 5)
                FUW_UPDATEVER.Text = "V" & System.Text.Encoding.ASCII.GetChars(fbuff)
                Exit While
            End If

        End While
        FI_APPBIN.Dispose()
        BTN_UPDATE.Visible = True
    End Sub
    ''' <summary>
    ''' Passed to the status window as its close callback, so the form is re-enabled and set back to
    ''' the first tab there.
    ''' </summary>
    Sub TME_ENABLE()

        Me.Enabled = True
        SuperTabControl2.SelectedTabIndex = 0
    End Sub
    ''' <summary>
    ''' Disables the form and points the progress globals at a new status window, so Upload_Firmware
    ''' reports into it. The form is not re-enabled here but through TME_ENABLE.
    ''' </summary>
    Private Sub BTN_UPDATE_Click(sender As Object, e As EventArgs) Handles BTN_UPDATE.Click
        Me.Enabled = False

        Dim d_stat As New Download_Status("Firmware Updater")

        GL_PROGRESSBAR = d_stat.FI_PROGGRESS
        GL_PROGRESSTEXT = d_stat.FI_INFO
        d_stat.Show()
        If My.Computer.FileSystem.FileExists(FW_FILE) Then
            ' This handler never disposes the FileStream it hands over.
            Upload_Firmware(New FileStream(FW_FILE, FileMode.Open))
        Else
            FW_FILE = ""
            BTN_UPDATE.Visible = False
            MsgBox("Unable To Locate Selected File !", MsgBoxStyle.Exclamation)
        End If

        d_stat.SET_CLOSE(AddressOf TME_ENABLE)

    End Sub
    ''' <summary>
    ''' Copies the device's reported version into the firmware tab whenever it changes. sender.text
    ''' is bound late.
    ''' </summary>
    Private Sub INFO_VERSION_TextChanged(sender As Object, e As EventArgs) Handles INFO_VERSION.TextChanged
        FUW_CVERSION.Text = sender.text


    End Sub

    Private Sub ButtonX8_Click(sender As Object, e As EventArgs) Handles ButtonX8.Click
        Obtain_Settings()
    End Sub

    ''' <summary>
    ''' Builds one Update_Settings frame from the DINFO controls. Each record is CMID 38, the
    ''' parameter id, and its value bytes. 16-bit values go high byte first: 300 is sent as 1, 44.
    ''' </summary>
    Private Sub ButtonX7_Click(sender As Object, e As EventArgs) Handles ButtonX7.Click
        Dim rd As New List(Of Byte)
        Dim CMID As Byte = 38
        ' The frame starts with the start token and Update_Settings, then two length bytes. The
        ' length bytes are placeholders until every record is added.
        rd.AddRange({DFCU.Starting_Token, DFCU.DFCU_COMMANDS.DFCU_Update_Settings, 0, 0})


        ' Assigning Nothing gives a Byte the value 0, which is the starting point of the XOR.
        Dim chk_sum As Byte = Nothing
        For param = _SETTING_PARAMS.STG_NAME To _SETTING_PARAMS.STG_DEBOUNCE_THRESHOLD
            Select Case param
                Case _SETTING_PARAMS.STG_NAME
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_NAME})
                    Dim stn() As Byte = System.Text.Encoding.ASCII.GetBytes(DINFO_NAME.Text)
                    ' Pads the name with zeros, or cuts it, to exactly 21 bytes, so the name
                    ' record is always 23 bytes long.
                    Array.Resize(stn, 21)
                    rd.AddRange(stn)
                Case _SETTING_PARAMS.STG_ADDRESS
                    ' Address, and below it the channel start, are shown counting from 1 and sent
                    ' counting from 0. The channel end is sent as shown.
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_ADDRESS, DINFO_ADDRESS.Value - 1})
                Case _SETTING_PARAMS.STG_PRIORITY 'not used
                Case _SETTING_PARAMS.STG_MONITORED_CH
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_MONITORED_CH, DINFO_CHSTART.Value - 1, DINFO_CHEND.Value})
                Case _SETTING_PARAMS.STG_OVERIDABLE_CH
                    ' A Boolean converted to Byte gives 255 for True and 0 for False.
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_OVERIDABLE_CH, DINFO_CHOVERIDE.Checked = True})
                Case _SETTING_PARAMS.STG_SNOOZE_DURATION
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_SNOOZE_DURATION, DINFO_SNOOZE.Value})
                Case _SETTING_PARAMS.STG_PMR_THRESHOLD
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_PMR_THRESHOLD, DINFO_PMR.Value >> 8, DINFO_PMR.Value And 255})
                Case _SETTING_PARAMS.STG_TRIGSCAN_INTERVAL
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_TRIGSCAN_INTERVAL, DINFO_SCANINTRAVEL.Value >> 8, DINFO_SCANINTRAVEL.Value And 255})
                Case _SETTING_PARAMS.STG_DEBOUNCE_THRESHOLD
                    rd.AddRange({CMID, _SETTING_PARAMS.STG_DEBOUNCE_THRESHOLD, DINFO_DEBOUNCE.Value >> 8, DINFO_DEBOUNCE.Value And 255})
            End Select
        Next
        ' Fills the placeholders with the payload length, high byte first. For example, 48 payload
        ' bytes give 0 and 48.
        rd(2) = (rd.Count - 4) >> 8
        rd(3) = (rd.Count - 4) And 255
        ' The checksum is the XOR of the payload bytes only. The token, the command and the
        ' length bytes are left out.
        For b = 4 To rd.Count - 1
            chk_sum = chk_sum Xor rd.Item(b)
        Next

        rd.Add(chk_sum)
        ' Sends the frame and waits for DFCU_Acknowledged.
        SP_WRITE_XT(rd.ToArray, DFCU.DFCU_COMMANDS.DFCU_Acknowledged, 2, 0, 200, DFCU.DFCU_COMMANDS.DFCU_NULL)
    End Sub

    ''' <summary>
    ''' Asks for confirmation before restoring factory defaults on the device.
    ''' </summary>
    Private Sub ButtonX9_Click(sender As Object, e As EventArgs) Handles ButtonX9.Click
        If MsgBox("Restore To Factory Default Settings ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Reset_Configuration()
        End If
    End Sub

    Private Sub TASK_PANEL_MouseEnter(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Keeps the main form hidden while the splash screen runs auto-detection. Detection reports
    ''' back through DeviceFound, and the splash buttons lead to Continue_FIAPP or Retry_Connection.
    ''' </summary>
    Private Sub MainF_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Hide()
        Load_Local_CFG()
        SpalshScrn = New SplashSCR

        AddHandler SpalshScrn.BTN_CONT.Click, AddressOf Continue_FIAPP
        AddHandler SpalshScrn.BTN_RETRY.Click, AddressOf Retry_Connection
        SpalshScrn.Show()
        GL_PROGRESSBAR = SpalshScrn.FI_PROGGRESS
        GL_PROGRESSTEXT = SpalshScrn.FI_INFO
        Dim Detector As New FIAutoDetect(AddressOf WriteLog, AddressOf DeviceFound)

    End Sub
    Public Sub WriteLog(ByVal s As String)
    End Sub
    ''' <summary>
    ''' May be called from the detector's thread, so it re-enters itself on the UI thread through
    ''' Invoke. With a port found, it connects and downloads the configuration; only "OK" opens the
    ''' main form. An exception during the download is shown as "Disconnected !". With no device,
    ''' only Continue is offered.
    ''' </summary>
    Public Sub DeviceFound(ByVal e As FIAutoDetect.PortDetectInfo)
        If Me.InvokeRequired Then
            Me.Invoke(Sub() DeviceFound(e))
        Else


            If e.found_flag Then


                DFCU_SERIAL_PORT = e.portname

                If DFCU.Connect_FI() Then

                    Dim CFG_RESULT As String
                    Try
                        CFG_RESULT = DFCU.Download_DEVICE_CFG()
                    Catch ex As Exception
                        CFG_RESULT = "Disconnected !"
                    End Try


                    If CFG_RESULT = "OK" Then
                        DFCU.SpalshScrn.Close()
                        Me.Show()
                        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    Else
                        DFCU.GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
                        DFCU.GL_PROGRESSBAR.Value = 100
                        DFCU.GL_PROGRESSTEXT.Text = CFG_RESULT
                        DFCU.SpalshScrn.BTN_CONT.Show()
                        DFCU.SpalshScrn.BTN_RETRY.Show()
                        System.Windows.Forms.Application.DoEvents()
                    End If
                End If

                DFCU.SpalshScrn.BTN_CONT.Show()
                DFCU.SpalshScrn.BTN_RETRY.Show()

            Else
                DFCU.GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
                DFCU.GL_PROGRESSBAR.Value = 100
                DFCU.GL_PROGRESSTEXT.Text = "No FI6000 Found"
                DFCU.SpalshScrn.BTN_CONT.Show()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Repeats the connect-and-download step of DeviceFound on the port already stored in
    ''' DFCU_SERIAL_PORT. It does not run detection again.
    ''' </summary>
    Sub Retry_Connection()
        DFCU.SpalshScrn.BTN_CONT.Hide()
        DFCU.SpalshScrn.BTN_RETRY.Hide()
        DFCU.GL_PROGRESSTEXT.Text = ""
        DFCU.GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Normal
        DFCU.GL_PROGRESSBAR.Value = 0


        If DFCU.Connect_FI() Then

            Dim CFG_RESULT As String
            Try
                CFG_RESULT = DFCU.Download_DEVICE_CFG()
            Catch ex As Exception
                CFG_RESULT = "Disconnected !"
            End Try


            If CFG_RESULT = "OK" Then
                DFCU.SpalshScrn.Close()
                Me.Show()
                Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            Else
                DFCU.GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
                DFCU.GL_PROGRESSBAR.Value = 100
                DFCU.GL_PROGRESSTEXT.Text = CFG_RESULT
                DFCU.SpalshScrn.BTN_CONT.Show()
                DFCU.SpalshScrn.BTN_RETRY.Show()
                System.Windows.Forms.Application.DoEvents()
            End If
        End If

        DFCU.SpalshScrn.BTN_CONT.Show()
        DFCU.SpalshScrn.BTN_RETRY.Show()
    End Sub
    ''' <summary>
    ''' Opens the main form without a device and shows AE_CONNECT for connecting later.
    ''' </summary>
    Sub Continue_FIAPP()
        DFCU.SpalshScrn.Close()
        Me.Show()
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        AE_CONNECT.Visible = True
    End Sub

    ''' <summary>
    ''' Removes every task row, so the next task gets index 0.
    ''' </summary>
    Private Sub ButtonX11_Click(sender As Object, e As EventArgs) Handles ButtonX11.Click
        TASK_PANEL.Controls.Clear()
        TASK_COUNTS = 0

    End Sub
    ''' <summary>
    ''' Fills both the read-only info labels and the editable DINFO controls from one settings
    ''' record. Setting INFO_VERSION also updates FUW_CVERSION through its TextChanged handler.
    ''' </summary>
    Public Sub UI_Update_Settings(DEVICE_INFO As FI_SETTINGS, PortName As String)
        DFCU_PNAME.Text = PortName
        INFO_ADDRESS.Text = DEVICE_INFO.ADDRESS
        INFO_NAME.Text = DEVICE_INFO.NAME
        INFO_VERSION.Text = DEVICE_INFO.FIRMWARE_VERSION.Replace("_", "")

        DINFO_NAME.Text = DEVICE_INFO.NAME
        DINFO_ADDRESS.Text = DEVICE_INFO.ADDRESS
        DINFO_CHSTART.Text = DEVICE_INFO.MONITORED_CH(0)
        DINFO_CHEND.Text = DEVICE_INFO.MONITORED_CH(1)
        DINFO_CHOVERIDE.Checked = DEVICE_INFO.OVERIDEABLE_CH
        DINFO_DEBOUNCE.Value = DEVICE_INFO.DEBOUNCE_THRESHOLD
        DINFO_PMR.Value = DEVICE_INFO.PMR_THRESHOLD
        DINFO_SCANINTRAVEL.Value = DEVICE_INFO.TRIGSCAN_INTERVAL
        DINFO_SNOOZE.Value = DEVICE_INFO.SNOOZE_DURATION
    End Sub
    ''' <summary>
    ''' Downloads the configuration synchronously behind a status window, with the form disabled
    ''' until the call returns.
    ''' </summary>
    Private Sub ButtonX4_Click(sender As Object, e As EventArgs) Handles ButtonX4.Click
        Me.Enabled = False

        Dim d_stat As New Download_Status("Downloading Settings")

        GL_PROGRESSBAR = d_stat.FI_PROGGRESS
        GL_PROGRESSTEXT = d_stat.FI_INFO
        d_stat.Show()
        Download_DEVICE_CFG()
        Me.Enabled = True
        d_stat.Close()
        d_stat.Dispose()
    End Sub

    Private Sub SuperTabControl2_SelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl2.SelectedTabChanged


    End Sub

    ''' <summary>
    ''' Both answers connect and, on success, hide AE_CONNECT. Only Yes also downloads the device
    ''' configuration.
    ''' </summary>
    Private Sub AE_CONNECT_Click(sender As Object, e As EventArgs) Handles AE_CONNECT.Click
        If MsgBox("Download Task Configurations ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.Enabled = False

            Dim d_stat As New Download_Status("Establishing Connection To FI6000")

            GL_PROGRESSBAR = d_stat.FI_PROGGRESS
            GL_PROGRESSTEXT = d_stat.FI_INFO
            d_stat.Show()
            If Connect_FI() Then
                Download_DEVICE_CFG()


                AE_CONNECT.Visible = False
            Else
                MsgBox("Unable To Establish Connection To FI6000 !", MsgBoxStyle.Exclamation)
            End If
            Me.Enabled = True
            d_stat.Close()
            d_stat.Dispose()
        Else
            Me.Enabled = False

            Dim d_stat As New Download_Status("Establishing Connection To FI6000")

            GL_PROGRESSBAR = d_stat.FI_PROGGRESS
            GL_PROGRESSTEXT = d_stat.FI_INFO
            d_stat.Show()
            If Connect_FI() Then

                AE_CONNECT.Visible = False
            Else
                MsgBox("Unable To Establish Connection To FI6000 !", MsgBoxStyle.Exclamation)
            End If
            Me.Enabled = True
            d_stat.Close()
            d_stat.Dispose()
        End If

    End Sub

    Private Sub Add_Task_PANEL1_Load(sender As Object, e As EventArgs) Handles Add_Task_PANEL1.Load

    End Sub
End Class
