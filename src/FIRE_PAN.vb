' Drives a serial-connected device by sending short request frames and decoding its framed replies
' into device settings and task configuration. F_DFCU owns a SerialInterface, whose chained
' asynchronous reads hand each received chunk to OnData on a pool thread. FeedByte and
' Construct_DFCU_Packet keep their state in fields and a Static local, so a frame split across
' chunks is still rebuilt. A finished frame is rewound and decoded, and only the settings path
' reaches the main window. TimeoutTimer is a restartable one-shot timer.
Imports System.IO
Imports System.Threading
Imports DevComponents.DotNetBar
Imports System.IO.Ports
Imports System.Timers

Public Class F_DFCU
	Dim STE_SERIALPORT As SerialInterface
	Dim STE_PORT_NAME As String = ""
	''' <summary>
	''' DFCU_Idle and Proc_State form the live parser state. While idle, only a start token is acted
	''' on. After it, Proc_State at DFCU_NULL means the next byte is taken as the command.
	''' </summary>
	Dim DFCU_Idle As Boolean = True
	Dim Proc_State As DFCU_COMMANDS = DFCU_COMMANDS.DFCU_NULL
	Dim E_DataLen As Integer = 0
	Dim DFCU_PROCESS_STATE As DFCU_CSTATE = DFCU_CSTATE.IDLE
	Dim DFCU_START_TOKEN As Byte = &H41
	Dim DFCU_CMD_TYPE As DFCU_COMMANDS = DFCU_COMMANDS.DFCU_NULL
	Dim DFCU_DATALEN As Integer = 0
	Dim DFCU_DataStream As MemoryStream
	' Taken on the thread that makes this object, the main window's; replies arrive on a pool thread.
	Dim MAIN_WINDOW As MainF = MainF
	''' <summary>
	''' The port is opened and reading starts inside SerialInterface's constructor, so OnData can
	''' run as soon as this returns.
	''' </summary>
	Public Sub New(portname As String)
		STE_PORT_NAME = portname
		STE_SERIALPORT = New SerialInterface(portname, AddressOf OnData)
	End Sub

	Sub GetDeviceSettings()
		Dim data As Byte() = {Starting_Token, DFCU_COMMANDS.DFCU_Obtain_Settings}
		STE_SERIALPORT.Send(data, 0, data.Length)
	End Sub
	Sub GetTaskConfiguration()
		' Index 0 asks for the task list; unpacking it then requests index 1.
		Dim data As Byte() = {Starting_Token, DFCU_COMMANDS.DFCU_Obtain_TaskCFG, 0}
		STE_SERIALPORT.Send(data, 0, data.Length)
	End Sub
	''' <summary>
	''' One chunk may hold part of a frame or several frames. Bytes are parsed strictly in arrival
	''' order because all parser state lives outside this call.
	''' </summary>
	Private Sub OnData(ByVal data As Byte())
		For i = 0 To data.Length - 1
			' A frame the parser refuses is dropped, and the next start token begins a new one.
			Try
				FeedByte(data(i))
			Catch ex As Exception
				DFCU_Idle = True
				Proc_State = DFCU_COMMANDS.DFCU_NULL
			End Try
		Next
	End Sub

	'Future Feature

	Private Sub FeedByte2(data As Byte)
		Select Case DFCU_PROCESS_STATE
			Case DFCU_CSTATE.IDLE
				If data = DFCU_START_TOKEN Then
					DFCU_PROCESS_STATE = DFCU_CSTATE.INIT
				End If
			Case DFCU_CSTATE.INIT
				DFCU_CMD_TYPE = data
				DFCU_PROCESS_STATE = DFCU_CSTATE.DATALEN
			Case DFCU_CSTATE.DATALEN
				Select Case DFCU_CMD_TYPE
					Case DFCU_COMMANDS.DFCU_Obtain_Settings
						DFCU_DATALEN = data
					Case DFCU_COMMANDS.DFCU_Obtain_TaskCFG
						Static skip As Byte = 0
						If skip = &H23 Then
							skip = 0
							DFCU_DATALEN = data
						Else
							skip = data
						End If
				End Select

		End Select
	End Sub

	''' <summary>
	''' A frame is [start token][command][length][payload]. Each call advances the frame by exactly
	''' one byte.
	''' </summary>
	Private Sub FeedByte(ByVal data As Byte)
		' The start token begins a frame only while idle; inside a frame it is ordinary data.
		If DFCU_Idle = True And data = Starting_Token Then
			DFCU_Idle = False
			Proc_State = DFCU_COMMANDS.DFCU_NULL
			Return
		End If

		Select Case Proc_State
			Case DFCU_COMMANDS.DFCU_NULL
				' Any byte is stored as the command, but only the two request codes below have a
				' handler.
				Proc_State = data
			Case DFCU_COMMANDS.DFCU_Obtain_Settings, DFCU_COMMANDS.DFCU_Obtain_TaskCFG
				If Construct_DFCU_Packet(data) = True Then
					' Writing left the position at the end, and both unpackers read forward from
					' the current position.
					DFCU_DataStream.Position = 0
					If Proc_State = DFCU_COMMANDS.DFCU_Obtain_Settings Then
						UNPACK_SETTINGS(DFCU_DataStream)
					ElseIf Proc_State = DFCU_COMMANDS.DFCU_Obtain_TaskCFG Then
						UNPACK_TASK_CONFIGURATION(DFCU_DataStream)
					End If

					' If an unpacker throws, these lines are skipped and OnData's catch clears the
					' same state instead.
					DFCU_Idle = True
					Proc_State = DFCU_COMMANDS.DFCU_NULL
				End If

		End Select
	End Sub

	''' <summary>
	''' The Static len is zero between frames, so the first byte after the command is read as the
	''' length. It returns True once the payload is complete, for example a length byte of 5
	''' followed by four payload bytes.
	''' </summary>
	Private Function Construct_DFCU_Packet(ByVal data As Byte, Optional reset As Boolean = False) As Boolean
		Static len As Integer = 0
		If len = 0 Then
			len = data - 1 'data len and token didn't count into this value
			'reset str len
			DFCU_DataStream = New MemoryStream
		Else
			DFCU_DataStream.WriteByte(data)
			If DFCU_DataStream.Length = len Then
				len = 0
				Return True
			End If
		End If
		Return False
	End Function

	''' <summary>
	''' The payload is a run of one-byte tags, each followed by a value of fixed size. An
	''' unrecognised tag consumes only itself, and the next byte is read as a tag.
	''' </summary>
	Private Sub UNPACK_SETTINGS(ByVal data As MemoryStream)
		Dim STG As New FI_SETTINGS


		Dim param As _SETTING_PARAMS = _SETTING_PARAMS.STG_NULL

		While data.Position < data.Length
			param = data.ReadByte()
			Select Case param
				Case _SETTING_PARAMS.STG_NAME
					STG.NAME = ""
					For i = 0 To 19
						STG.NAME += Chr(data.ReadByte)
					Next
				Case _SETTING_PARAMS.STG_ADDRESS
					STG.ADDRESS = data.ReadByte()
				Case _SETTING_PARAMS.STG_PRIORITY
					STG.PRIOROITY = data.ReadByte()
				Case _SETTING_PARAMS.STG_MONITORED_CH
					Array.Resize(STG.MONITORED_CH, 2)
					STG.MONITORED_CH(0) = data.ReadByte()
					STG.MONITORED_CH(1) = data.ReadByte()
				Case _SETTING_PARAMS.STG_OVERIDABLE_CH
					STG.OVERIDEABLE_CH = data.ReadByte() <> 0
				Case _SETTING_PARAMS.STG_SNOOZE_DURATION
					STG.SNOOZE_DURATION = data.ReadByte()
				Case _SETTING_PARAMS.STG_PMR_THRESHOLD
					' Two-byte values arrive high byte first, so 0x01 then 0x2C gives 300.
					STG.PMR_THRESHOLD = data.ReadByte() << 8
					STG.PMR_THRESHOLD = STG.PMR_THRESHOLD Or data.ReadByte()
				Case _SETTING_PARAMS.STG_TRIGSCAN_INTERVAL
					STG.TRIGSCAN_INTERVAL = data.ReadByte() << 8
					STG.TRIGSCAN_INTERVAL = STG.TRIGSCAN_INTERVAL Or data.ReadByte()
				Case _SETTING_PARAMS.STG_DEBOUNCE_THRESHOLD
					STG.DEBOUNCE_THRESHOLD = data.ReadByte() << 8
					STG.DEBOUNCE_THRESHOLD = STG.DEBOUNCE_THRESHOLD Or data.ReadByte()
				Case _SETTING_PARAMS.DEV_FIRMWARE_VER
					STG.FIRMWARE_VERSION = ""
					For i = 0 To 7
						STG.FIRMWARE_VERSION += Chr(data.ReadByte)
					Next
					' The firmware tag ends decoding, so any tags after it are ignored. Without it
					' the window is never updated. Invoke blocks this pool thread until the UI
					' thread has run the update.
					MAIN_WINDOW.Invoke(Sub() MAIN_WINDOW.UI_Update_Settings(STG, STE_PORT_NAME))
					Return
			End Select
		End While

	End Sub

	Private Sub GET_TASK_CFG(index As Integer)

		Dim data As Byte() = {Starting_Token, DFCU_COMMANDS.DFCU_Obtain_TaskCFG, index}
		STE_SERIALPORT.Send(data, 0, data.Length)
	End Sub

	Class ZoneS
		Public Zones() As Byte
		Public Sub New(ByVal len As Integer)
			' Resizing an unassigned array creates one of len zeroed bytes.
			Array.Resize(Zones, len)
		End Sub
	End Class

	''' <summary>
	''' the structure is as follow
	''' [ChannelNumber][SetIndex][Zones......]
	''' </summary>
	''' <remarks></remarks>
	Class ChannelConfiguration
		Public Property ChannelNumber As Integer
		Public Property Sets As List(Of ZoneS)
		Sub New()
			Sets = New List(Of ZoneS)
			' Ten sets of 32 zone bytes each. A set ID received from the device indexes this list
			' directly.
			For i = 0 To 9 'the indexing is from 0..9
				Sets.Add(New ZoneS(32))
			Next

		End Sub
	End Class

	'Reason why All 10 sets shall be transmitted is because the channel is already digested by the device and so to minimize the computing required by PC, why not do it on the device without loosing any performance and do it once :)
	Private Sub UNPACK_TASK_CONFIGURATION(ByVal data As MemoryStream)


		' The payload starts with a record count and then the position, where 0 is the task list
		' and higher values are channels.
		Dim RecordCount As Integer = data.ReadByte
		Dim Position As Integer = data.ReadByte

		' Position 0 is the task list. Each entry is a marker, 2 bytes, 6 bytes and a trailing
		' byte, 10 bytes in all. Without the marker, only that byte is consumed.
		Select Case Position
			Case 0
				Dim tasks As New List(Of Byte())
				For i = 0 To RecordCount - 1
					If data.ReadByte() = &H54 Then
						Dim task(7) As Byte
						task(0) = data.ReadByte
						task(1) = data.ReadByte
						data.Read(task, 2, 6)
						data.ReadByte()

						tasks.Add(task)
					End If
				Next


				GET_TASK_CFG(1)

			' Positions 1 to 24 map to channel numbers 0 to 23.
			Case Is < 25
				Dim chn As New ChannelConfiguration
				With chn

					.ChannelNumber = Position - 1
					For i = 0 To 9 'the indexing is from 0..9
						' Each set is a marker, an ID, an opening byte, 32 zone bytes and a
						' closing byte. If the marker does not match, only that one byte is
						' consumed for this slot.
						If data.ReadByte = &H53 Then
							Dim ID As Byte = data.ReadByte
							If data.ReadByte = &H7B Then
								' An ID above 9 throws here, and OnData's catch drops the rest of
								' the frame.
								data.Read(.Sets(ID).Zones, 0, 32)
								data.ReadByte() 'skip }
							End If
						End If


					Next


				End With

			Case Else
				' OnData catches this as well, and the parser returns to idle.
				Throw New System.ArgumentException("Channel Number out of Range")

		End Select

	End Sub
	Public Enum DFCU_CSTATE
		IDLE
		INIT
		DATALEN
		CONSTRUCT
		CHECKSUM
		DEINIT
	End Enum
