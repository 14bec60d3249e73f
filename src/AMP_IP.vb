' Builds and parses framed packets for devices identified by a category byte and an address byte:
' the frames go out through the IO_Send delegate, and received bytes become device records. A
' frame is a start byte, destination category and address, source category and address, a length
' byte, that many data bytes, a checksum, and a closing byte. The checksum is the XOR of the data
' bytes only. Outgoing frames come from the Send overloads, the Get_Device_Info methods and
' MR_SEND; Remote_Setting, MR_TRIGGER and MR_SYNC build frames and return them to the caller
' instead. Incoming bytes pass through Write into the Feed_Byte state machine, whose Static locals
' belong to the instance and survive between calls, and each frame with a good checksum goes to
' ProcessAMP. Every reader that produces a result calls DataParsed, which raises OnParsed,
' marshalled onto the form's thread when the constructor kept a form.
Imports System.IO

Public Class AMP_IP
    ''' <summary>
    ''' Groups the zone states, priority, source microphone type and header that Zone_Watcher
    ''' decodes from a zone frame.
    ''' </summary>
    Public Structure BUSDATA
        Public zonestatus As Integer()
        Public priority As Integer
        Public sourcedevice As Remote_Mic_Type
        Public SD_Info As Header
    End Structure

    Public Interface AMP_InputOutput
        Sub Send(ByRef data As Byte(), ByVal offset As Integer, ByVal length As Integer)
    End Interface

    ''' <summary>
    ''' Held as Object, so InvokeRequired and BeginInvoke are late-bound calls; Nothing means
    ''' OnParsed is raised on whatever thread feeds the bytes.
    ''' </summary>
    Private CForm As Object
    ''' <summary>
    ''' Last priority and microphone type decoded by Zone_Watcher; both are overwritten on each
    ''' call.
    ''' </summary>
    Dim priority As Integer = 0
    Dim remote_mictype As Remote_Mic_Type = Remote_Mic_Type.PMX_Software

    ''' <summary>
    ''' Every sending method calls this with the whole buffer, offset 0 and its length, and none
    ''' checks it for Nothing, so it must be assigned before the first send.
    ''' </summary>
    Public IO_Send As Action(Of Byte(), Integer, Integer)

    '==========================================================================

    Public Enum packet_lib As Integer
        Bus_Is_Busy                 '0
        Bus_Is_Released             '1
        Siren_Enable                '2
        Siren_Disable               '3
        All_Call_Enable             '4
        All_Call_Disable            '5
        Local_Page_Enable           '6
        Local_Page_Disable          '7
        Acknowledge                 '8
        Paging_Timeout              '9
        MR_CONTROL = &H40           '64
        '
        Remote_Setting = 32                 '32
        Remote_Mic_Enable                   '33
        Remote_Mic_Disable                  '34
        Remote_Info_Read                    '35
        Remote_Info_Write                   '36
        Remote_Siren_Enable                 '37
        Remote_Siren_Disable                '38
        '
        Emergency_Enable = 48               '48
        Emergency_Disable                   '49
        Peripheral_Enable                   '50
        Peripheral_Disable                  '51
        Emergency_Messaging_Enable          '52
        Emergency_Messaging_Disable         '53
        '
    End Enum
    ''' <summary>
    ''' Shared and writable, so a change here alters the frames of every instance; Feed_Byte
    ''' discards bytes until it sees this value.
    ''' </summary>
    Protected Shared start_packet As Integer = &H41
    Protected Shared End_Packet As Integer = &HD
    '==========================================================================
    Public Enum Category_Type As Byte
        Matrix = &H4D
        Message_Recorder = &H6D
        Remote = &H52
        Decoder = &H44
        Power_Amplifier = &H41
        Amplifier_Changeover = &H43
        Speaker_Line_Monitoring = &H4C
        Power_Supply = &H53
        Zone_Volume_Controller = &H56
        Paging_Microphone = &H50
        Dongle_PMX_6500 = &H64
        Program_Timer_PT1801 = &H54
        General = &H47
        Battery_Charger = &H42                  '66
        Fireman_Interface = &H46
    End Enum
    '==========================================================================
    Public Enum Remote_Mic_Type As Integer
        PD1160
        PD2800
        PD2400
        PMX_Software
        ' Extenstion
        PD1240
        PD1280
        '
        No_Active_Connection = &H55
        EP1200_Emergency_Paging_Panel = &H56
    End Enum
    '==========================================================================
    Public Enum bus_state As Integer
        Busy = 0
        Released = 1
    End Enum
    '==========================================================================
    Public Enum Peripheral As Integer
        Peripheral_Enable = &H32
        Peripheral_Disable
    End Enum
    '==========================================================================
    Public Enum Packet_Type As Byte
        Remote_Setting = &H20               '32
        Remote_Mic_Enable                   '33
        Remote_Mic_Disable                  '34
        Remote_Info_Read                    '35
        Remote_Info_Write                   '36
        Remote_Siren_Enable                 '37
        Remote_Siren_Disable                '38
        '
        Emergency_Enable = &H30             '48
        Emergency_Disable                   '49
    End Enum
    '==========================================================================
    Public Enum Address_Type As Byte
        Standard = &HFF
    End Enum
    '==========================================================================
    Public Enum IOType As Integer
        Audio_Relay_LED = 1
        Dongle_Ready_LED = 2
        Audio_Relay = &H10
    End Enum
    '==========================================================================
    Public Structure Header
        Public Destination_Category As Category_Type
        Public Destination_Address As Address_Type
        Public Source_Category As Category_Type
        Public Source_Address As Address_Type

        ''' <summary>
        ''' Returns the start byte followed by the four fields, so Length is fixed at 5 for the
        ''' MemoryStream writes that use it.
        ''' </summary>
        Public Function AMPHeader() As Byte()
            Return {start_packet, Destination_Category, Destination_Address, Source_Category, Source_Address}
        End Function
        Public ReadOnly Property Length As Integer
            Get
                Return 5
            End Get
        End Property
    End Structure
    '==========================================================================
    Public Structure Paging_Microphone
        Public Device_ID() As Char
        Public Firmware_Version() As Byte
        Public Device_Name() As Char
        Public Address As Object
        Public Priority As Object
        Public Timeout As Object
        Public First_Chime As Object
        Public Second_Chime As Object
        Public Max_Zone As Object
    End Structure
    '==========================================================================
    Public Structure Message_Recorder
        Public Firmware_Version As String
        Public Device_Name As String
        Public Address As Integer
        Public Volume As Integer
        Public Bass As Integer
        Public Treble As Integer
        Public DISKSTATE As Int32
    End Structure
    '==========================================================================
    Public Structure Matrix
        Public Device_ID() As Char
        Public Firmware_Version() As Char
        Public Device_Name() As Char
        Public Address As Object
        Public Real_Master As Object
        Public Real_Slave As Object
        Public Timeout As Object
        Public First_Chime As Object
        Public Second_Chime As Object
        Public Channel_Source() As Object
        Public Channel_Volume() As Object
        Public Channel_Bass() As Object
        Public Channel_Treble() As Object
    End Structure
    '==========================================================================
    Public Enum Battery_Charger_States As Integer
        IDLE = &H0
        MAIN_DC_IDLE = &H10
        MAIN_DC_OK
        MAIN_DC_FAIL
        MAIN_DC_CHARGING
        BATTERY_IDLE = &H20
        BATTERY_CHARGING
        BATTERY_CONNECTED
        BATTERY_DISCONNECTED
        BATTERY_POLARITY_OK
        BATTERY_POLARITY_ERROR
        BATTERY_BACKUP
        BATTERY_LOW
        BATTERY_LOW_DISCONNECTED
        STANBY = &H30
    End Enum
    '==========================================================================

    Public Structure Battery_Charger
        Public Device_ID As String
        Public Firmware_Version As String
        Public Device_Name As String
        Public Address As Integer
        Public DeviceState As Battery_Charger_States

        Public MainDC_Voltage As Decimal
        Public Battery_Voltage As Decimal
        Public Battery_Load As Decimal
        Public Battery_Charging As Decimal
    End Structure
    '==========================================================================
    Public Enum PMX_Status As Integer
        Unkown
        PMX_Donngle_Connected
        PMX_Dongle_Not_Connected
        '
        Ready
        High_Priority_Paging_In_Progress
        Low_Priority_Paging_In_Progress
        Siren_In_Progress
        Emergency_Paging_In_Progress
        Emergency_Messaging_In_Progress
        All_Call
        PMX_Messaging_In_Progress
        PMX_Paging_In_Progress
        PMX_Replay_In_Progress
        Incoming_Remote_Paging
        Schedule_In_Progress
    End Enum

    Public Structure PMX_Dongle
        Public Dongle_Key As Char()
        Public Firmware_Version As Byte()
    End Structure
    '==========================================================================
    Structure Decoder
        Public Device_ID As Char()
        Public Firmware_Version As Char()
        Public Device_Name As Char()
        Public Address As Object
        Public Timeout As Object
        Public Line_Or_Mic As Object
        Public Master_Or_Slave As Object
        Public Zone_ON_OFF As Object
    End Structure
    '==========================================================================
    Public Structure PT1801
        Public Device_ID As String
        Public Firmware_Version As String
        Public Device_Name As String
        Public Address As Object
        Public PT1801_Reserve_1 As Object
        Public SCHEDULE_LIST() As PT1801_SCHEDULE
    End Structure
    ''' <summary>
    ''' Each entry takes 16 reply bytes: nine single bytes in field order, then seven day flags.
    ''' </summary>
    Public Structure PT1801_SCHEDULE
        Public SCHEDULE As Byte
        Public CHANNEL As Byte
        Public STATE As Byte
        Public HOUR As Object
        Public MIN As Object
        Public SEC As Object
        Public DAY As Object
        Public MONTH As Object
        Public YEAR As Object
        Public DayOfWeek As Boolean()
    End Structure
    '==========================================================================
    Public Structure Power_Amplifier
        Public Device_ID As Char()
        Public Firmware_Version As Char()
        Public Device_Name As Char()
        Public Address As Integer
        Public Volume As Integer
        Public Bass As Integer
        Public Treble As Integer
        Public Temperature As String
        Public Main_Voltage As Byte()
        Public V15_Voltage As Byte()
        Public Input_Signal As Integer
        Public Output_Signal As Integer
        Public Fan_Mode As String
        Public Fan_Speed As String
        Public Auto_Test As Integer
        Public Amplifier_Failure As Integer
        Public Change_over As Integer
        Public Standby As Integer
    End Structure
    '==========================================================================
    Public Structure AMP_PARSED
        Public header As FiremanInterface.AMP_IP.Header
        Public device As FiremanInterface.AMP_IP.Category_Type
        Public data
        Public raw_data As Boolean
    End Structure

    Public Event OnParsed(ParsedData As AMP_PARSED)
    Public Event Timeout()
    Public Event ChecksumError()


    ''' <summary>
    ''' Target of the delegate that DataParsed queues; it raises OnParsed on the thread that runs
    ''' it.
    ''' </summary>
    Public Sub ProcessData(ParsedData As AMP_PARSED)
        RaiseEvent OnParsed(ParsedData)
    End Sub

    Public Delegate Sub ProcessDataDelegate(ParsedData As AMP_PARSED)
    ''' <summary>
    ''' Packs the result into AMP_PARSED. When a form was kept and InvokeRequired is True,
    ''' BeginInvoke queues ProcessData on the form's thread and returns without waiting, so handlers
    ''' run later. Otherwise OnParsed is raised before this method returns.
    ''' </summary>
    Public Sub DataParsed(headerdata As Header, device As Category_Type, data As Object, Optional ByVal RAW_FLAG As Boolean = False)

        Dim ParsedData As New AMP_PARSED
        ParsedData.data = data
        ParsedData.device = device
        ParsedData.header = headerdata
        ParsedData.raw_data = RAW_FLAG
        If CForm IsNot Nothing Then
            If CForm.InvokeRequired Then
                CForm.BeginInvoke(New ProcessDataDelegate(AddressOf ProcessData), ParsedData)
            Else
                ProcessData(ParsedData)
            End If
        Else
            ProcessData(ParsedData)
        End If

    End Sub

    ''' <summary>
    ''' With InvokeFlag False the form is not kept, and event handlers run on the thread that calls
    ''' Write or Feed_Byte.
    ''' </summary>
    Sub New(ByRef parentform As Form, Optional ByVal InvokeFlag As Boolean = True)
        If InvokeFlag Then
            CForm = parentform
        Else
            CForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Builds an 11-byte frame with three data bytes: the command, &amp;H41 and 0. The zero adds
    ''' nothing to the checksum. Example: Siren_Enable (2) gives data 02 41 00 and checksum
    ''' &amp;H43.
    ''' </summary>
    Public Sub Send(Target_Configure As Header, Command As packet_lib)

        Dim sendout As Byte() = New Byte(10) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        ' The length byte counts only the data bytes at 6 to 8, not the header, checksum or
        ' closing byte.
        sendout(5) = 3
        sendout(6) = Command
        sendout(7) = &H41
        sendout(8) = 0
        sendout(9) = Command Xor &H41
        sendout(10) = End_Packet
        IO_Send(sendout, 0, sendout.Length)
    End Sub
    ''' <summary>
    ''' Ten-byte frame with two data bytes. Example: Peripheral_Enable (&amp;H32) with Audio_Relay
    ''' (&amp;H10) gives checksum &amp;H22.
    ''' </summary>
    Public Sub Send(Target_Configure As Header, Command As Peripheral, IO_Type As IOType)
        Dim sendout As Byte() = New Byte(9) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        sendout(5) = 2
        sendout(6) = Command
        sendout(7) = IO_Type
        sendout(8) = Command Xor IO_Type
        sendout(9) = End_Packet
        IO_Send(sendout, 0, sendout.Length)
    End Sub
    ''' <summary>
    ''' Sends two frames through the same array, rewriting only bytes 7 and 8 in between. IO_Send
    ''' must therefore be done with the bytes before it returns, or the first frame would carry the
    ''' second one's values.
    ''' </summary>
    Public Sub Send(Target_Configure As Header, Command As Peripheral, IO_Type As IOType, IO_Type2 As IOType)
        Dim sendout As Byte() = New Byte(9) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        sendout(5) = 2
        sendout(6) = Command
        sendout(7) = IO_Type
        sendout(8) = Command Xor IO_Type
        sendout(9) = End_Packet
        IO_Send(sendout, 0, sendout.Length)
        sendout(7) = IO_Type2
        sendout(8) = Command Xor IO_Type2
        IO_Send(sendout, 0, sendout.Length)
    End Sub
    ''' <summary>
    ''' Data bytes are the command, the requested category and 1. Example: Remote_Info_Read
    ''' (&amp;H23) for Power_Amplifier (&amp;H41) gives checksum &amp;H23 Xor &amp;H41 Xor 1 =
    ''' &amp;H63.
    ''' </summary>
    Public Sub Get_Device_Info(Target_Configure As Header, Command As Packet_Type, device As Category_Type)
        Dim sendout As Byte() = New Byte(10) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        sendout(5) = 3
        sendout(6) = Command
        sendout(7) = device
        sendout(8) = 1
        sendout(9) = Command Xor device Xor 1
        sendout(10) = End_Packet
        IO_Send(sendout, 0, sendout.Length)
    End Sub
    ''' <summary>
    ''' Same request with a fourth data byte, so the length byte is 4 and the frame is 12 bytes.
    ''' </summary>
    Public Sub Get_Device_Info_PT1801(Target_Configure As Header, Command As Packet_Type, device As Category_Type, Infor As Integer)
        Dim sendout As Byte() = New Byte(11) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        sendout(5) = 4
        sendout(6) = Command
        sendout(7) = device
        sendout(8) = 1
        ' Infor must be 0 to 255. The conversion to Byte throws OverflowException outside that range.
        sendout(9) = Infor
        sendout(10) = Command Xor device Xor 1 Xor Infor
        sendout(11) = End_Packet
        IO_Send(sendout, 0, sendout.Length)
    End Sub
    ''' <summary>
    ''' The frame grows with the zone count: five header bytes, the length byte, three fixed data
    ''' bytes, the zone bytes, the checksum and the closing byte, which is 11 plus the zone bytes.
    ''' Example: 16 zone flags give 2 zone bytes, a 13-byte frame and length byte 5.
    ''' </summary>
    Public Sub Send(Target_Configure As Header, Command As Packet_Type, Remote_mic_type As Remote_Mic_Type, Priority As Integer, zonestate As Boolean())

        ' Before Array.Resize this array holds only the header and the first three data bytes; the
        ' resize keeps them.
        Dim sendout As Byte() = New Byte(12) {}
        sendout(0) = start_packet
        sendout(1) = Target_Configure.Destination_Category
        sendout(2) = Target_Configure.Destination_Address
        sendout(3) = Target_Configure.Source_Category
        sendout(4) = Target_Configure.Source_Address
        sendout(6) = Command
        sendout(7) = Remote_mic_type
        ' Priority must be 0 to 255, or the conversion to Byte throws OverflowException.
        sendout(8) = Priority
        ' The zonestate length must be a multiple of 8. Otherwise Binary_To_Bytes shows a message
        ' box and returns one zero byte, and the frame is still sent with that single zone byte.
        Dim zones_data As Byte() = Binary_To_Bytes(zonestate, zonestate.Length)
        Array.Resize(sendout, 11 + zones_data.Length)
        Array.ConstrainedCopy(zones_data, 0, sendout, 9, zones_data.Length)
        'Calc Checksum
        Dim checksum As Byte = 0
        For Each item As Byte In zones_data
            checksum = checksum Xor item
        Next
        ' The command is XORed with the mic type, the priority and the XOR of the zone bytes.
        sendout(sendout.Length - 2) = Command Xor Remote_mic_type Xor Priority Xor checksum
        sendout(sendout.Length - 1) = End_Packet
        ' Set last because it depends on how many zone bytes Binary_To_Bytes returned.
        sendout(5) = zones_data.Length + 3
        IO_Send(sendout, 0, sendout.Length)

    End Sub
    Public Enum MRCOMMANDS As Integer
        MR_SYNC_REQ
        MR_SYNC_ANS
        MR_TRIGGER_REQ
        MR_TRIGGER_ANS
        MR_TRIGGER_EVENT
    End Enum
    ''' <summary>
    ''' The addressing is fixed: destination Message_Recorder at DestinationAddress, and source
    ''' General with Standard. DestinationAddress and DataX must fit in a byte. Example:
    ''' MR_TRIGGER_REQ (2) with DataX 5 gives checksum &amp;H40 Xor 2 Xor 5 = &amp;H47.
    ''' </summary>
    Public Sub MR_SEND(COMBOXIP As Net.IPEndPoint, DestinationAddress As Integer, MR_COMMANDS As MRCOMMANDS, Optional ByVal DataX As Integer = 0)
        Dim sendout As Byte() = New Byte(10) {}
        sendout(0) = start_packet
        sendout(1) = Category_Type.Message_Recorder
        sendout(2) = DestinationAddress
        sendout(3) = Category_Type.General
        sendout(4) = Address_Type.Standard
        sendout(5) = 3
        sendout(6) = packet_lib.MR_CONTROL
        sendout(7) = MR_COMMANDS
        sendout(8) = DataX
        ' The checksum is taken from the bytes already stored, so it matches exactly what goes
        ' out.
        sendout(9) = sendout(6) Xor sendout(7) Xor sendout(8)
        sendout(10) = End_Packet
        IO_Send.Invoke(sendout, 0, sendout.Length) 'tcp/Serial only

    End Sub
    Public Enum MR_REPEVENTS As Integer
        STOPED
        STARTED
        OVERIDED
        HP_IGNORED
        ENDED
    End Enum

    ''' <summary>
    ''' The length counts the Remote_Setting command byte plus the settings. The checksum starts
    ''' from that command byte and then XORs each setting byte. Example: settings {1, 2} give length
    ''' 3 and checksum &amp;H20 Xor 1 Xor 2 = &amp;H23. More than 254 setting bytes overflow the
    ''' length byte conversion.
    ''' </summary>
    Public Function Remote_Setting(Target_Configure As Header, Setting_Data As Byte()) As Byte()
        Using sendout As New MemoryStream
            sendout.Write(Target_Configure.AMPHeader, 0, Target_Configure.Length)
            sendout.WriteByte(Setting_Data.Length + 1)
            sendout.WriteByte(Packet_Type.Remote_Setting) 'DATA
            sendout.Write(Setting_Data, 0, Setting_Data.Length)
            Dim checksum As Byte = Packet_Type.Remote_Setting
            For n As Integer = 0 To Setting_Data.Length - 1
                checksum = checksum Xor Setting_Data(n)
            Next
            sendout.WriteByte(checksum)
            sendout.WriteByte(End_Packet)
            Return sendout.ToArray
        End Using
    End Function
    ''' <summary>
    ''' Returns the frame without sending it.
    ''' </summary>
    Public Function MR_TRIGGER(Target_Configure As Header, BTN_ID As Byte) As Byte()
        ' The data bytes are &H40, MR_TRIGGER_REQ (2) and the button ID. Example: BTN_ID 1 gives
        ' checksum &H43.
        Using sendout As New MemoryStream
            sendout.Write(Target_Configure.AMPHeader, 0, Target_Configure.Length)
            sendout.WriteByte(3)
            sendout.WriteByte(packet_lib.MR_CONTROL)
            sendout.WriteByte(MRCOMMANDS.MR_TRIGGER_REQ)
            sendout.WriteByte(BTN_ID) 'Button ID
            Dim checksum As Byte = packet_lib.MR_CONTROL Xor MRCOMMANDS.MR_TRIGGER_REQ Xor BTN_ID
            sendout.WriteByte(checksum)
            sendout.WriteByte(End_Packet)
            Return sendout.ToArray
        End Using
    End Function
    ''' <summary>
    ''' Returns the frame without sending it.
    ''' </summary>
    Public Function MR_SYNC(Target_Configure As Header) As Byte()
        ' Two data bytes, &H40 and 0, so the checksum equals &H40.
        Using sendout As New MemoryStream
            sendout.Write(Target_Configure.AMPHeader, 0, Target_Configure.Length)
            sendout.WriteByte(2)
            sendout.WriteByte(packet_lib.MR_CONTROL)
            sendout.WriteByte(MRCOMMANDS.MR_SYNC_REQ)
            Dim checksum As Byte = packet_lib.MR_CONTROL Xor MRCOMMANDS.MR_SYNC_REQ
            sendout.WriteByte(checksum)
            sendout.WriteByte(End_Packet)
            Return sendout.ToArray
        End Using
    End Function
    ''' <summary>
    ''' Feed_Byte advances with CState + 1, so these members must stay in the order the fields
    ''' arrive on the wire.
    ''' </summary>
    Public Enum PStates
        ST_START_OF_PACKET = 0
        ST_DESTINATION_CATEGORY
        ST_DESTINATION_ADDRESS
        ST_SOURCE_CATEGORY
        ST_SOURCE_ADDRESS
        ST_DATA_LEN
        ST_DATA
        ST_CS
        ST_END_OF_PACKET
    End Enum

    Private Bus_Property As bus_state
    Public Property Bus_Status As bus_state
        Get
            Return Bus_Property
        End Get
        Set(value As bus_state)
            Bus_Property = value
        End Set
    End Property

    ''' <summary>
    ''' Frames may span several calls or share one, since all parser state lives in Feed_Byte's
    ''' Static locals.
    ''' </summary>
    Public Sub Write(data As Byte())
        For index As Integer = 0 To data.Length - 1
            Feed_Byte(data(index))
        Next
    End Sub

    ''' <summary>
    ''' Handles one byte per call. Its Static locals are per instance and unlocked, so bytes for one
    ''' instance must come in stream order from one caller at a time.
    ''' </summary>
    Public Sub Feed_Byte(data As Byte)
        Static CState As PStates = PStates.ST_START_OF_PACKET
        Static dataBuffer As Header
        Static datalength As Integer = 0
        Static datapacket As MemoryStream

        Select Case CState
            Case PStates.ST_START_OF_PACKET
                ' Any other byte is discarded, which resynchronises after a dropped frame. Each
                ' new frame gets a fresh payload stream and a cleared header.
                If data = start_packet Then
                    datapacket = New MemoryStream()
                    datalength = 0
                    dataBuffer = Nothing
                    CState = CState + 1
                End If
            Case PStates.ST_DESTINATION_CATEGORY
                dataBuffer.Destination_Category = data
                CState = CState + 1
            Case PStates.ST_DESTINATION_ADDRESS
                dataBuffer.Destination_Address = data
                CState = CState + 1
            Case PStates.ST_SOURCE_CATEGORY
                dataBuffer.Source_Category = data
                CState = CState + 1
            Case PStates.ST_SOURCE_ADDRESS
                dataBuffer.Source_Address = data
                CState = CState + 1
            ' A single byte, so a payload holds at most 255 bytes.
            Case PStates.ST_DATA_LEN
                datalength = data
                CState = CState + 1
            Case PStates.ST_DATA
                ' With a length of 0, nothing is expected here, so the next byte (the checksum)
                ' makes the parser restart; zero-length frames never reach ProcessAMP.
                If datapacket.Length >= datalength Then
                    CState = PStates.ST_START_OF_PACKET
                Else
                    datapacket.WriteByte(data)
                    If datapacket.Length = datalength Then
                        CState = CState + 1
                    ElseIf datapacket.Length > datalength Then
                        CState = PStates.ST_START_OF_PACKET
                    End If
                End If
            ' Only the payload is covered; the header and length bytes are not checked. A mismatch
            ' drops the frame silently, and the search for a start byte resumes with the next
            ' byte. Example: payload 23 41 01 needs checksum &H63.
            Case PStates.ST_CS
                Dim checksum As Byte = data
                Dim rChecksum As Byte = 0
                datapacket.Position = 0
                For i As Integer = 0 To datalength - 1
                    rChecksum = rChecksum Xor datapacket.ReadByte
                Next
                If checksum = rChecksum Then
                    CState = CState + 1
                Else
                    CState = PStates.ST_START_OF_PACKET
                End If

            ' The frame is handed on when the byte after the checksum arrives, whatever its value.
            Case PStates.ST_END_OF_PACKET
                ' ToArray copies the payload, so ProcessAMP keeps its own array after the next
                ' start byte replaces datapacket.
                ProcessAMP(dataBuffer, datapacket.ToArray)
                CState = PStates.ST_START_OF_PACKET

            Case Else

        End Select


    End Sub

    ''' <summary>
    ''' Payload byte 0 is the command. Only Remote_Info_Write (36) and MR_CONTROL (64) lead on to
    ''' OnParsed; the other listed commands and unlisted values end here with no output.
    ''' </summary>
    Private Sub ProcessAMP(source As Header, Packet_Data As Byte())
        If Packet_Data Is Nothing OrElse Packet_Data.Length < 1 Then
            Return
        End If
        Dim command As packet_lib = Packet_Data(0)
        Select Case command
            Case packet_lib.Bus_Is_Busy, packet_lib.Bus_Is_Released
            Case packet_lib.Siren_Enable, packet_lib.Siren_Disable, packet_lib.Emergency_Enable, packet_lib.Emergency_Disable, packet_lib.Emergency_Messaging_Enable, packet_lib.Emergency_Messaging_Disable
            Case packet_lib.All_Call_Enable
            Case packet_lib.Local_Page_Enable
            Case packet_lib.Local_Page_Disable
            Case packet_lib.Acknowledge
                If source.Source_Category = Category_Type.Decoder Then
                End If
            Case packet_lib.Paging_Timeout
            Case packet_lib.Remote_Setting
            Case packet_lib.Remote_Mic_Enable
            Case packet_lib.Remote_Mic_Disable
            Case packet_lib.Remote_Info_Read
            Case packet_lib.Remote_Info_Write
                Remote_Info_Reader(Packet_Data, source)
            Case packet_lib.Remote_Siren_Enable
            Case packet_lib.Remote_Siren_Disable
            Case packet_lib.Peripheral_Enable
            Case packet_lib.Peripheral_Disable
            Case packet_lib.MR_CONTROL
                MR_DATA_PROCESS(Packet_Data, source)
            Case packet_lib.All_Call_Disable

        End Select
    End Sub
    ''' <summary>
    ''' Passes the whole payload, command byte included, with the raw flag set, so decoding is left
    ''' to the OnParsed handler.
    ''' </summary>
    Private Sub MR_DATA_PROCESS(Data As Byte(), source As Header)
        DataParsed(source, Category_Type.Message_Recorder, Data, True)
    End Sub

    ''' <summary>
    ''' Packs the flags least significant bit first: flag x goes to bit x Mod 8 of byte x \ 8.
    ''' Example: 16 flags with only indexes 0 and 9 True give {&amp;H01, &amp;H02}. The zones value
    ''' must not exceed binary.Length. The 2 ^ k results are Doubles converted to Integer.
    ''' </summary>
    Private Function Binary_To_Bytes(binary As Boolean(), zones As Integer) As Byte()
        If (zones Mod 8 <> 0) Then
            MsgBox("Invalid Binary Casting !", MsgBoxStyle.Critical)
            Return New Byte(0) {}
        End If
        Dim last_byte As Integer = (zones \ 8) - 1
        Dim bytes As Byte() = New Byte(last_byte) {}

        Dim ctr_bit As Integer

        For x As Integer = 0 To zones - 1
            If binary(x) = False Then
                If (x Mod 8) = 0 Then
                    ctr_bit = &HFE
                Else
                    ctr_bit = 255 - (2 ^ (x Mod 8))
                End If
                bytes(x \ 8) = bytes(x \ 8) And ctr_bit
            Else
                If (x Mod 8) = 0 Then
                    ctr_bit = 1
                Else
                    ctr_bit = 2 ^ (x Mod 8)
                End If
                bytes(x \ 8) = bytes(x \ 8) Or ctr_bit
            End If
        Next
        Return bytes
    End Function
    ''' <summary>
    ''' Reverses the packing of the zone Send overload. Data(1) is the microphone type and Data(2)
    ''' the priority, and each later byte expands into eight Zone_Property entries, lowest bit
    ''' first. Data needs at least three bytes. Zone_Property gets one spare group of eight entries,
    ''' which stays 0.
    ''' </summary>
    Private Sub Zone_Watcher(Data As Byte(), source As Header, Optional ByVal COMBOX_IP As String = "NULL")
        remote_mictype = Data(1)
        priority = Data(2)
        Dim byte_array As Integer() = New Integer(Data.Length - 4) {}
        For index As Integer = 0 To byte_array.Length - 1
            byte_array(index) = Data(index + 3)
        Next

        Array.Resize(Zone_Property, (byte_array.Length + 1) * 8)
        Dim Zone_Index As Integer = 0
        For Each item As Integer In byte_array
            ' Padding to 8 digits and reversing puts bit 0 first. Example: byte 5 becomes
            ' "00000101", then "10100000", so zones 0 and 2 are set.
            Dim binary As Char() = Reverse(Convert.ToString(item, 2).PadLeft(8, "0"c))

            ' Copying Chars into the Integer array stores the character codes 48 and 49, which the
            ' loop below maps to 0 and 1.
            binary.CopyTo(Zone_Property, Zone_Index)
            Zone_Index += 8
        Next
        For n As Integer = 0 To Zone_Property.Length - 1
            If Zone_Property(n) = Asc("1") Then
                Zone_Property(n) = 1
            Else
                Zone_Property(n) = 0
            End If
        Next
        Dim busstatus As New BUSDATA
        busstatus.priority = priority
        busstatus.sourcedevice = remote_mictype
        busstatus.zonestatus = Zone_Property
        busstatus.SD_Info = source
    End Sub
    ''' <summary>
    ''' Dispatches on the category in data(1), and each reader checks its own minimum length.
    ''' Matrix, Speaker_Line_Monitoring and unlisted categories produce nothing.
    ''' </summary>
    Private Sub Remote_Info_Reader(data As Byte(), headerdata As Header)
        If data Is Nothing OrElse data.Length < 2 Then
            Return
        End If
        Select Case data(1)
            Case Category_Type.Power_Amplifier
                Read_Power_Amplifier(data, headerdata)
            Case Category_Type.Dongle_PMX_6500
                Read_PMX_Dongle(data)
            Case Category_Type.Program_Timer_PT1801
                Read_PT1801(data, headerdata)
            Case Category_Type.Remote
                RIR_REMOTE(data, headerdata)
            Case Category_Type.Paging_Microphone
                RIR_PAGING_MIC(data, headerdata)
            Case Category_Type.Message_Recorder
                RIR_MESSAGE_RECORDER(data, headerdata)
            Case Category_Type.Matrix
            Case Category_Type.Decoder
                Read_Decoder(data)
            Case Category_Type.Speaker_Line_Monitoring
            Case Category_Type.Battery_Charger
                Read_Battery_Charger(data, headerdata)
        End Select
    End Sub

    ''' <summary>
    ''' Index 15 is read, so 16 bytes are needed. The firmware bytes are printed as decimal numbers:
    ''' bytes 1 and 4 give "V1.4".
    ''' </summary>
    Private Sub RIR_MESSAGE_RECORDER(data As Byte(), headerdata As Header)
        If data.Length < 16 Then
            Return
        End If
        Dim mr As New Message_Recorder
        mr.Device_Name = System.Text.Encoding.ASCII.GetString(data, 3, 6)
        mr.Firmware_Version = "V" & data(9) & "." & data(10)
        mr.Address = data(11)
        mr.Volume = data(12)
        mr.Bass = data(13)
        mr.Treble = data(14)
        mr.DISKSTATE = data(15)
        DataParsed(headerdata, Category_Type.Message_Recorder, mr)

    End Sub
    ''' <summary>
    ''' Only Device_ID is taken from the reply, from bytes 3 to 8, so 9 bytes are enough.
    ''' </summary>
    Private Sub RIR_PAGING_MIC(data As Byte(), headerdata As Header)
        If data.Length < 9 Then
            Return
        End If
        Dim PG As New Paging_Microphone
        Array.Resize(PG.Device_ID, 6)
        Array.Resize(PG.Firmware_Version, 4)
        Array.Resize(PG.Device_Name, 8)
        Array.Copy(data, 3, PG.Device_ID, 0, 6)
        PG.Device_Name = ""
        DataParsed(headerdata, Category_Type.Paging_Microphone, PG)
    End Sub
    ''' <summary>
    ''' Uses the common reply layout: ID at bytes 3 to 8, firmware at 9 to 12, name at 13 to 20,
    ''' then six single-byte settings at 21 to 26. The record is a Paging_Microphone but is reported
    ''' with category Remote.
    ''' </summary>
    Private Sub RIR_REMOTE(data As Byte(), headerdata As Header)
        If data.Length < 27 Then
            Return
        End If
        Dim RM As New Paging_Microphone
        Array.Resize(RM.Device_ID, 6)
        Array.Resize(RM.Firmware_Version, 4)
        Array.Resize(RM.Device_Name, 8)
        Array.Copy(data, 3, RM.Device_ID, 0, 6)
        Array.Copy(data, 9, RM.Firmware_Version, 0, 4)
        Array.Copy(data, 13, RM.Device_Name, 0, 8)
        RM.Address = data(21)
        RM.Priority = data(22)
        RM.Timeout = data(23)
        RM.First_Chime = data(24)
        RM.Second_Chime = data(25)
        RM.Max_Zone = data(26)
        DataParsed(headerdata, Category_Type.Remote, RM)
    End Sub


    ''' <summary>
    ''' Evaluates to 2 * val - 12: 0 gives -12, 6 gives 0, and 12 gives 12, in steps of 2.
    ''' </summary>
    Public Function IntToDB(val As Integer) As Integer
        Return (-12 - (val * -2))
    End Function
    ''' <summary>
    ''' Index 44 is the last byte read, hence 45. Byte minus the Integer 1 yields an Integer, so a
    ''' volume byte of 0 gives -1 rather than an overflow. A bass byte of 7 becomes IntToDB(6),
    ''' which is 0.
    ''' </summary>
    Private Sub Read_Power_Amplifier(data As Byte(), headerdata As Header)
        If data.Length < 45 Then
            Return
        End If
        Dim Temparray As Byte() = New Byte(4) {}

        Dim PA As New Power_Amplifier
        Array.Resize(PA.Device_ID, 6)
        Array.Resize(PA.Firmware_Version, 4)
        Array.Resize(PA.Device_Name, 8)
        Array.Resize(PA.V15_Voltage, 4)
        Array.Resize(PA.Main_Voltage, 4)
        Array.Copy(data, 3, PA.Device_ID, 0, 6)
        Array.Copy(data, 9, PA.Firmware_Version, 0, 4)
        Array.Copy(data, 13, PA.Device_Name, 0, 8)
        PA.Address = data(21)
        PA.Volume = data(22) - 1
        PA.Bass = IntToDB(data(23) - 1)
        PA.Treble = IntToDB(data(24) - 1)
        ' Bytes 25 to 28 are read as ASCII text for the temperature, and bytes 29 to 36 are kept
        ' as two raw four-byte voltage fields.
        Array.Copy(data, 25, Temparray, 0, 4)
        PA.Temperature = New String(System.Text.Encoding.ASCII.GetChars(Temparray))
        Array.Copy(data, 29, PA.Main_Voltage, 0, 4)
        Array.Copy(data, 33, PA.V15_Voltage, 0, 4)
        PA.Input_Signal = data(37)
        PA.Output_Signal = data(38)
        PA.Fan_Mode = IIf(data(39) <> 0, "Auto", "Manual")
        ' Bytes 0 to 2 map to the names in FanSpeedStr; any other value is shown as its number, so
        ' 7 becomes "7".
        If data(40) < FanSpeedStr.Length Then
            PA.Fan_Speed = FanSpeedStr(data(40))
        Else
            PA.Fan_Speed = CStr(data(40))
        End If
        PA.Auto_Test = data(41)
        PA.Amplifier_Failure = data(42)
        PA.Change_over = data(43)
        PA.Standby = data(44)


        DataParsed(headerdata, Category_Type.Power_Amplifier, PA)
    End Sub

    Dim FanSpeedStr As String() = {"OFF", "SLOW", "AUTO"}

    ''' <summary>
    ''' Index 40 is the last byte read, hence 41. Bytes 22 and 23 are skipped. The four text fields
    ''' at 25, 29, 33 and 37 fill main DC voltage, battery load, battery voltage and charging
    ''' current, in that order. Decimal.TryParse uses the current culture and leaves 0 when parsing
    ''' fails.
    ''' </summary>
    Private Sub Read_Battery_Charger(data As Byte(), headerdata As Header)
        If data.Length < 41 Then
            Return
        End If
        Dim Temparray As Byte() = New Byte(4) {}
        Dim charger As New Battery_Charger
        charger.Device_ID = System.Text.Encoding.ASCII.GetString(data, 3, 6)
        charger.Firmware_Version = System.Text.Encoding.ASCII.GetString(data, 9, 4)
        charger.Device_Name = System.Text.Encoding.ASCII.GetString(data, 13, 8)
        charger.Address = data(21)
        charger.DeviceState = data(24)
        ' Each Array.Copy overwrites the same four leading characters, so no field keeps text from
        ' the one before.
        Dim buffer(4) As Char

        Array.Copy(data, 25, buffer, 0, 4)
        Decimal.TryParse(New String(buffer), charger.MainDC_Voltage)
        Array.Copy(data, 29, buffer, 0, 4)
        Decimal.TryParse(New String(buffer), charger.Battery_Load)
        Array.Copy(data, 33, buffer, 0, 4)
        Decimal.TryParse(New String(buffer), charger.Battery_Voltage)
        Array.Copy(data, 37, buffer, 0, 4)
        Decimal.TryParse(New String(buffer), charger.Battery_Charging)

        DataParsed(headerdata, Category_Type.Battery_Charger, charger)
    End Sub
    Private Sub Read_PMX_Dongle(datapacket As Byte())

        Dim PMX As New PMX_Dongle
    End Sub
    Private Sub Read_Decoder(datapacket As Byte())
        Dim Decoders As New Decoder
    End Sub
    ''' <summary>
    ''' The reader moves from byte 3 through 6 + 4 + 8 bytes of text and one address byte to byte
    ''' 22. Ten schedules of 16 bytes then end at byte 181, hence the 182-byte minimum, which also
    ''' keeps every ReadByte below from returning -1.
    ''' </summary>
    Private Sub Read_PT1801(datapacket As Byte(), headerdata As Header)
        If datapacket.Length < 182 Then
            Return
        End If

        Dim PTiming As New MemoryStream(datapacket)

        Dim pt_state As New PT1801
        Dim buffer(100) As Byte
        PTiming.Position = 3 'Skip Header 0x46 0x09 0x54 0x46
        '==========================================================================================================================================================================================================================================
        'Index	Code	BD	Pt1801	Description
        '0	RI	46	Start of Packet 
        PTiming.Read(buffer, 0, 6)
        pt_state.Device_ID = System.Text.Encoding.ASCII.GetString(buffer, 0, 6)
        PTiming.Read(buffer, 0, 4)
        pt_state.Firmware_Version = System.Text.Encoding.ASCII.GetString(buffer, 0, 4)
        PTiming.Read(buffer, 0, 8)
        pt_state.Device_Name = System.Text.Encoding.ASCII.GetString(buffer, 0, 8)
        pt_state.Address = PTiming.ReadByte
        '==========================================================================================================================================================================================================================================
        Array.Resize(pt_state.SCHEDULE_LIST, 10)
        For n As Integer = 0 To 9
            With pt_state.SCHEDULE_LIST(n)
                .SCHEDULE = PTiming.ReadByte
                .CHANNEL = PTiming.ReadByte
                .STATE = PTiming.ReadByte
                .HOUR = PTiming.ReadByte
                .MIN = PTiming.ReadByte
                .SEC = PTiming.ReadByte
                .DAY = PTiming.ReadByte
                .MONTH = PTiming.ReadByte
                .YEAR = PTiming.ReadByte
                Array.Resize(.DayOfWeek, 7)
                For i As Integer = 0 To 6
                    ' Any nonzero byte converts to True.
                    .DayOfWeek(i) = (CType(PTiming.ReadByte, Boolean))
                Next
            End With
        Next

        DataParsed(headerdata, Category_Type.Program_Timer_PT1801, pt_state)
    End Sub


    Public Structure ReadInFo
        Public Device As Category_Type
        Public data As Object
    End Structure
    Public Structure Program_Timer
        Public Firmware_Version As Char()
    End Structure
    Public Structure Speaker_Line_Monitoring
        Public Device_ID As Char()
        Public Firmware_Version As Char()
        Public Device_Name As Char()
        Public Address As Object
        Public Auto_Timer As Object
    End Structure
    ''' <summary>
    ''' Filled by Zone_Watcher and resized on each call, so its length follows the last zone frame
    ''' decoded.
    ''' </summary>
    Dim Zone_Property As Integer()

    ''' <summary>
    ''' Zone_Watcher uses this to put the lowest bit's digit first.
    ''' </summary>
    Public Function Reverse(value As String) As String
        Dim chars As Char() = value.ToCharArray()
        Array.Reverse(chars)
        Return New String(chars)
    End Function

End Class
