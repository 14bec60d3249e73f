Imports System.IO
Imports System.Reflection

''' <summary>The jobs that talk to the unit; the README's test command attaches the FI6000 stand-in.</summary>
Public Class DeviceTests
    ''' <summary>
    ''' Runs the application's entry point itself before looking at the window, so every assertion
    ''' here depends on startup having found a unit on the port named by the FI6000_PORT environment
    ''' variable and having closed the splash.
    ''' </summary>
    <Fact>
    Public Sub The_start_finds_the_unit_and_fills_the_main_window()
        Main()
        Ui(Sub(f)
               Assert.True(DFCU.SpalshScrn.IsDisposed)
               Assert.Equal(Environment.GetEnvironmentVariable("FI6000_PORT"), f.DFCU_PNAME.Text)
               ' The version must start with V, and the firmware tab's current-version label must
               ' hold exactly the same text as the header.
               Assert.StartsWith("V", f.INFO_VERSION.Text)
               Assert.Equal(f.INFO_VERSION.Text, f.FUW_CVERSION.Text)
               Assert.Equal(3, f.SuperTabControl2.Tabs.Count)
               ' The configuration panel must hold 24 channel editors. The task panel must hold as
               ' many rows as TASK_COUNTS records, so adding or removing rows without updating
               ' that counter fails here.
               Assert.Equal(24, f.CH_CONFIG_PANEL.Controls.Count)
               Assert.Equal(f.TASK_COUNTS, f.TASK_PANEL.Controls.Count)
           End Sub)
    End Sub

    ''' <summary>
    ''' Builds the splash by hand and then creates the detector against a port path that does not
    ''' exist. The search therefore finds nothing, and the splash must offer Continue but not Retry.
    ''' </summary>
    <Fact>
    Public Sub With_no_unit_the_splash_says_so_and_offers_Continue()
        ' Kept so the Finally block can put the real port back; the other tests in this class need
        ' it.
        Dim Port As String = Environment.GetEnvironmentVariable("FI6000_PORT")
        Ui(Sub(f)
               ' As MainF_Load starts the search.
               DFCU.SpalshScrn = New SplashSCR
               ' Continue is wired to the main form's own handler, so clicking it later runs the
               ' same path the application uses.
               AddHandler DFCU.SpalshScrn.BTN_CONT.Click, AddressOf f.Continue_FIAPP
               DFCU.SpalshScrn.Show()
               ' The global progress controls are pointed at the splash, which is where the
               ' detector's outcome text is read back.
               DFCU.GL_PROGRESSBAR = DFCU.SpalshScrn.FI_PROGGRESS
               DFCU.GL_PROGRESSTEXT = DFCU.SpalshScrn.FI_INFO
               ' Changed before FIAutoDetect is constructed, so the search is aimed at a path in
               ' the temp folder.
               Environment.SetEnvironmentVariable("FI6000_PORT", Path.Combine(Path.GetTempPath, "no-such-port"))
               ' The detector is not kept. The test learns that the search has ended only when the
               ' Continue button becomes visible.
               Dim Detector As New FIAutoDetect(AddressOf f.WriteLog, AddressOf f.DeviceFound)
           End Sub)
        Try
            WaitFor(Function(f) DFCU.SpalshScrn.BTN_CONT.Visible)
            Ui(Sub(f)
                   Assert.Equal("No FI6000 Found", DFCU.GL_PROGRESSTEXT.Text)
                   Assert.False(DFCU.SpalshScrn.BTN_RETRY.Visible)
                   ' The main form is hidden first, so the Visible check afterwards proves that
                   ' Continue brought it back.
                   f.Hide()
                   DFCU.SpalshScrn.BTN_CONT.PerformClick()
                   Assert.True(DFCU.SpalshScrn.IsDisposed)
                   Assert.True(f.Visible)
                   f.SuperTabControl2.SelectedTabIndex = 2
                   ' With no unit found, the third tab must offer the connect button.
                   Assert.True(f.AE_CONNECT.Visible)
               End Sub)
        Finally
            ' Restored even when an assertion fails, so later tests still reach the unit.
            Environment.SetEnvironmentVariable("FI6000_PORT", Port)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the settings twice through a separate F_DFCU, first from a scripted unit and then from
    ''' the application's real port. It then checks that Refresh shows the same header as the second
    ''' read.
    ''' </summary>
    <Fact>
    Public Sub The_second_serial_path_brings_the_settings_into_the_main_window()
        ' A snapshot of the three header labels, used to compare what one read delivered with what
        ' Refresh later shows.
        Dim Header As Func(Of MainF, String()) = Function(f) {f.INFO_NAME.Text, f.INFO_ADDRESS.Text, f.INFO_VERSION.Text}
        Dim Clear As Action(Of MainF) = Sub(f)
                                            f.INFO_NAME.Text = ""
                                            f.INFO_ADDRESS.Text = ""
                                            f.INFO_VERSION.Text = ""
                                        End Sub
        ' Clears the header and builds an F_DFCU for the given port on the UI thread. It requests
        ' the settings and waits until the version label is non-empty and starts with the given
        ' prefix; an empty prefix accepts any version.
        Dim Read_Settings As Action(Of String, String) = Sub(port, version)
                                                             Ui(Clear)
                                                             Dim Reader As F_DFCU = Ui(Function(f) New F_DFCU(port))
                                                             Try
                                                                 Reader.GetDeviceSettings()
                                                                 WaitFor(Function(f) f.INFO_VERSION.Text <> "" AndAlso f.INFO_VERSION.Text.StartsWith(version))
                                                             Finally
                                                                 ' The reader's private serial port is fetched by
                                                                 ' reflection and disposed so the port is free for
                                                                 ' the next reader. If the field were renamed,
                                                                 ' GetField would return Nothing and this line would
                                                                 ' throw.
                                                                 CType(GetType(F_DFCU).GetField("STE_SERIALPORT", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Reader), IDisposable).Dispose()
                                                             End Try
                                                         End Sub
        ' A channel position out of range, which the parser refuses, then the settings.
        Using Unit As New Scripted_Unit(Hear(2), Answer(&H24, 15, 3, 0, 30), Answer(Settings_Reply("_V6.5.4_")))
            Read_Settings(Unit.Port, "V6.5.4")
        End Using
        ' This read uses the application's own port, so Brought holds the real unit's header
        ' rather than the scripted one.
        Read_Settings(DFCU.DFCU_SERIAL_PORT, "")
        Dim Brought As String() = Ui(Header)
        Ui(Sub(f)
               Clear(f)
               f.SuperTabControl2.SelectedTabIndex = 2
               ' ButtonX8 on the third tab must refill the header with the same three strings,
               ' none of them empty.
               f.ButtonX8.PerformClick()
               Assert.Equal(Header(f), Brought)
               Assert.All(Brought, Sub(s) Assert.NotEqual("", s))
           End Sub)
    End Sub

    ''' <summary>
    ''' In the first script the unit answers too little, so Connect_FI must fail, leave the program
    ''' port closed and say so. In the second script, settings arrive on a later attempt and the
    ''' connect succeeds.
    ''' </summary>
    <Fact>
    Public Sub Connect_asks_four_times_for_the_settings_and_else_closes_the_port()
        On_Unit({Hear(9), Answer(&H24, 4)}, Sub() Ui(Sub(f)
                                                          ' Fresh progress controls give Connect_FI somewhere
                                                          ' live to write its outcome, independent of any
                                                          ' splash.
                                                          DFCU.GL_PROGRESSBAR = New DevComponents.DotNetBar.Controls.ProgressBarX
                                                          DFCU.GL_PROGRESSTEXT = New DevComponents.DotNetBar.LabelX
                                                          Assert.False(DFCU.Connect_FI())
                                                          Assert.False(Program_Port.IsOpen)
                                                          Assert.Equal("Unable To Establish Connection To FI6000", DFCU.GL_PROGRESSTEXT.Text)
                                                      End Sub))
        ' Settings only for the third retry.
        On_Unit({Hear(9), Answer(&H24, 4), Hear(8), Answer(Settings_Reply("_V7.7.7_"))}, Sub() Ui(Sub(f)
                                                                                                      Assert.True(DFCU.Connect_FI())
                                                                                                      ' A successful connect also fills the header version
                                                                                                      ' from the settings reply.
                                                                                                      Assert.Equal("V7.7.7", f.INFO_VERSION.Text)
                                                                                                  End Sub))
    End Sub

    ''' <summary>
    ''' Saves with ButtonX7, overwrites the fields, then refreshes with ButtonX8. The asserted
    ''' values can therefore only come from what the unit sent back.
    ''' </summary>
    <Fact>
    Public Sub Save_sends_the_settings_and_Refresh_reads_them_back()
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 2
               f.DINFO_NAME.Text = "Hall A"
               f.DINFO_ADDRESS.Value = 7
               f.DINFO_CHSTART.Value = 2
               f.DINFO_CHEND.Value = 20
               f.DINFO_CHOVERIDE.Checked = True
               f.DINFO_SNOOZE.Value = 9
               f.DINFO_PMR.Value = 600
               f.DINFO_SCANINTRAVEL.Value = 300
               f.DINFO_DEBOUNCE.Value = 4000
               f.ButtonX7.PerformClick()
               ' These overwrites are what make the read-back observable; without them the
               ' assertions would pass even if Refresh did nothing.
               f.DINFO_NAME.Text = ""
               f.DINFO_ADDRESS.Value = 1
               f.DINFO_CHSTART.Value = 1
               f.DINFO_CHOVERIDE.Checked = False
               f.DINFO_DEBOUNCE.Value = 50
               f.ButtonX8.PerformClick()
               ' The name may come back padded with NUL characters, so they are trimmed before
               ' comparing.
               Assert.Equal("Hall A", f.DINFO_NAME.Text.TrimEnd(ChrW(0)))
               Assert.Equal("7", f.INFO_ADDRESS.Text)
               ' Compared in field order: address, first channel, last channel, snooze, PMR, scan
               ' interval, debounce.
               Assert.Equal({7, 2, 20, 9, 600, 300, 4000}, {f.DINFO_ADDRESS.Value, f.DINFO_CHSTART.Value, f.DINFO_CHEND.Value, f.DINFO_SNOOZE.Value, f.DINFO_PMR.Value, f.DINFO_SCANINTRAVEL.Value, f.DINFO_DEBOUNCE.Value})
               Assert.True(f.DINFO_CHOVERIDE.Checked)
           End Sub)
    End Sub

    ''' <summary>
    ''' Saves non-default values first, so the factory values cannot already be on the unit by
    ''' chance.
    ''' </summary>
    <Fact>
    Public Sub Default_brings_back_the_factory_settings()
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 2
               f.DINFO_ADDRESS.Value = 9
               f.DINFO_DEBOUNCE.Value = 1234
               f.ButtonX7.PerformClick()
           End Sub)
        ' ButtonX9 asks for confirmation, and the helper answers Yes.
        Answer_MessageBox(Sub(f) f.ButtonX9.PerformClick(), "Yes")
        ' The defaults land only after the box is closed, so the test waits for the address to
        ' return to 1.
        WaitFor(Function(f) f.DINFO_ADDRESS.Value = 1)
        Ui(Sub(f)
               ' Trimmed so padding around the factory name is ignored.
               Assert.Equal("FI6000", f.DINFO_NAME.Text.Trim)
               Assert.Equal(200, f.DINFO_DEBOUNCE.Value)
           End Sub)
    End Sub

    <Fact>
    Public Sub Upload_then_Download_brings_back_the_tasks_and_zone_sets()
        ' Declared outside the lambdas, so the values captured on the UI thread are still
        ' available for the comparison after the round trip.
        Dim Expected As List(Of Byte()) = Nothing, ExpectedZones As List(Of Byte()) = Nothing
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 0
               Make_Configuration(f)
               Expected = Tasks(f)
               ExpectedZones = Zone_Data(f)
           End Sub)
        ' ButtonX3 opens the save dialog, and the helper answers it with Upload.
        Answer_Dialog(Sub(f) f.ButtonX3.PerformClick(), Function(d) TypeOf d Is save, "Upload")
        Ui(Sub(f)
               Dim Dialog As save = Application.OpenForms.OfType(Of save).Single
               ' A full progress bar and a button reading OK mark a finished upload; clicking OK
               ' closes the dialog.
               Assert.Equal(Dialog.ProgressBarX1.Maximum, Dialog.ProgressBarX1.Value)
               Assert.Equal("OK", Dialog.ButtonX1.Text)
               Dialog.ButtonX1.PerformClick()
           End Sub)
        ' Waits until no save dialog remains and the main form can take focus again before
        ' touching the form.
        WaitFor(Function(f) Not Application.OpenForms.OfType(Of save).Any AndAlso f.CanFocus)
        Ui(Sub(f)
               ' Clearing first means the tasks and zone sets compared after ButtonX4 can only
               ' have come from the unit.
               Clear_Screen(f)
               f.ButtonX4.PerformClick()
               Assert.Equal(Expected, Tasks(f))
               Assert.Equal(ExpectedZones, Zone_Data(f))
               Assert.True(f.Enabled)
           End Sub)
        ' The zone bytes from Zones(3, 200) are placed between the fixed leading bytes and a
        ' single trailing byte.
        Dim Zone_Reply As Byte() = New Byte() {&H24, 15, &H23, 10, 1, &H53, 0, &H7B}.Concat(Zones(3, 200)).Concat({&H7D}).ToArray
        ' A task whose last bytes come late, then a channel of one set only.
        On_Unit({Hear(3), Answer(&H24, 15, &H23, 1, 0, &H54, 0, 4, 1, 44, 5), "sleep 0.3", Answer(6, 7, 8, 0), Hear(3), Answer(Zone_Reply)},
                Sub() Ui(Sub(f)
                             f.ButtonX4.PerformClick()
                             ' The row is the five task bytes from the first answer followed by
                             ' the first three bytes of the delayed answer. The read must join the
                             ' split reply, and the final 0 is not part of the task.
                             Assert.Equal({New Byte() {0, 4, 1, 44, 5, 6, 7, 8}}, Tasks(f))
                             Assert.True(f.Enabled)
                         End Sub))
    End Sub

    <Fact>
    Public Sub Upload_ends_when_there_is_no_unit_or_it_stops_answering_and_the_dialog_stays_usable()
        ' Taken before the first Ui call, so Finally can reopen the port even if an assertion
        ' fails.
        Dim Port As IO.Ports.SerialPort = Program_Port()
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 0
               Port.Close()
           End Sub)
        Try
            Dim Dialog As save = Open_Dialog(Sub(f) f.ButtonX3.PerformClick(), Function(d) TypeOf d Is save)
            ' With the port closed, clicking Upload raises a message box, which is answered with
            ' OK.
            Answer_MessageBox(Sub(f) Dialog.ButtonX1.PerformClick(), "OK", Dialog)
            ' The button becoming enabled again is the signal that the attempt has ended.
            WaitFor(Function(f) Dialog.ButtonX1.Enabled)
            Ui(Sub(f)
                   Assert.Equal("FI6000 Is Not Responding", Dialog.status.Text)
                   Assert.True(Dialog.ButtonX1.Enabled)
                   Assert.Equal("Upload", Dialog.ButtonX1.Text)
                   Dialog.Close()
               End Sub)
        Finally
            Ui(Sub(f) Port.Open())
        End Try
        ' A unit that acknowledges Init_CFG_UD and then nothing.
        On_Unit({Hear(2), Answer(&H24, 4)}, Sub()
                                                Dim Dialog As save = Open_Dialog(Sub(f) f.ButtonX3.PerformClick(), Function(d) TypeOf d Is save)
                                                ' The click is queued with BeginInvoke, so this Ui
                                                ' call returns at once and this thread is free to
                                                ' wait for the button.
                                                Ui(Sub(f) f.BeginInvoke(New Action(Sub() Dialog.ButtonX1.PerformClick())))
                                                WaitFor(Function(f) Dialog.ButtonX1.Enabled)
                                                Ui(Sub(f)
                                                       ' Both the no-port case and the silent-unit case
                                                       ' must end with the same status and restore the
                                                       ' Upload caption.
                                                       Assert.Equal("FI6000 Is Not Responding", Dialog.status.Text)
                                                       Assert.Equal("Upload", Dialog.ButtonX1.Text)
                                                       Dialog.Close()
                                                   End Sub)
                                            End Sub)
    End Sub

    <Fact>
    Public Sub Selecting_a_firmware_image_reads_its_version_or_refuses_it()
        ' Good carries a version between underscores; Bad has no such marker.
        Dim Good As String = TempFile(Text.Encoding.ASCII.GetBytes("header_V3.4.5_body"))
        Dim Bad As String = TempFile(Text.Encoding.ASCII.GetBytes("no marker here"))
        Ui(Sub(f)
               f.Select_Firmware(Good)
               ' The version read from the image can carry trailing NULs.
               Assert.Equal("V3.4.5", f.FUW_UPDATEVER.Text.TrimEnd(ChrW(0)))
               Assert.True(f.BTN_UPDATE.Visible)
           End Sub)
        ' Refusing an image shows a box, which is answered with OK, and the update button must
        ' then be hidden.
        Answer_MessageBox(Sub(f) f.Select_Firmware(Bad), "OK")
        WaitFor(Function(f) Not f.BTN_UPDATE.Visible)
    End Sub

    <Fact>
    Public Sub Update_uploads_the_image_and_the_unit_then_runs_its_version()
        ' 1500 bytes cycling through 0 to 250, with the version marker written at offset 700, so
        ' the marker is found inside the data rather than at the start.
        Dim Image As Byte() = Enumerable.Range(0, 1500).Select(Function(i) CByte(i Mod 251)).ToArray
        Text.Encoding.ASCII.GetBytes("_V2.0.1_").CopyTo(Image, 700)
        Dim Firmware As String = TempFile(Image)
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 2
               f.Select_Firmware(Firmware)
               f.BTN_UPDATE.PerformClick()
               ' The whole update finishes inside the click: when PerformClick returns, the status
               ' form already shows its prompt and the header shows the image's version.
               Dim Status As Download_Status = Application.OpenForms.OfType(Of Download_Status).Single
               Assert.Equal("Firmware Updater", Status.Text)
               Assert.Equal("Click OK to Continue..", Status.FI_INFO.Text)
               Assert.Equal("V2.0.1", f.INFO_VERSION.Text)
               ' OK must hand control back to an enabled main form with the first tab selected.
               Status.ButtonX1.PerformClick()
               Assert.True(f.Enabled)
               Assert.Equal(0, f.SuperTabControl2.SelectedTabIndex)
           End Sub)
        ' Bootloader, one page, restart, then a unit that connects but sends no configuration.
        Dim Small As String = TempFile(Text.Encoding.ASCII.GetBytes("_V3.0.0_"))
        ' The eight-byte image needs one page. After the reconnect's settings the unit stays
        ' silent, so the status form must report that it is not responding, and OK must still
        ' dismiss it.
        On_Unit({Hear(2), Answer(&H24, 4, &H24, 8), Hear(13), Answer(&H24, 4), Hear(2), Answer(&H24, 4), Hear(9), Answer(&H24, 4), Hear(2), Answer(Settings_Reply("_V3.0.0_"))},
                Sub() Ui(Sub(f)
                             f.SuperTabControl2.SelectedTabIndex = 2
                             f.Select_Firmware(Small)
                             f.BTN_UPDATE.PerformClick()
                             Dim Status As Download_Status = Application.OpenForms.OfType(Of Download_Status).Single
                             Assert.Equal("FI6000 Is Not Responding", Status.FI_INFO.Text)
                             Status.ButtonX1.PerformClick()
                         End Sub))
    End Sub
End Class
