' Drives a framed serial protocol with an attached device: connection probe, settings download,
' firmware upload in 512-byte pages, configuration upload in 25 packets, configuration download in
' 25 requests, and a reset command. Every outgoing frame starts with Starting_Token followed by a
' DFCU_COMMANDS byte. Replies are found by scanning the input for that token followed by the
' expected command byte. All routines share the one SerialPort and run synchronously on the
' calling thread, pumping the UI with Application.DoEvents and reporting through GL_PROGRESSBAR
' and GL_PROGRESSTEXT. Connect_FI must open the port before any other routine can exchange data,
' and after a firmware upload the code restarts the device, reconnects and downloads its
' configuration.
Imports System.IO
Imports System.Threading
Imports System.IO.Ports
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Public Module DFCU
    ''' <summary>
    ''' Member order fixes each command's numeric value, which is the second byte of a frame on the
    ''' wire (DFCU_NULL is 0, DFCU_Obtain_TaskCFG is 15), so inserting or reordering members changes
    ''' the protocol.
    ''' </summary>
    Public Enum DFCU_COMMANDS As Integer
        DFCU_NULL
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
    ''' <summary>
    ''' Filled by DFCU_UNPACK_SETTINGS from one settings reply; fields whose record is not received
    ''' keep their default values.
    ''' </summary>
    Public Structure FI_SETTINGS
        Public NAME As String
        Public ADDRESS, PRIOROITY As Integer
        Public MONITORED_CH() As Integer
        Public OVERIDEABLE_CH As Boolean
        Public SNOOZE_DURATION, PMR_THRESHOLD, TRIGSCAN_INTERVAL, DEBOUNCE_THRESHOLD As Integer
        Public FIRMWARE_VERSION As String
    End Structure
    ''' <summary>
    ''' Parameter codes that follow each separator byte in a settings reply; as with DFCU_COMMANDS,
    ''' member order gives the wire value.
    ''' </summary>
    Enum _SETTING_PARAMS
        STG_NULL
        STG_NAME
        STG_ADDRESS
        STG_PRIORITY
        STG_MONITORED_CH
        STG_OVERIDABLE_CH
        STG_SNOOZE_DURATION
        STG_PMR_THRESHOLD
        STG_TRIGSCAN_INTERVAL
        STG_DEBOUNCE_THRESHOLD
        DEV_FIRMWARE_VER
        STG_END
    End Enum
    ''' <summary>
    ''' First byte of every frame sent, and the byte the reply scanners look for before reading a
    ''' command byte.
    ''' </summary>
    Public Starting_Token As Byte = &H24
    ''' <summary>
    ''' Begins with the frame token and is written as-is by Reset_Configuration, which waits for no
    ''' reply.
    ''' </summary>
    Private Reset_Key() As Byte = {Starting_Token, &HB, &H4B, &H49, &H52, &H41}
    ''' <summary>
    ''' Shared by every routine here; only Connect_FI sets its parameters and opens it.
    ''' </summary>
    Private WithEvents SERIAL_PORT As New SerialPort
    Private DFCU_TIMEOUT As New Stopwatch
    ''' <summary>
    ''' Pause in milliseconds before each write.
    ''' </summary>
    Private UART_WAIT_TIME As Integer = 50
    ''' <summary>
    ''' Must hold a valid port name before Connect_FI runs, otherwise Open throws and the connection
    ''' is reported as failed.
    ''' </summary>
    Public DFCU_SERIAL_PORT As String = ""
    ''' <summary>
    ''' Must be assigned before Connect_FI, Upload_Firmware or Download_DEVICE_CFG run, since those
    ''' set these controls directly.
    ''' </summary>
    Public GL_PROGRESSBAR As ProgressBarX
    Public GL_PROGRESSTEXT As LabelX
    Public SpalshScrn As SplashSCR
#Region "Objects_Helper Subroutines"
    ''' <summary>
    ''' Writes a frame, waits up to 500 ms for at least Min_Response_Len bytes, then scans for the
    ''' token followed by Response_Type and on a match calls Response_Handler on the same thread, so
    ''' the handler reads the rest of the reply straight from the port. On timeout it returns
    ''' silently and the handler is not called.
    ''' </summary>
    Public Sub SP_WRITE(ByVal Data As Byte(), ByVal Response_Handler As System.Action, ByVal Response_Type As DFCU_COMMANDS, ByVal Min_Response_Len As Integer, Optional ByVal Len As Integer = NULL) 'Sends DFCU Command And Process/Await Response
        If SERIAL_PORT.IsOpen = False Then
            MsgBox("Not Connected To FI6000 !", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Clearing both buffers means the scan below only sees bytes that arrive in answer to this
        ' frame.
        SERIAL_PORT.DiscardInBuffer()
        SERIAL_PORT.DiscardOutBuffer()
        If Data IsNot Nothing Then
            Thread.Sleep(UART_WAIT_TIME)
            ' A Len of zero (Nothing) sends the whole array; a non-zero Len sends only the first
            ' Len bytes.
            SERIAL_PORT.Write(Data, NULL, IIf(Len <> Nothing, Len, Data.Length))
        End If
        If Min_Response_Len > NULL Then
            Dim TOUT_TIMER As New Stopwatch
            'Wait For Data Of Minimum Length
            TOUT_TIMER.Start()
            ' Busy-waits without yielding; the UI is frozen for up to 500 ms here.
            While SERIAL_PORT.BytesToRead < Min_Response_Len
                If TOUT_TIMER.ElapsedMilliseconds > 500 Then Exit Sub
            End While
            If SERIAL_PORT.BytesToRead >= Min_Response_Len Then
                Dim TransmitSuccess As Boolean = False
                While SERIAL_PORT.BytesToRead <> NULL
                    Thread.Sleep(10)
                    ' Example: input 0x00, token, 0x04 with Response_Type DFCU_Acknowledged (4)
                    ' matches on the third byte. A token followed by a different command consumes
                    ' that command byte too, and scanning goes on.
                    If SERIAL_PORT.ReadByte = Starting_Token Then
                        If SERIAL_PORT.BytesToRead <> NULL Then
                            If SERIAL_PORT.ReadByte = Response_Type Then
                                TransmitSuccess = True
                                Exit While
                            End If
                        End If
                    End If
                End While
                'Proceed
                If TransmitSuccess = True Then
                    ' Lets more of the reply reach the buffer before the handler starts reading
                    ' it.
                    Thread.Sleep(400)
                    Response_Handler.Invoke()
                Else
                    MsgBox("sad")
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same exchange as SP_WRITE but returns the matched command instead of calling a handler. It
    ''' accepts either Response_Type or Optional_Response, waits Wait_Duration ms instead of 500,
    ''' and returns DFCU_NULL for every failure.
    ''' </summary>
    Public Function SP_WRITE_XT(ByVal Data As Byte(), ByVal Response_Type As DFCU_COMMANDS, ByVal Min_Response_Len As Integer, Optional ByVal Len As Integer = NULL, Optional ByVal Wait_Duration As Integer = 200, Optional ByVal Optional_Response As DFCU_COMMANDS = 0) As DFCU_COMMANDS 'Sends DFCU Command And Process/Await Response
        If SERIAL_PORT.IsOpen = False Then
            MsgBox("Not Connected To FI6000 !", MsgBoxStyle.Exclamation)
            Return DFCU_COMMANDS.DFCU_NULL
        End If
        ' Buffers are cleared only when a frame is sent. With Data Nothing, bytes that arrived
        ' after an earlier call are kept, which lets Upload_Firmware wait for a second reply
        ' following an acknowledgement.
        If Data IsNot Nothing Then
            SERIAL_PORT.DiscardInBuffer()
            SERIAL_PORT.DiscardOutBuffer()
            Thread.Sleep(UART_WAIT_TIME)
            SERIAL_PORT.Write(Data, NULL, IIf(Len <> Nothing, Len, Data.Length))
        End If
        If Min_Response_Len > NULL Then
            Dim TOUT_TIMER As New Stopwatch
            'Wait For Data Of Minimum Length
            TOUT_TIMER.Start()
            While SERIAL_PORT.BytesToRead < Min_Response_Len
                If TOUT_TIMER.ElapsedMilliseconds > Wait_Duration Then Return DFCU_COMMANDS.DFCU_NULL
            End While
            If SERIAL_PORT.BytesToRead >= Min_Response_Len Then
                While SERIAL_PORT.BytesToRead <> NULL
                    Thread.Sleep(10)
                    If SERIAL_PORT.ReadByte = Starting_Token Then
                        If SERIAL_PORT.BytesToRead <> NULL Then
                            ' Optional_Response defaults to 0, which is DFCU_NULL, so by default a
                            ' reply carrying command 0 gives the same result as a failure.
                            Dim RetType As DFCU_COMMANDS = SERIAL_PORT.ReadByte()
                            If RetType = Response_Type Then Return RetType
                            If RetType = Optional_Response Then Return RetType
                        End If
                    End If
                End While
                Return DFCU_COMMANDS.DFCU_NULL
            End If
        End If
        ' Reached when Min_Response_Len is not above NULL, making the call write-only, as
        ' Reset_Configuration uses it.
        Return DFCU_COMMANDS.DFCU_NULL
    End Function
