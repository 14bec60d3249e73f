Imports System.IO

Public Class FileTests
    ''' <summary>
    ''' Packs the built configuration, clears the screen and adds a stray relay row, then unpacks.
    ''' The stray row must be replaced rather than kept, and TASK_COUNTS must match the loaded rows.
    ''' </summary>
    <Fact>
    Public Sub Save_To_File_then_Load_From_File_keeps_the_tasks_and_zone_sets()
        Dim Name As String = TempFile()
        Ui(Sub(f)
               Make_Configuration(f)
               Dim Expected As List(Of Byte()) = Tasks(f), ExpectedZones As List(Of Byte()) = Zone_Data(f)
               f.Pack_Configuration(Name)
               Clear_Screen(f)
               f.X_Add_New_TASK(_Task_type.RELAY)
               f.Unpack_Configuration(Name)
               Assert.Equal(Expected, Tasks(f))
               Assert.Equal(Expected.Count, f.TASK_COUNTS)
               Assert.Equal(ExpectedZones, Zone_Data(f))
           End Sub)
    End Sub

    <Fact>
    Public Sub A_file_with_another_header_loads_nothing_and_one_cut_short_loads_what_it_holds()
        ' A file whose header differs from the expected marker must leave the current tasks and
        ' zone sets untouched.
        Dim Name As String = TempFile(Text.Encoding.ASCII.GetBytes("NOT_A_CFGT" & ChrW(0)))
        Ui(Sub(f)
               Make_Configuration(f)
               Dim Expected As List(Of Byte()) = Tasks(f), ExpectedZones As List(Of Byte()) = Zone_Data(f)
               f.Unpack_Configuration(Name)
               Assert.Equal(Expected, Tasks(f))
               Assert.Equal(ExpectedZones, Zone_Data(f))
           End Sub)
        ' This file declares no tasks and stops after one zone set. Unpacking is queued and
        ' awaited, then channel 0 must hold those 32 zone bytes after its four leading bytes.
        Dim Cut As String = TempFile(Text.Encoding.ASCII.GetBytes("FI6K_CFGT" & ChrW(0) & "Z" & ChrW(0) & "S" & ChrW(0)).Concat(Zones(5)).ToArray)
        Dim Loading As IAsyncResult = Ui(Function(f) f.BeginInvoke(New Action(Sub() f.Unpack_Configuration(Cut))))
        WaitFor(Function() Loading.IsCompleted)
        Ui(Sub(f)
               Assert.Empty(Tasks(f))
               Assert.Equal(Zones(5), Channel(f, 0).ZONE_DATA.Skip(4).Take(32))
           End Sub)
    End Sub
End Class
