''' <summary>
''' Checks how task rows and channel editors turn their controls into bytes. A task row yields eight
''' bytes: its id, its type and six bytes that the type's editor fills. Choosing a type replaces the
''' editor and resets those bytes to that type's template. The delay editor writes a 16-bit value
''' high byte first into the array it was given. A channel packs ten fixed-size zone sets and lists
''' the zones that are on.
''' </summary>
Public Class TaskTests
    <Fact>
    Public Sub Add_New_Task_adds_a_row_whose_type_picks_its_editor()
        Ui(Sub(f)
               f.SuperTabControl2.SelectedTabIndex = 0
               Dim Id As Byte = f.TASK_COUNTS
               f.Add_Task_PANEL1.ButtonX1.PerformClick()
               Dim Row As task_row = f.TASK_PANEL.Controls(f.TASK_PANEL.Controls.Count - 1)
               ' A new row starts as type 0, with its id first and every other byte zero.
               Assert.Equal(New Byte() {Id, 0, 0, 0, 0, 0, 0, 0}, Row.Get_DATA)
               Row.ComboBoxEx1.SelectedIndex = 1
               Assert.Equal(New Byte() {Id, 1, 1, 1, 0, 0, 0, 0}, Row.Get_DATA)
               ' A repeat of -1 goes out as the byte 255.
               Row.TASK_PANEL.Controls.OfType(Of MR_CONTROL).Single(Function(c) Not c.IsDisposed).REPEAT_COUNT.Value = -1
               Assert.Equal(New Byte() {Id, 1, 1, 1, 255, 0, 0, 0}, Row.Get_DATA)
               Row.ComboBoxEx1.SelectedIndex = 2
               Assert.Equal(New Byte() {Id, 2, 1, 1, 1, 1, 0, 0}, Row.Get_DATA)
               Row.ComboBoxEx1.SelectedIndex = 3
               Assert.Equal(New Byte() {Id, 3, 255, 255, 0, 0, 0, 0}, Row.Get_DATA)
               Row.ComboBoxEx1.SelectedIndex = 4
               Assert.Equal(New Byte() {Id, 4, 0, 10, 0, 0, 0, 0}, Row.Get_DATA)
               ' Type 4 installs a DELAY_CONTROL. Replaced editors may still sit in the panel
               ' disposed, so only live controls are counted.
               Assert.IsType(Of DELAY_CONTROL)(Row.TASK_PANEL.Controls.Cast(Of Control).Single(Function(c) Not c.IsDisposed))
               Row.ComboBoxEx1.SelectedIndex = 0
               ' Going back to type 0 clears every byte that the earlier editors set.
               Assert.Equal(New Byte() {Id, 0, 0, 0, 0, 0, 0, 0}, Row.Get_DATA)
           End Sub)
    End Sub

    <Fact>
    Public Sub Reset_Tasks_clears_the_rows_so_a_saved_file_holds_only_the_new_task()
        Dim Name As String = TempFile()
        Ui(Sub(f)
               Clear_Screen(f)
               f.X_Add_New_TASK(_Task_type.MSG_TRIGGER)
               f.X_Add_New_TASK(_Task_type.RELAY)
               ' ButtonX11 removes every row, so only the task added next remains.
               f.ButtonX11.PerformClick()
               f.Add_Task_PANEL1.ButtonX1.PerformClick()
               Assert.Single(f.TASK_PANEL.Controls)
               f.Pack_Configuration(Name)
           End Sub)
        ' The file must start with the marker, a task count of 1, the marker byte and the one task
        ' with id 0 and all bytes zero, then the byte that opens the zone data. Id 0 shows that
        ' the reset also restarted numbering.
        Dim Header As Byte() = Text.Encoding.ASCII.GetBytes("FI6K_CFGT").Concat({1, AscW("#"), 0, 0, 0, 0, 0, 0, 0, 0, AscW("Z")}).ToArray
        Assert.Equal(Header, IO.File.ReadAllBytes(Name).Take(Header.Length))
    End Sub

    <Fact>
    Public Sub Each_task_type_starts_from_its_template()
        Ui(Sub(f)
               Clear_Screen(f)
               ' Adds one task per enum value in declaration order, so each id matches its
               ' position. The list below holds five templates, so a sixth member would fail this
               ' test.
               For Each Type As _Task_type In [Enum].GetValues(GetType(_Task_type))
                   f.X_Add_New_TASK(Type)
               Next
               Assert.Equal({New Byte() {0, 0, 0, 0, 0, 0, 0, 0}, New Byte() {1, 1, 1, 1, 0, 0, 0, 0}, New Byte() {2, 2, 1, 0, 1, 1, 0, 0}, New Byte() {3, 3, 255, 255, 0, 0, 0, 0}, New Byte() {4, 4, 0, 10, 0, 0, 0, 0}}, Tasks(f))
           End Sub)
    End Sub

    <Fact>
    Public Sub The_delay_editor_keeps_its_value_high_byte_first()
        ' Bytes 2 and 3 hold the delay high byte first: 1 × 256 + 44 = 300.
        Dim Data As Byte() = {7, 4, 1, 44, 0, 0, 0, 0}
        Dim Delay As New DELAY_CONTROL(Data)
        Assert.Equal(300, Delay.DELAY_TIME.Value)
        Delay.DELAY_TIME.Value = 1000
        Assert.Same(Data, Delay.C_DATA)
        ' 1000 is written as 3 and 232 (3 × 256 + 232) into the very array passed to the
        ' constructor, not a copy.
        Assert.Equal(New Byte() {7, 4, 3, 232, 0, 0, 0, 0}, Data)
    End Sub

    <Fact>
    Public Sub A_channel_packs_its_sets_and_shows_the_zones_that_are_on()
        ' The first constructor byte, 3, is what follows the Z in ZONE_DATA.
        Dim Channel As New CH_CONFIG({3, 0, 0, 0, 0, 0})
        ' A 33rd byte is passed so the test shows that only 32 bytes of a set are kept.
        Channel.Update_Set(2, Zones(0, 9, 255).Concat({99}).ToArray)
        Dim Expected As New List(Of Byte) From {AscW("Z"), 3}
        ' Ten sets, each made of S, its number and 32 bytes: 2 + 10 × 34 = 342 bytes.
        For SetId = 0 To 9
            Expected.AddRange({AscW("S"), SetId})
            Expected.AddRange(If(SetId = 2, Zones(0, 9, 255), New Byte(31) {}))
        Next
        Assert.Equal(Expected, Channel.ZONE_DATA)
        ' SET_NO counts from 1, so the value 3 shows set index 2. Zones are listed one-based, so
        ' 0, 9 and 255 appear as 1, 10 and 256.
        Channel.SET_NO.Value = 3
        Assert.Equal({"1", "10", "256"}, Channel.ZONE_LIST.Controls.Cast(Of ZV_ROW).Select(Function(r) r.ZR_ZONE.Text))
        Channel.Clear_AllSets()
        Assert.Empty(Channel.ZONE_LIST.Controls)
        ' Clearing empties the list but keeps the full 342-byte layout with zeroed sets.
        Assert.Equal(342, Channel.ZONE_DATA.Length)
    End Sub
End Class