End Class
''' <summary>
''' Wraps one SerialPort. Bytes are written synchronously, and received bytes are delivered through
''' a callback from a self-renewing asynchronous read.
''' </summary>
Public Class SerialInterface
	Implements IDisposable
	Private WithEvents SerialPort As SerialPort
	Private OnData_CB As Action(Of Byte())
	Dim AsyncSerialReader As IAsyncResult
	Public Sub New(ByVal PortName As String, ByRef OnData As Action(Of Byte()))
		OnData_CB = OnData
		SerialPort = New SerialPort
		SerialPort.PortName = PortName
		Try
			SerialPort.Open()
		Catch ex As Exception
			' If opening fails, no read is started, and Send returns False from then on because
			' IsOpen is false.
			Return
		End Try
		SerialPort.BaudRate = 19200
		SerialPort.Encoding = System.Text.Encoding.GetEncoding(28591)
		SerialPort.ReadTimeout = 3000
		SerialPort.WriteTimeout = 3000

		SerialReadAsync()
	End Sub
	''' <summary>
	''' Returns whether the bytes were handed to an open port. Write errors, including the 3-second
	''' write timeout, propagate to the caller.
	''' </summary>
	Public Function Send(ByVal data As Byte(), ByVal offset As Integer, ByVal length As Integer) As Boolean
		If SerialPort.IsOpen Then
			SerialPort.Write(data, offset, length)
			Return True
		End If
		Return False
	End Function

	'ASYNCHRONUS READ
	Public Sub SerialReadAsync()
		' The upper bound of 2048 gives 2049 bytes. One buffer is allocated per read, so a
		' callback never shares its buffer with the next read.
		Dim readBuffer As Byte() = New Byte(2048) {}

		AsyncSerialReader = SerialPort.BaseStream.BeginRead(readBuffer, 0, readBuffer.Length, New AsyncCallback(
														  Function(ar)
															  Try
																  ' Only one read is outstanding at a time, because
																  ' the next one starts only after the callback has
																  ' returned.
																  Dim intRead As Int32 = SerialPort.BaseStream.EndRead(ar)
																  If intRead > readBuffer.Length Then
																	  intRead = readBuffer.Length
																  End If
																  Dim tbuff(intRead - 1) As Byte

																  Buffer.BlockCopy(readBuffer, 0, tbuff, 0, intRead)
																  ' A copy of exactly intRead bytes is passed, so the
																  ' receiver never sees stale buffer contents.
																  OnData_CB.Invoke(tbuff)
																  ' If EndRead or the callback throws, this line is
																  ' skipped and no further reads are issued.
																  SerialReadAsync()
															  Catch ex As Exception
															  End Try
															  Return True
														  End Function), 0)
	End Sub

	Private disposedValue As Boolean
	''' <summary>
	''' Closing is attempted once, and any error from Close is swallowed.
	''' </summary>
	Protected Overridable Sub Dispose(disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
				Try
					SerialPort.Close()

				Catch ex As Exception

				End Try
			End If
		End If
		Me.disposedValue = True
	End Sub
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub

End Class
''' <summary>
''' A one-shot countdown that calls the given action when it expires, unless it is cleared or
''' restarted first.
''' </summary>
Public Class TimeoutTimer


	Private WithEvents TTimer As System.Timers.Timer
	Dim on_Timeout As Action
	Dim TimeoutTimerRem As Integer = 0

	Public Sub New(ByVal timeout As Integer, ByRef timeoutcb As Action)
		'defer the timeout anyway
		TTimer = New System.Timers.Timer(timeout)
		on_Timeout = timeoutcb
		TTimer.AutoReset = False

	End Sub

	''' <summary>
	''' Stopping first makes Start restart the full interval instead of continuing a running
	''' countdown.
	''' </summary>
	Public Sub Start()
		TTimer.Stop()
		TTimer.Start()
	End Sub

	Public Sub Clear()
		TTimer.Stop()
	End Sub

	''' <summary>
	''' Runs on a pool thread. With AutoReset off the event fires once per Start, and the action
	''' runs before Stop.
	''' </summary>
	Private Sub TTimer_Elapsed(sender As Object, e As ElapsedEventArgs) Handles TTimer.Elapsed
		on_Timeout.Invoke
		TTimer.Stop()
	End Sub

End Class
