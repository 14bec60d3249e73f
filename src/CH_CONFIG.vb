''' <summary>
''' One channel of the Channel Configuration tab: 10 sets of 32 zone bytes, zone x being bit (x Mod 8)
''' of byte (x \ 8). The set chosen in the selector is shown as one ZV_ROW for each zone that is on.
''' </summary>
Public Class CH_CONFIG
    Dim CH_INDEX As Byte = 0
    Dim ZONE_SETS()() As Byte = Enumerable.Range(0, 10).Select(Function(i) New Byte(31) {}).ToArray

    Public Sub New(Config As Byte())
        InitializeComponent()
        CH_INDEX = Config(0)
        CH_LABEL.Text = "CH " & (CH_INDEX + 1)
    End Sub

    Public Sub Clear_AllSets()
        For i = 0 To 9
            ZONE_SETS(i) = New Byte(31) {}
        Next
        Show_Set(SET_NO.Value - 1)
    End Sub

    ''' <summary>
    ''' Keeps the first 32 bytes of Data as the zones of set SetID (0 to 9).
    ''' </summary>
    Public Sub Update_Set(SetID As Integer, Data As Byte())
        Array.Copy(Data, ZONE_SETS(SetID), 32)
    End Sub

    Public Sub Show_FirstSet()
        If SET_NO.Value = 1 Then Show_Set(0) Else SET_NO.Value = 1
    End Sub

    ''' <summary>
    ''' "Z", the channel index, then for each set "S", its id and its 32 zone bytes.
    ''' </summary>
    Public ReadOnly Property ZONE_DATA As Byte()
        Get
            Dim ZDATA As New List(Of Byte)
            ZDATA.AddRange({AscW("Z"), CH_INDEX})
            For Sid = 0 To 9
                ZDATA.AddRange({AscW("S"), Sid})
                ZDATA.AddRange(ZONE_SETS(Sid))
            Next
            Return ZDATA.ToArray
        End Get
    End Property

    Private Sub Show_Set(SetID As Integer)
        ZONE_LIST.SuspendLayout()
        For Each c As Control In ZONE_LIST.Controls.Cast(Of Control).ToArray
            c.Dispose()
        Next
        For zone = 0 To 255
            If (ZONE_SETS(SetID)(zone \ 8) And (1 << (zone Mod 8))) <> 0 Then
                ZONE_LIST.Controls.Add(New ZV_ROW(zone + 1, 1))
            End If
        Next
        ZONE_LIST.ResumeLayout()
    End Sub

    Private Sub SET_NO_ValueChanged(sender As Object, e As EventArgs) Handles SET_NO.ValueChanged
        Show_Set(SET_NO.Value - 1)
    End Sub
End Class
