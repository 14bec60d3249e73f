' Stand-in for the FI6000 unit: answers the serial protocol of shared/fi6000-wire.md from state kept
' in memory (settings, tasks, the 24 channels' zone sets, the uploaded firmware image).
' Usage: FI6000.exe PORT
Imports System.IO.Ports
Imports System.Text

Module FI6000
    Const TOKEN As Byte = &H24, ACK As Byte = 4, NACK_TRANSMIT_ERROR As Byte = 7, FWUD_READY As Byte = 8, RESTART As Byte = 10
    ReadOnly HELLO As Byte() = {&H41, &H46, &HFF, &HFF, &HFF, &H1, &H20, &H20, &HD}
    ReadOnly RESET_KEY As Byte() = {&H4B, &H49, &H52, &H41}
    ' Bytes that follow each settings record code in Update_Settings.
    ReadOnly RECORD_LENGTHS As New Dictionary(Of Byte, Integer) From {{1, 21}, {2, 1}, {3, 1}, {4, 2}, {5, 1}, {6, 1}, {7, 2}, {8, 2}, {9, 2}}

    Dim Port As SerialPort
    ' The settings as records: code, then its value bytes as Update_Settings sends them.
    Dim Settings As New Dictionary(Of Byte, Byte())
    Dim FirmwareVersion As Byte() = Encoding.ASCII.GetBytes("_V1.0.0_")
    Dim Tasks As New List(Of Byte())
    Dim Zones(23, 9)() As Byte
    Dim InBootLoader As Boolean = False
    Dim LastInit As Byte = 0
    Dim Image As New List(Of Byte)

    Sub Main(args As String())
        Port = New SerialPort(args(0), 19200) With {.ReadTimeout = SerialPort.InfiniteTimeout}
        Port.Open()
        FactorySettings()
        For ch = 0 To 23
            For s = 0 To 9
                Zones(ch, s) = New Byte(31) {}
            Next
        Next
        Console.WriteLine("FI6000 stand-in on " & args(0))
        Do
            Dim b As Byte = ReadN(1)(0)
            If b = HELLO(0) Then
                If ReadN(8).SequenceEqual(HELLO.Skip(1)) Then Reply(TOKEN, ACK)
            ElseIf b = TOKEN Then
                Command(ReadN(1)(0))
            End If
        Loop
    End Sub

    Sub FactorySettings()
        Settings.Clear()
        Settings(1) = Encoding.ASCII.GetBytes("FI6000".PadRight(21))
        Settings(2) = {0}
        Settings(3) = {1}
        Settings(4) = {0, 24}
        Settings(5) = {0}
        Settings(6) = {5}
        Settings(7) = {1, 244}
        Settings(8) = {0, 100}
        Settings(9) = {0, 200}
    End Sub

    Sub Command(cmd As Byte)
        Select Case cmd
            Case 14 'Obtain_Settings
                Dim records As New List(Of Byte)
                For Each code As Byte In Settings.Keys.OrderBy(Function(k) k)
                    Dim value As Byte() = Settings(code).Clone
                    If code = 1 Then Array.Resize(value, 20)
                    ' Address and first channel are kept zero-based and reported one-based.
                    If code = 2 Or code = 4 Then value(0) += 1
                    records.AddRange(New Byte() {&H26, code})
                    records.AddRange(value)
                Next
                records.AddRange(New Byte() {&H26, 10})
                records.AddRange(FirmwareVersion)
                Reply(New Byte() {TOKEN, 14, records.Count + 1}.Concat(records).ToArray)
            Case 13 'Update_Settings
                Dim data As Byte() = ReadFrame()
                Dim pos As Integer = 0
                While pos + 1 < data.Length AndAlso data(pos) = &H26 AndAlso RECORD_LENGTHS.ContainsKey(data(pos + 1))
                    Settings(data(pos + 1)) = data.Skip(pos + 2).Take(RECORD_LENGTHS(data(pos + 1))).ToArray
                    pos += 2 + RECORD_LENGTHS(data(pos + 1))
                End While
                Reply(TOKEN, ACK)
            Case 11 'Reset_Configuration, with its key
                If ReadN(4).SequenceEqual(RESET_KEY) Then FactorySettings()
            Case 15 'Obtain_TaskCFG
                Dim index As Byte = ReadN(1)(0)
                Dim answer As New List(Of Byte) From {TOKEN, 15, &H23}
                If index = 0 Then
                    answer.AddRange(New Byte() {Tasks.Count, 0})
                    For Each task In Tasks
                        answer.Add(&H54)
                        answer.AddRange(task)
                        answer.Add(Xor8(task))
                    Next
                ElseIf index <= 24 Then
                    answer.AddRange(New Byte() {10, index})
                    For s = 0 To 9
                        answer.AddRange(New Byte() {&H53, s, &H7B})
                        answer.AddRange(Zones(index - 1, s))
                        answer.Add(&H7D)
                    Next
                End If
                Reply(answer.ToArray)
            Case 2 'Init_CFG_UD
                LastInit = 2
                Reply(TOKEN, ACK)
            Case 1 'Init_FW_UD
                LastInit = 1
                If InBootLoader Then
                    Image.Clear()
                    Reply(TOKEN, ACK, TOKEN, FWUD_READY)
                Else
                    InBootLoader = True
                    Reply(TOKEN, RESTART)
                End If
            Case 3 'Transmit
                Dim length As Integer = ReadN(1)(0) * 256 + ReadN(1)(0)
                ' A configuration packet counts 3 more than its payload; a firmware page counts its data.
                Dim data As Byte() = ReadN(If(LastInit = 2, length - 3, length))
                Dim good As Boolean = ReadN(1)(0) = Xor8(data)
                If LastInit = 2 Then
                    Keep_Configuration(data)
                ElseIf good Then
                    Image.AddRange(data)
                End If
                Reply(TOKEN, If(good Or LastInit = 2, ACK, NACK_TRANSMIT_ERROR))
            Case 12 'Transmit_Complete
                ReadN(1)
                Reply(TOKEN, ACK)
            Case 10 'Restart_Device
                Reply(TOKEN, ACK)
                If InBootLoader Then
                    InBootLoader = False
                    ' The new version is the 8 bytes of the image that start at its "_V" marker.
                    For i = 0 To Image.Count - 2
                        If Image(i) = AscW("_") AndAlso Image(i + 1) = AscW("V") Then
                            FirmwareVersion = Image.Skip(i).Concat(New Byte(7) {}).Take(8).ToArray
                            Exit For
                        End If
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Packet 0 ("T", count, then "#" and 8 bytes a task) replaces the tasks; a zone packet ("Z",
    ''' channel, then "S", set id and 32 bytes a set) replaces that channel's sets.
    ''' </summary>
    Sub Keep_Configuration(data As Byte())
        If data(0) = &H54 Then
            Tasks.Clear()
            For t = 0 To data(1) - 1
                Tasks.Add(data.Skip(3 + t * 9).Take(8).ToArray)
            Next
        ElseIf data(0) = &H5A AndAlso data(1) < 24 Then
            For s = 0 To 9
                Dim offset As Integer = 2 + s * 34
                Zones(data(1), data(offset + 1) Mod 10) = data.Skip(offset + 2).Take(32).ToArray
            Next
        End If
    End Sub

    Function ReadFrame() As Byte()
        Dim length As Integer = ReadN(1)(0) * 256 + ReadN(1)(0)
        Dim data As Byte() = ReadN(length)
        ReadN(1)
        Return data
    End Function

    Function ReadN(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            got += Port.Read(buffer, got, count - got)
        End While
        Return buffer
    End Function

    Function Xor8(data As IEnumerable(Of Byte)) As Byte
        Dim x As Byte = 0
        For Each b In data
            x = x Xor b
        Next
        Return x
    End Function

    Sub Reply(ParamArray data As Byte())
        Port.Write(data, 0, data.Length)
    End Sub
End Module
