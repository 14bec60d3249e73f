Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' Looks for an FI6000 in the background: each candidate port is opened as Connect_FI opens it and
''' sent the hello frame, and the first that answers "$" then DFCU_Acknowledged is reported once.
''' Candidates are the machine's serial ports, or the port named by FI6000_PORT alone.
''' </summary>
Public Class FIAutoDetect
    ''' <summary>
    ''' Handed to FOUND_CB once; when no candidate answers, found_flag stays False and portname
    ''' stays Nothing.
    ''' </summary>
    Public Class PortDetectInfo
        Public found_flag As Boolean
        Public portname As String
    End Class

    Dim LOG_CB As Action(Of String)
    Dim FOUND_CB As Action(Of PortDetectInfo)

    Public Sub New(log As Action(Of String), found As Action(Of PortDetectInfo))
        LOG_CB = log
        FOUND_CB = found
        Dim DetectThread As New Thread(AddressOf Detect)
        DetectThread.IsBackground = True
        DetectThread.Start()
    End Sub

    Private Sub Detect()
        Dim Result As New PortDetectInfo
        Dim Candidates() As String = SerialPort.GetPortNames()
        Dim FixedPort As String = Environment.GetEnvironmentVariable("FI6000_PORT")
        ' A non-empty FI6000_PORT replaces the list, even when that name is not among the
        ' machine's ports.
        If Not String.IsNullOrEmpty(FixedPort) Then Candidates = {FixedPort}
        For Each PortName In Candidates
            LOG_CB.Invoke("Probing " & PortName)
            If Probe(PortName) Then
                LOG_CB.Invoke("FI6000 found on " & PortName)
                Result.found_flag = True
                Result.portname = PortName
                Exit For
            End If
        Next
        ' Reached after the loop whether or not a port answered, so the found callback runs once
        ' per detector.
        FOUND_CB.Invoke(Result)
    End Sub

    Private Function Probe(PortName As String) As Boolean
        Dim PORT As New SerialPort(PortName, 19200)
        Try
            PORT.Encoding = System.Text.Encoding.GetEncoding(28591)
            PORT.ReadTimeout = 500
            PORT.WriteTimeout = 500
            PORT.Open()
            ' Drops bytes already waiting, so leftovers cannot pose as the token and
            ' acknowledgement.
            PORT.DiscardInBuffer()
            PORT.Write({65, 70, &HFF, &HFF, &HFF, &H1, &H20, &H20, &HD}, 0, 9)
            Dim TOUT_TIMER As Stopwatch = Stopwatch.StartNew
            Dim LastByte As Integer = -1
            ' Polling BytesToRead every 10 ms keeps ReadByte from blocking, and the 500 ms window
            ' starts after the write.
            While TOUT_TIMER.ElapsedMilliseconds < 500
                If PORT.BytesToRead = 0 Then
                    Thread.Sleep(10)
                    Continue While
                End If
                Dim ThisByte As Integer = PORT.ReadByte
                ' LastByte starts at -1, so for input X, token, ack only the third byte returns
                ' True.
                If LastByte = Starting_Token And ThisByte = DFCU_COMMANDS.DFCU_Acknowledged Then Return True
                LastByte = ThisByte
            End While
        Catch ex As Exception
            ' A port that cannot be opened or written counts as not found once its error is
            ' logged.
            LOG_CB.Invoke(PortName & ": " & ex.Message)
        Finally
            ' Runs on every path, the early Return True included, so each probed port is closed
            ' again.
            PORT.Dispose()
        End Try
        Return False
    End Function
End Class
