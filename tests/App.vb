Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading

' DFCU is one shared module and the program has one main window: the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as its Sub Main does, on a thread of its own whose message loop keeps
''' running, and runs the tests' steps on that thread, where MainF's default instance lives.
''' </summary>
Public Module App
    Private Window As MainF

    Public Function Main() As MainF
        If Window Is Nothing Then
            Dim UiThread As New Thread(Sub()
                                           Window = Global.FiremanInterface.My.MyProject.Forms.MainF
                                           Program.Main()
                                       End Sub)
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.IsBackground = True
            UiThread.Start()
            WaitFor(Function() Window IsNot Nothing AndAlso Window.IsHandleCreated)
            ' The start ends when the splash closes, or shows Continue.
            WaitFor(Function(f) DFCU.SpalshScrn IsNot Nothing AndAlso (DFCU.SpalshScrn.IsDisposed OrElse DFCU.SpalshScrn.BTN_CONT.Visible), 60)
        End If
        Return Window
    End Function

    Public Sub Ui(action As Action(Of MainF))
        Main()
        Window.Invoke(action, Window)
    End Sub

    Public Function Ui(Of T)(action As Func(Of MainF, T)) As T
        Main()
        Return CType(Window.Invoke(action, Window), T)
    End Function

    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim Timer As Stopwatch = Stopwatch.StartNew
        While Not condition()
            If Timer.Elapsed.TotalSeconds > seconds Then Throw New TimeoutException("Open: " & String.Join(",", CType(Window.Invoke(Function() Application.OpenForms.Cast(Of Form).Select(Function(x) x.GetType.Name).ToArray), String())))
            Thread.Sleep(50)
        End While
    End Sub

    Public Sub WaitFor(condition As Func(Of MainF, Boolean), Optional seconds As Integer = 20)
        WaitFor(Function() CBool(Window.Invoke(condition, Window)), seconds)
    End Sub

    ''' <summary>
    ''' Starts a step that opens a message box, and answers it with the named button; owner is the
    ''' window that the step runs in, the main window when not given.
    ''' </summary>
    Public Sub Answer_MessageBox(action As Action(Of MainF), button As String, Optional owner As Form = Nothing)
        Answer_Dialog(action, Function(x) x.GetType.Name.Contains("MessageBox"), button, owner)
        WaitFor(Function(f) Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.GetType.Name.Contains("MessageBox")) AndAlso If(owner, f).CanFocus)
    End Sub

    ''' <summary>Starts a step that opens a dialog, waits for it and clicks its button with that text.</summary>
    Public Sub Answer_Dialog(action As Action(Of MainF), isDialog As Func(Of Form, Boolean), button As String, Optional owner As Form = Nothing)
        Dim Dialog As Form = Open_Dialog(action, isDialog, owner)
        Ui(Sub(f) Dialog.Controls.Cast(Of Control).OfType(Of Button).First(Function(b) b.Text = button).PerformClick())
    End Sub

    ''' <summary>Starts a step that opens a dialog, once its owner is usable, and waits for it.</summary>
    Public Function Open_Dialog(action As Action(Of MainF), isDialog As Func(Of Form, Boolean), Optional owner As Form = Nothing) As Form
        WaitFor(Function(f) If(owner, f).CanFocus)
        Window.BeginInvoke(action, Window)
        Dim Dialog As Form = Nothing
        WaitFor(Function(f)
                    Dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(isDialog)
                    Return Dialog IsNot Nothing AndAlso Dialog.Visible
                End Function)
        Return Dialog
    End Function

    ''' <summary>
    ''' Puts a task of each type on the screen and zones in sets of two channels, as a user makes them.
    ''' </summary>
    Public Sub Make_Configuration(f As MainF)
        Clear_Screen(f)
        For Each Type As _Task_type In [Enum].GetValues(GetType(_Task_type))
            f.X_Add_New_TASK(Type)
        Next
        Channel(f, 0).Update_Set(0, Zones(0, 1, 9))
        Channel(f, 23).Update_Set(9, Zones(255))
    End Sub

    ''' <summary>Clears the tasks, through Reset Tasks, and the zone sets on the screen.</summary>
    Public Sub Clear_Screen(f As MainF)
        f.SuperTabControl2.SelectedTabIndex = 0
        f.ButtonX11.PerformClick()
        For ch = 0 To 23
            Channel(f, ch).Clear_AllSets()
        Next
    End Sub

    Public Function Zone_Data(f As MainF) As List(Of Byte())
        Return Enumerable.Range(0, 24).Select(Function(ch) Channel(f, ch).ZONE_DATA).ToList
    End Function

    Public Function Tasks(f As MainF) As List(Of Byte())
        Return f.TASK_PANEL.Controls.Cast(Of task_row).Select(Function(t) CType(t.Get_DATA.Clone, Byte())).ToList
    End Function

    Public Function Channel(f As MainF, index As Integer) As CH_CONFIG
        Return f.CH_CONFIG_PANEL.Controls.Find("CH_ZCONFIG_" & index, True).First
    End Function

    Public Function Zones(ParamArray onZones As Integer()) As Byte()
        Dim Data(31) As Byte
        For Each z In onZones
            Data(z \ 8) = Data(z \ 8) Or (1 << (z Mod 8))
        Next
        Return Data
    End Function

    ''' <summary>The serial port that DFCU talks through.</summary>
    Public Function Program_Port() As SerialPort
        Return GetType(DFCU).GetProperty("SERIAL_PORT", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    End Function

    ''' <summary>Moves the program's port, and the one Connect_FI opens, to another unit's port.</summary>
    Public Sub Use_Port(name As String)
        Program_Port.Close()
        Program_Port.PortName = name
        Program_Port.Open()
        DFCU.DFCU_SERIAL_PORT = name
    End Sub

    ''' <summary>Runs the test with the program's port on a Scripted_Unit of these steps, then on the stand-in again.</summary>
    Public Sub On_Unit(steps As String(), test As Action)
        Using Unit As New Scripted_Unit(steps)
            Try
                Ui(Sub(f) Use_Port(Unit.Port))
                test()
            Finally
                Ui(Sub(f) Use_Port(Environment.GetEnvironmentVariable("FI6000_PORT")))
            End Try
        End Using
    End Sub

    ''' <summary>A step of a Scripted_Unit: it takes in the next count bytes that the program sends.</summary>
    Public Function Hear(count As Integer) As String
        Return "head -c " & count & " >/dev/null"
    End Function

    ''' <summary>A step of a Scripted_Unit: it sends these bytes in one write.</summary>
    Public Function Answer(ParamArray data As Byte()) As String
        Return "printf '" & String.Concat(data.Select(Function(b) "\" & Convert.ToString(b, 8).PadLeft(3, "0"c))) & "'"
    End Function

    ''' <summary>An Obtain_Settings reply: channels 1 to 24, address 1 and this firmware version.</summary>
    Public Function Settings_Reply(version As String) As Byte()
        Return New Byte() {&H24, 14, 18, &H26, 4, 1, 24, &H26, 2, 1, &H26, 10}.Concat(Text.Encoding.ASCII.GetBytes(version)).ToArray
    End Function

    Public Function TempFile(Optional content As Byte() = Nothing) As String
        Dim Name As String = Path.GetTempFileName
        If content IsNot Nothing Then File.WriteAllBytes(Name, content)
        Return Name
    End Function
End Module

''' <summary>
''' A unit that runs its steps (Hear, Answer, shell lines) in turn on one end of a pseudo-terminal pair,
''' then takes in all else and answers nothing; Port is the program's end.
''' </summary>
Public Class Scripted_Unit
    Implements IDisposable
    ReadOnly Folder As String = Path.Combine(Path.GetTempPath, Path.GetRandomFileName)
    ReadOnly Socat As Process
    Public ReadOnly Port As String = Path.Combine(Folder, "app")

    Public Sub New(ParamArray steps As String())
        Directory.CreateDirectory(Folder)
        File.WriteAllLines(Path.Combine(Folder, "unit.sh"), steps.Concat({"exec cat >/dev/null"}))
        Socat = Process.Start("socat", "pty,raw,echo=0,ignoreeof,link=" & Port & " ""EXEC:sh " & Path.Combine(Folder, "unit.sh") & """")
        WaitFor(Function() File.Exists(Port))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Socat.Kill()
        Socat.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class