#End Region
#Region "DFCU_RECIEVE_RESPONSES"
    ''' <summary>
    ''' Set only by DFCU_CONNECTED when it runs as the response handler of the Connect_FI probe.
    ''' </summary>
    Private DFCU_PORT_OPENED As Boolean = False
    Public Sub DFCU_CONNECTED()
        DFCU_PORT_OPENED = True
    End Sub
    ''' <summary>
    ''' Set by DFCU_UNPACK_SETTINGS once the firmware version record is parsed, and cleared by
    ''' Obtain_Settings and by Connect_FI after it succeeds.
    ''' </summary>
    Private DFCU_SETTINGS_OBTAINED As Boolean = False

#End Region
#Region "DFCU_PROCESS_DATA"
    Public Sub Obtain_Settings()
        DFCU_SETTINGS_OBTAINED = False
        ' Because SP_WRITE calls the handler synchronously, DFCU_SETTINGS_OBTAINED already
        ' reflects the result when this call returns.
        SP_WRITE({Starting_Token, DFCU_COMMANDS.DFCU_Obtain_Settings}, AddressOf DFCU_UNPACK_SETTINGS, DFCU_COMMANDS.DFCU_Obtain_Settings, 10)
    End Sub
    ''' <summary>
    ''' Parses the settings reply left in the port after SP_WRITE matched the command. Each record
    ''' is a separator byte, a parameter code and a fixed number of value bytes. Parsing ends at the
    ''' firmware version record, which must come last. If the buffer empties first, it returns
    ''' without setting the flag.
    ''' </summary>
    Public Sub DFCU_UNPACK_SETTINGS()
        Dim FI6000_SETTINGS As FI_SETTINGS
        Dim SEPERATOR As Byte = &H26
        ' Byte that follows the command byte in the reply; it is read so that record scanning
        ' starts after it.
        Dim TOTAL_BYTES As Integer = SERIAL_PORT.ReadByte
        Dim ParamCode As _SETTING_PARAMS = _SETTING_PARAMS.STG_NULL
        While SERIAL_PORT.BytesToRead <> NULL
            Try
                ' Bytes before the separator are skipped. A ReadByte that gets nothing within the
                ' 3000 ms read timeout throws, and the sub then leaves without reporting settings.
                While SERIAL_PORT.ReadByte <> SEPERATOR
                End While
            Catch ex As Exception
                Exit Sub
            End Try
            ParamCode = SERIAL_PORT.ReadByte
            ' An unknown code consumes no value bytes, so the next pass just searches for the next
            ' separator.
            Select Case ParamCode
                Case _SETTING_PARAMS.STG_NAME
                    FI6000_SETTINGS.NAME = ""
                    For I = 0 To 19
                        FI6000_SETTINGS.NAME += Chr(SERIAL_PORT.ReadByte)
                    Next
                Case _SETTING_PARAMS.STG_ADDRESS
                    FI6000_SETTINGS.ADDRESS = SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_PRIORITY
                    FI6000_SETTINGS.PRIOROITY = SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_MONITORED_CH
                    ReDim Preserve FI6000_SETTINGS.MONITORED_CH(1)
                    FI6000_SETTINGS.MONITORED_CH(0) = SERIAL_PORT.ReadByte
                    FI6000_SETTINGS.MONITORED_CH(1) = SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_OVERIDABLE_CH
                    ' Any non-zero byte converts to True.
                    FI6000_SETTINGS.OVERIDEABLE_CH = SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_SNOOZE_DURATION
                    FI6000_SETTINGS.SNOOZE_DURATION = SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_PMR_THRESHOLD
                    ' 16-bit values arrive high byte first: 0x01 then 0xF4 gives 256 + 244 = 500.
                    FI6000_SETTINGS.PMR_THRESHOLD = SERIAL_PORT.ReadByte << 8
                    FI6000_SETTINGS.PMR_THRESHOLD = FI6000_SETTINGS.PMR_THRESHOLD Or SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_TRIGSCAN_INTERVAL
                    FI6000_SETTINGS.TRIGSCAN_INTERVAL = SERIAL_PORT.ReadByte << 8
                    FI6000_SETTINGS.TRIGSCAN_INTERVAL = FI6000_SETTINGS.TRIGSCAN_INTERVAL Or SERIAL_PORT.ReadByte
                Case _SETTING_PARAMS.STG_DEBOUNCE_THRESHOLD
                    FI6000_SETTINGS.DEBOUNCE_THRESHOLD = SERIAL_PORT.ReadByte << 8
                    FI6000_SETTINGS.DEBOUNCE_THRESHOLD = FI6000_SETTINGS.DEBOUNCE_THRESHOLD Or SERIAL_PORT.ReadByte
                ' The 8-character version closes the reply. The parsed settings go to the UI and
                ' any records after it are left unread.
                Case _SETTING_PARAMS.DEV_FIRMWARE_VER
                    FI6000_SETTINGS.FIRMWARE_VERSION = ""
                    For I = 0 To 7
                        FI6000_SETTINGS.FIRMWARE_VERSION += Chr(SERIAL_PORT.ReadByte)
                    Next
                    MainF.UI_Update_Settings(FI6000_SETTINGS, SERIAL_PORT.PortName)
                    DFCU_SETTINGS_OBTAINED = True
                    Exit Sub
            End Select
        End While
    End Sub
#End Region
#Region "DFCU_PROCESS_SYSTEM"
    ''' <summary>
    ''' Opens the port, probes the device and downloads its settings, returning True only when both
    ''' succeed. Any exception, such as a bad port name, is swallowed and ends in the failure path,
    ''' which closes the port and marks the progress bar paused.
    ''' </summary>
    Public Function Connect_FI()
        Try
            'Initialize Serial Port
            If SERIAL_PORT.IsOpen Then
                SERIAL_PORT.DiscardInBuffer()
                SERIAL_PORT.Close()
            End If
            ' These parameters apply to every later exchange in this module. Both sides of the
            ' link must use the same baud rate.
            SERIAL_PORT.BaudRate = 19200
            SERIAL_PORT.PortName = DFCU_SERIAL_PORT
            SERIAL_PORT.Encoding = System.Text.Encoding.GetEncoding(28591)
            ' The 3000 ms read timeout bounds each blocking ReadByte in the parsers, which
            ' otherwise expect every announced byte to arrive.
            SERIAL_PORT.ReadTimeout = 3000
            SERIAL_PORT.WriteTimeout = 3000
            SERIAL_PORT.Open()
            GL_PROGRESSTEXT.Text = "Connecting Via Serial Port " + SERIAL_PORT.PortName
            Dim OTHER_TIMER As New Stopwatch
            DFCU_PORT_OPENED = False
            'Make Serial Port Write Attempt
            Dim RET_BYTE() As Byte = {65, 70, &HFF, &HFF, &HFF, &H1, &H20, &H20, &HD}
            ' Fixed probe frame; the link counts as open only if an acknowledgement arrives within
            ' 500 ms and DFCU_CONNECTED sets DFCU_PORT_OPENED.
            SP_WRITE(RET_BYTE, AddressOf DFCU_CONNECTED, DFCU_COMMANDS.DFCU_Acknowledged, 2)
            Application.DoEvents()
            If DFCU_PORT_OPENED Then
                GL_PROGRESSTEXT.Text = "Downloading Settings.."
                GL_PROGRESSBAR.Value = 5
                'Obtain Settings
                Obtain_Settings()
                Application.DoEvents()
                OTHER_TIMER.Start()
                ' The first request and each of the three retries are checked.
                For i = 0 To 3
                    ' Polls the flag for up to 500 ms per attempt. OTHER_TIMER is restarted after
                    ' each retry so each attempt gets its own window.
                    While OTHER_TIMER.ElapsedMilliseconds < 500
                        If DFCU_SETTINGS_OBTAINED Then Exit While
                    End While
                    If DFCU_SETTINGS_OBTAINED Then
                        GL_PROGRESSBAR.Value = 10
                        DFCU_SETTINGS_OBTAINED = False
                        Return True
                    End If
                    If i = 3 Then Exit For
                    GL_PROGRESSTEXT.Text = "Downloading Settings...Retry " & (i + 1)
                    Obtain_Settings()
                    OTHER_TIMER.Restart()
                    Application.DoEvents()
                Next
                ' No settings: the port is closed and the failure shown below.
                Exit Try
            End If
        Catch ex As Exception
        End Try
        ' Shared failure path for a failed probe, missing settings or any exception raised above.
        If SERIAL_PORT.IsOpen Then
            SERIAL_PORT.DiscardInBuffer()
            SERIAL_PORT.Close()
        End If
        GL_PROGRESSTEXT.Text = "Unable To Establish Connection To FI6000"
        GL_PROGRESSBAR.Value = 100
        GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Paused
        Return False
    End Function
    ''' <summary>
    ''' Puts the device into its bootloader and streams the file page by page, each page answered by
    ''' an acknowledgement or a transmit-error reply. At end of file it restarts the device,
    ''' reconnects and downloads its configuration. The stream is closed on every exit path.
    ''' </summary>
    Public Sub Upload_Firmware(ByVal FW_FILE_STREAM As FileStream)
#Region "Preperation Phase"
        Dim BootLoaderResponsive As Boolean = False
        GL_PROGRESSTEXT.Text = "Initializing Bootloader..."
        Application.DoEvents()
        'Initialize, If No Response Then Restart Device, If Already In Bootloader Wait For Response
        'Send RESTART Command
        Dim RESULT As DFCU_COMMANDS = SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Init_FW_UD}, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 200, DFCU_COMMANDS.DFCU_Restart_Device)
        If RESULT = DFCU_COMMANDS.DFCU_Restart_Device Then
            'Await Service
            Thread.Sleep(1500)
            'Try Reconnect
            If SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Init_FW_UD}, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 200) = DFCU_COMMANDS.DFCU_Acknowledged Then
                BootLoaderResponsive = True
            End If
        ElseIf RESULT = DFCU_COMMANDS.DFCU_Acknowledged Then
            'Bootloader Is Already Active 
            BootLoaderResponsive = True
            GL_PROGRESSTEXT.Text = "Preparing Flash Memory..."
            Application.DoEvents()
        End If
        'BootLoader Failed To Respond Even When Restarting
        If BootLoaderResponsive = True Then
            'Proceed
            BootLoaderResponsive = False
            ' Sends nothing and keeps the buffer, waiting up to 1500 ms for the ready reply that
            ' follows the acknowledgement.
            If SP_WRITE_XT(Nothing, DFCU_COMMANDS.DFCU_FWUD_Ready, 2, NULL, 1500) Then BootLoaderResponsive = True
        Else
            BootLoaderResponsive = False
            GL_PROGRESSTEXT.Text = "Bootloader Is Not Responding..."
            GL_PROGRESSBAR.Value = 100
            GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
            FW_FILE_STREAM.Close()
            FW_FILE_STREAM.Dispose()
            Exit Sub
        End If
        If BootLoaderResponsive = False Then
            GL_PROGRESSTEXT.Text = "FI6000 Is Not Responding..."
            GL_PROGRESSBAR.Value = 100
            GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
            FW_FILE_STREAM.Close()
            FW_FILE_STREAM.Dispose()
            Exit Sub
        End If
#End Region
#Region "Transfer Phase"
        Dim PAGE_SIZE As Integer = 512
        Dim CurrentPOS As Integer = 0
        'Truncate into PAGE_SIZE
        Dim BYTES_TO_READ As Integer = PAGE_SIZE
        Dim CONTINUE_TRANSFER As Boolean = True
        While CONTINUE_TRANSFER
            ' Frame layout: token, command, two length bytes, up to 512 data bytes from index 4,
            ' then one checksum byte. The array holds 531 bytes but only the used part is sent.
            Dim THIS_PAGE As Byte() = New Byte(PAGE_SIZE + 18) {}
            THIS_PAGE(0) = Starting_Token
            THIS_PAGE(1) = DFCU_COMMANDS.DFCU_Transmit
            ' Remembered so a page the device rejects can be read again from the same offset.
            CurrentPOS = FW_FILE_STREAM.Position
            Dim ByteRead As UShort = FW_FILE_STREAM.Read(THIS_PAGE, 4, BYTES_TO_READ)
            ' A read of zero bytes means end of file, so the transfer is complete.
            If ByteRead = NULL Then
                'Complete
                CONTINUE_TRANSFER = False
                GL_PROGRESSBAR.Value = 100
                GL_PROGRESSTEXT.Text = "Restarting FI6000..."
                Application.DoEvents()
                'Request Restart
                If SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Restart_Device}, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 500) = DFCU_COMMANDS.DFCU_Acknowledged Then
                    Thread.Sleep(2000)
                    'Reconnect
                    GL_PROGRESSBAR.Value = 0
                    GL_PROGRESSTEXT.Text = "Establishing Connection..."
                    Application.DoEvents()
                    If Connect_FI() Then
                        'Download CFG And Report Its Result
                        Dim CFG_RESULT As String = Download_DEVICE_CFG()
                        MainF.AE_CONNECT.Visible = False
                        GL_PROGRESSBAR.Value = 100
                        If CFG_RESULT = "OK" Then
                            GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Normal
                            GL_PROGRESSTEXT.Text = "Click OK to Continue.."
                        Else
                            GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Paused
                            GL_PROGRESSTEXT.Text = CFG_RESULT
                        End If
                    Else
                        GL_PROGRESSBAR.Value = 100
                        GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Paused
                        GL_PROGRESSTEXT.Text = "Unable To Establish Connection To FI6000 !"
                    End If
                End If
                Exit While
            End If
            Dim CSUM As Byte = NULL
            ' Length is big-endian: a full page of 512 gives 0x02, 0x00, and a last chunk of 100
            ' gives 0x00, 0x64.
            THIS_PAGE(2) = ByteRead >> 8
            THIS_PAGE(3) = ByteRead And 255
            ' The checksum is the XOR of the data bytes only, excluding token, command and length.
            For r = 4 To ByteRead + 3
                CSUM = CSUM Xor THIS_PAGE(r)
            Next
            THIS_PAGE(ByteRead + 4) = CSUM
            'Send This Page
            Dim RetVal As DFCU_COMMANDS = SP_WRITE_XT(THIS_PAGE, DFCU_COMMANDS.DFCU_Acknowledged, 2, ByteRead + 5, 500, DFCU_COMMANDS.DFCU_NACK_TRANSMIT_ERROR)
            If RetVal = DFCU_COMMANDS.DFCU_Acknowledged Then
                'Success
                If GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error Then GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Normal
                ' Example: position 1024 of a 4096-byte file gives 25.
                GL_PROGRESSBAR.Value = (FW_FILE_STREAM.Position / FW_FILE_STREAM.Length) * 100
                GL_PROGRESSTEXT.Text = "Uploading Firmware " & GL_PROGRESSBAR.Value & "%"
            ElseIf RetVal = DFCU_COMMANDS.DFCU_NACK_TRANSMIT_ERROR Then
                'Transmission Gone Wrong , Retry
                GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Error
                ' Rewinding makes the next pass re-read and resend the same page. The error colour
                ' stays until an acknowledgement restores it.
                FW_FILE_STREAM.Position = CurrentPOS
            ElseIf RetVal = DFCU_COMMANDS.DFCU_NULL Then
                'Device Stop Responding
                GL_PROGRESSTEXT.Text = "FI6000 Is Not Responding,Failed at " & GL_PROGRESSBAR.Value & "%"
                GL_PROGRESSBAR.Value = 100
                GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Paused
                CONTINUE_TRANSFER = False
            Else
                'UNRECOGNISABLE RESP
                GL_PROGRESSBAR.Value = 100
                GL_PROGRESSBAR.ColorTable = eProgressBarItemColor.Paused
                GL_PROGRESSTEXT.Text = "Invalid Response !"
                CONTINUE_TRANSFER = False
            End If
            Application.DoEvents()
            If CONTINUE_TRANSFER = False Then
                'Transfer Terminated
                Exit While
            End If
        End While
        FW_FILE_STREAM.Close()
        FW_FILE_STREAM.Dispose()
#End Region
    End Sub
    ''' <summary>
    ''' Uploads 25 packets: packet 0 carries the task list and packets 1 to 24 carry zone data from
    ''' CH_ZCONFIG_0 to CH_ZCONFIG_23. It then sends a completion frame carrying the task count. The
    ''' button is disabled while it runs and re-enabled on every exit.
    ''' </summary>
    Public Sub DFCU_UPLOAD_CONFIGURATION(ByRef CFG_PROGRESSBAR As ProgressBarX, ByRef CFG_STATUS As Label, ByRef CFG_BTN As ButtonX)
        CFG_STATUS.Text = ""
        CFG_BTN.Enabled = False
        'Send Init_CFG_UD Command
        If SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Init_CFG_UD}, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 200) = DFCU_COMMANDS.DFCU_NULL Then
            'Device Is Not Ready To Receive Configuration
            CFG_STATUS.Text = "FI6000 Is Not Responding"
            CFG_BTN.Enabled = True
            Exit Sub
        End If
        'Send Limits And Zone Data
        Dim PACKET_SENT As Integer = 0
        Dim PACKET_TRIES As Integer = 4
        While PACKET_SENT < 25
            Dim PACKET As New List(Of Byte)
            ' The two zero bytes are length placeholders, filled in once the payload is known.
            PACKET.AddRange({Starting_Token, DFCU_COMMANDS.DFCU_Transmit, NULL, NULL})
            If PACKET_SENT = 0 Then 'TASK CONFIG
                ' Task payload is marker 84, the task count, then for each task marker 35 followed
                ' by that task's data. It assumes the first TASK_COUNTS controls in TASK_PANEL are
                ' task_row instances.
                PACKET.Add(84) 'TASK_HEADER
                PACKET.Add(MainF.TASK_COUNTS)
                For I = 0 To MainF.TASK_COUNTS - 1
                    Dim TASK_X As task_row = MainF.TASK_PANEL.Controls.Item(I)
                    PACKET.Add(35)
                    PACKET.AddRange(TASK_X.Get_DATA)
                Next
            Else
                ' Requires a control named CH_ZCONFIG_0 to CH_ZCONFIG_23 to exist somewhere under
                ' CH_CONFIG_PANEL, since First throws on an empty result.
                Dim ZONE_X As CH_CONFIG = MainF.CH_CONFIG_PANEL.Controls.Find("CH_ZCONFIG_" & PACKET_SENT - 1, True).First
                PACKET.AddRange(ZONE_X.ZONE_DATA)
            End If
            Dim CSUM As UShort = NULL
            ' Size is the packet count before the checksum minus one: a task packet with no tasks
            ' has 6 bytes, so the length field is 5.
            Dim REAL_SIZE = PACKET.Count - 1
            PACKET(2) = REAL_SIZE >> 8
            PACKET(3) = REAL_SIZE And 255
            ' XOR of every byte from the payload start at index 4; the result always fits in a
            ' byte before it is appended.
            For Octet = 4 To PACKET.Count - 1
                CSUM = CSUM Xor PACKET(Octet)
            Next
            PACKET.Add(CSUM)
            ' The packet counter only moves on when the packet is acknowledged, so a packet that
            ' gets no reply is sent again, up to 4 times in all.
            If SP_WRITE_XT(PACKET.ToArray, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 200) Then
                PACKET_SENT += 1
                PACKET_TRIES = 4
            Else
                PACKET_TRIES -= 1
                If PACKET_TRIES = NULL Then
                    CFG_STATUS.Text = "FI6000 Is Not Responding"
                    CFG_BTN.Enabled = True
                    Exit Sub
                End If
            End If
            ' Example: after 5 acknowledged packets the bar shows 20.
            CFG_PROGRESSBAR.Value = (PACKET_SENT / 25) * 100
            Application.DoEvents()
        End While
        'TRANSMIT_COMPLETE
        Dim RCMD As Integer = 4
        ' Up to four attempts. After the fourth unanswered attempt the loop ends and the
        ' completion steps below run the same way.
        While RCMD <> NULL
            If SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Transmit_Complete, MainF.TASK_COUNTS}, DFCU_COMMANDS.DFCU_Acknowledged, 2, NULL, 200) <> NULL Then
                RCMD = NULL
            Else
                RCMD -= 1
            End If
        End While
        PACKET_SENT = NULL
        CFG_PROGRESSBAR.Value = CFG_PROGRESSBAR.Maximum
        CFG_BTN.Enabled = True
        CFG_BTN.Text = "OK"
    End Sub
