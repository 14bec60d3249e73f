Imports System.Threading

Public Class AmpIpTests
    ''' <summary>
    ''' Head is the five bytes that each frame built for Target starts with, ahead of its length
    ''' byte.
    ''' </summary>
    ReadOnly Target As New AMP_IP.Header With {.Destination_Category = AMP_IP.Category_Type.Fireman_Interface, .Destination_Address = AMP_IP.Address_Type.Standard, .Source_Category = AMP_IP.Category_Type.General, .Source_Address = AMP_IP.Address_Type.Standard}
    ReadOnly Head As Byte() = {&H41, &H46, &HFF, &H47, &HFF}

    ''' <summary>
    ''' Swaps IO_Send for a sink, so the bytes that a call would write are gathered in order and
    ''' returned as one list.
    ''' </summary>
    Private Function Sent(send As Action(Of AMP_IP)) As List(Of Byte)
        Dim Amp As New AMP_IP(Nothing, False)
        Dim Frames As New List(Of Byte)
        Amp.IO_Send = Sub(data, offset, length) Frames.AddRange(data.Skip(offset).Take(length))
        send(Amp)
        Return Frames
    End Function

    <Fact>
    Public Sub Frames_carry_header_length_data_and_xor()
        ' Each frame is Head, a data length, the data, the xor of the data alone, and 0x0D: for
        ' the data 2, 0x41, 0 the length is 3 and the xor is 0x43.
        Assert.Equal(Head.Concat({3, 2, &H41, 0, &H43, &HD}), Sent(Sub(a) a.Send(Target, AMP_IP.packet_lib.Siren_Enable)))
        Assert.Equal(Head.Concat({3, &H23, &H41, 1, &H63, &HD}), Sent(Sub(a) a.Get_Device_Info(Target, AMP_IP.Packet_Type.Remote_Info_Read, AMP_IP.Category_Type.Power_Amplifier)))
        Dim ZoneStates(15) As Boolean
        ZoneStates(0) = True
        ZoneStates(9) = True
        ' With zones 0 and 9 on, the last two data bytes are 1 and 2, that is bit 0 of the first
        ' mask byte and bit 1 of the second.
        Assert.Equal(Head.Concat({5, &H21, 0, 3, 1, 2, &H21, &HD}), Sent(Sub(a) a.Send(Target, AMP_IP.Packet_Type.Remote_Mic_Enable, AMP_IP.Remote_Mic_Type.PD1160, 3, ZoneStates)))
        Assert.Equal(Head.Concat({5, &H22, 0, 3, 1, 2, &H22, &HD}), Sent(Sub(a) a.Send(Target, AMP_IP.Packet_Type.Remote_Mic_Disable, AMP_IP.Remote_Mic_Type.PD1160, 3, ZoneStates)))
        ' With no header, the 5 passed appears as the head's third byte, and the xor is 0x40 Xor 2
        ' Xor 7, which is 0x45.
        Assert.Equal(New Byte() {&H41, &H6D, 5, &H47, &HFF, 3, &H40, 2, 7, &H45, &HD}, Sent(Sub(a) a.MR_SEND(Nothing, 5, AMP_IP.MRCOMMANDS.MR_TRIGGER_REQ, 7)))
        Dim Amp As New AMP_IP(Nothing, False)
        ' These builders return the frame instead of passing it to IO_Send.
        Assert.Equal(Head.Concat({3, &H20, 1, 2, &H23, &HD}), Amp.Remote_Setting(Target, {1, 2}))
        Assert.Equal(Head.Concat({3, &H40, 2, 9, &H4B, &HD}), Amp.MR_TRIGGER(Target, 9))
        Assert.Equal(Head.Concat({2, &H40, 0, &H40, &HD}), Amp.MR_SYNC(Target))
    End Sub

    Private Function Parsed(frame As Byte()) As List(Of AMP_IP.AMP_PARSED)
        Dim Amp As New AMP_IP(Nothing, False)
        Dim Results As New List(Of AMP_IP.AMP_PARSED)
        AddHandler Amp.OnParsed, Sub(p) Results.Add(p)
        Amp.Write(frame)
        Return Results
    End Function

    ''' <summary>
    ''' A checksumFix of 0 leaves the xor right, and any other value spoils it by that much.
    ''' </summary>
    Private Function Report(checksumFix As Byte) As Byte()
        Dim Data As Byte() = New Byte() {AMP_IP.packet_lib.Remote_Info_Write, AMP_IP.Category_Type.Message_Recorder, 0}.Concat(Text.Encoding.ASCII.GetBytes("MR-001")).Concat({1, 2, 5, 6, 7, 8, 1}).ToArray
        Dim Sum As Byte = checksumFix
        For Each b In Data
            Sum = Sum Xor b
        Next
        Return New Byte() {&H41, &H47, &HFF, &H6D, 5, Data.Length}.Concat(Data).Concat({Sum, &HD}).ToArray
    End Function

    <Fact>
    Public Sub A_remote_info_report_is_decoded_and_a_bad_checksum_is_dropped()
        Dim Result = Parsed(Report(0)).Single
        Assert.Equal(AMP_IP.Category_Type.Message_Recorder, Result.device)
        Dim Recorder As AMP_IP.Message_Recorder = Result.data
        Assert.Equal("MR-001", Recorder.Device_Name)
        Assert.Equal("V1.2", Recorder.Firmware_Version)
        Assert.Equal(5, Recorder.Address)
        Assert.Equal(AMP_IP.Category_Type.Message_Recorder, Result.header.Source_Category)
        ' A spoiled checksum makes Write raise no OnParsed at all, not even a partial result.
        Assert.Empty(Parsed(Report(&H55)))
    End Sub

    <Fact>
    Public Sub TimeoutTimer_fires_once()
        Dim Count As Integer = 0
        ' A 600 ms sleep with only one call expected means the timer must not fire again, and
        ' Interlocked covers a callback that runs on another thread.
        Dim Timer As New TimeoutTimer(100, Sub() Interlocked.Increment(Count))
        Timer.Start()
        Thread.Sleep(600)
        Assert.Equal(1, Count)
    End Sub
End Class