#End Region

#Region "Reset Configuration"
    ''' <summary>
    ''' Requests indexes 0 to 24 and rebuilds the task list and zone sets from the replies. It
    ''' returns "OK" or a failure text that Upload_Firmware shows. Each reply says by its own zone
    ''' byte whether it carries tasks (0) or a zone (1 to 24).
    ''' </summary>
    Public Function Download_DEVICE_CFG() As String
        MainF.TASK_PANEL.Controls.Clear() 'Clean Up
        GL_PROGRESSTEXT.Text = "Downloading Configuration.."
        For I = 0 To 24
            ' Three-byte request carrying the index; the reply must echo DFCU_Obtain_TaskCFG with
            ' at least 4 bytes within 200 ms.
            If SP_WRITE_XT({Starting_Token, DFCU_COMMANDS.DFCU_Obtain_TaskCFG, I}, DFCU_COMMANDS.DFCU_Obtain_TaskCFG, 4, NULL, 200) = DFCU_COMMANDS.DFCU_NULL Then
                'Connection Lost
                Return "FI6000 Is Not Responding"
            End If
            ' A reply that stops short times out on a read: that is reported as text as well.
            Try
                Dim TASK_HEADER As Byte = &H23
                Dim HEADER As Byte = SERIAL_PORT.ReadByte
                If HEADER = TASK_HEADER Then 'Family !
                    ' For task replies this is the number of task records that follow.
                    Dim RECORD_COUNT As Integer = SERIAL_PORT.ReadByte 'Byte After The Header
                    Dim TASKS_READ As Integer = NULL
                    '0 Task Config || > 0 Zone Config
                    Dim ZONE_IDX As Integer = SERIAL_PORT.ReadByte
                    ' Any header other than 0x23, or a zone byte of 25 or more, leaves the reply
                    ' unparsed; it is then drained below.
                    If ZONE_IDX = NULL Then
                        MainF.TASK_COUNTS = NULL
                        GL_PROGRESSTEXT.Text = "Downloading Tasks..."
                        ' Here RECORD_COUNT is the number of tasks. Bytes that do not start with 0x54
                        ' are skipped without being counted.
                        While TASKS_READ < RECORD_COUNT
                            If SERIAL_PORT.ReadByte = &H54 Then 'TASK
                                Dim TASK_ID As Integer = SERIAL_PORT.ReadByte
                                Dim TASK_TYPE As _Task_type = SERIAL_PORT.ReadByte
                                ' Eight bytes: task ID, task type and six further bytes, in the
                                ' order they arrive.
                                Dim TASK_DATA(7) As Byte
                                TASK_DATA(0) = TASK_ID
                                TASK_DATA(1) = TASK_TYPE
                                'READ REST OF DATA, Each Byte Awaited
                                For B = 2 To 7
                                    TASK_DATA(B) = SERIAL_PORT.ReadByte
                                Next
                                ' Read so the next 0x54 marker lines up; its value is not
                                ' compared.
                                Dim CSUM As Byte = SERIAL_PORT.ReadByte
                                Try
                                    MainF.Add_TASK_(TASK_DATA)
                                Catch ex As Exception
                                    'Corrupted ,Re-Download
                                    Return "Data Corrupted"
                                End Try
                                TASKS_READ += 1
                            End If
                        End While
                    ElseIf ZONE_IDX < 25 Then 'Lesss Than 25 Is Confirmed A Zone
                        ' Wire zones are numbered from 1 and controls from 0, so zone 1 updates
                        ' CH_ZCONFIG_0.
                        ZONE_IDX -= 1
                        Dim ReadSetCount As Integer = NULL
                        Dim TARGET_ZONE As CH_CONFIG = MainF.CH_CONFIG_PANEL.Controls.Find("CH_ZCONFIG_" & ZONE_IDX, True).First
                        TARGET_ZONE.Clear_AllSets()
                        ' Exactly ten sets are read per zone reply. Bytes other than 0x53 are
                        ' skipped without counting, so a short reply ends in a read timeout.
                        While ReadSetCount < 10  '10 SETS PER PACKET
                            Dim THIS_SET_HEADER As Byte = &H53 'SET
                            If SERIAL_PORT.ReadByte = THIS_SET_HEADER Then
                                Dim SET_ID As Integer = SERIAL_PORT.ReadByte
                                ' Holds 33 bytes but only indexes 0 to 31 are filled, so the last
                                ' stays 0.
                                Dim DATA(32) As Byte
                                If SERIAL_PORT.ReadByte = &H7B Then '33 BYTE DATA OPENER
                                    ' The pause gives the 32 bytes time to arrive; each is read in
                                    ' turn, so a late one is still awaited.
                                    Thread.Sleep(40)
                                    For B = 0 To 31
                                        DATA(B) = SERIAL_PORT.ReadByte
                                    Next
                                    TARGET_ZONE.Update_Set(SET_ID, DATA)
                                Else
                                    'OVERLAPPED ! 
                                End If
                                ' Read whether or not the 0x7B opener was present, so a set
                                ' without data still counts toward the ten.
                                Dim CSUM As Byte = SERIAL_PORT.ReadByte
                                ReadSetCount += 1
                            Else
                                'ERR BAD RESPONSE , MAYBE
                            End If
                        End While
                        TARGET_ZONE.Show_FirstSet()
                    End If
                End If
            Catch ex As TimeoutException
                Return "Data Corrupted"
            End Try
            ' Drops any leftover bytes so the next request starts clean.
            While SERIAL_PORT.BytesToRead <> NULL
                SERIAL_PORT.ReadExisting()
            End While
            ' Example: I = 4 gives (5 / 25) * 100 = 20.
            Dim CFG_PERCENTAGE As Integer = ((I + 1) / 25) * 100
            GL_PROGRESSBAR.Value = CFG_PERCENTAGE
            GL_PROGRESSTEXT.Text = "Downloading Configuration " & CFG_PERCENTAGE & "%"
            Application.DoEvents()
        Next
        GL_PROGRESSBAR.Value = 100
        Return "OK"
    End Function


    ''' <summary>
    ''' Sends the reset key without waiting for a reply, then reloads settings so the UI shows the
    ''' values the device now reports.
    ''' </summary>
    Public Sub Reset_Configuration()
        SP_WRITE_XT(Reset_Key, DFCU_COMMANDS.DFCU_NULL, NULL, NULL, 200)
        ' The key must leave the port before Obtain_Settings discards the output buffer.
        Thread.Sleep(UART_WAIT_TIME)
        Obtain_Settings()
    End Sub
#End Region
End Module
