Imports BriviNo
Imports System.Threading

''' <summary>
''' Settings (B13-B19), backup (B20), year calendar (B21), time sync (B22), USB microphone (B23),
''' custom sounds (B24) and the main window's info, tray and close (B25), through the real forms.
''' </summary>
Public Class SettingsTests
    Private Shared ReadOnly Click As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

    ''' <summary>The server's CLientsActive: this client's LED (flags 1-4) and interface 1 (flag 5) on.</summary>
    Private Shared Sub ServerSaysActive()
        Dim main = Client.Main()
        Dim active = Function() Variables.Int1Active And Not Variables.DemoMode And main.CLLedOn1.Visible
        If OnUi(active) Then Return
        DemoModeFromServer("False")
        Client.FromServer("CLientsActive", "100010", "N/A", "", "N/A", "", "", "True", "NETWERK", "1.0", "No sound Cards" & ChrW(254), "False")
        Assert.True(WaitFor(active))
    End Sub

    ''' <summary>The server's DemoMode message (it carries no address fields).</summary>
    Private Shared Sub DemoModeFromServer(value As String)
        Peer.Send(Client.Config().MyIPCombo.Text, Client.ClientPort, Peer.Message("DemoMode", value))
    End Sub

    ''' <summary>What the last action run by Later threw.</summary>
    Private Shared LaterFault As Exception

    ''' <summary>Runs a UI action that shows a modal dialog, without waiting for it.</summary>
    Private Shared Sub Later(action As Action)
        LaterFault = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    OnUi(action)
                                Catch ex As Exception
                                    LaterFault = ex
                                End Try
                            End Sub) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Shared Function Showing(Of T As Form)() As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                    Return found IsNot Nothing
                End Function)
        Return found
    End Function

    ''' <summary>The first message with that command sent after the first n of them.</summary>
    Private Shared Function SentAfter(command As String, n As Integer, Optional ms As Integer = 20000) As String
        Dim stopAt = Date.Now.AddMilliseconds(ms)
        Do While Client.Server.Received(command).Count <= n AndAlso Date.Now < stopAt
            Thread.Sleep(50)
        Loop
        Dim all = Client.Server.Received(command)
        Return If(all.Count > n, all(n), Nothing)
    End Function

    Private Shared Function Count(command As String) As Integer
        Client.Main()
        Return Client.Server.Received(command).Count
    End Function

    Private Shared Sub SetUser(row As Integer, active As Boolean, name As String, pin As String)
        Dim grid = Client.Config().UserGrid
        OnUi(Sub()
                 grid.Item("UserActive", row).Value = active
                 grid.Item("FullName", row).Value = name
                 grid.Item("Password", row).Value = pin
             End Sub)
    End Sub

    Private Shared Sub TypePin(pwd As Password, pin As String, Optional enter As Boolean = True)
        For Each c In pin
            Raise(pwd.Controls("Knop" & c), "OnMouseUp", Click)
        Next
        If enter Then Raise(pwd.Controls("KnopEnter"), "OnMouseUp", Click)
    End Sub

    ''' <summary>Settings button on the main window; no active user with a PIN, so no PIN asked.</summary>
    Private Shared Function OpenSettings() As Config
        ServerSaysActive()
        Dim main = Client.Main(), cfg = Client.Config()
        ' Hidden by their closing, the settings' dialog loop of the last opening may not have ended
        ' yet; a click before then finds them still shown modally and opens nothing.
        Assert.True(WaitFor(Function() Not cfg.Modal))
        Later(Sub() Raise(main.ConfigButton, "OnClick"))
        Assert.True(WaitFor(Function() cfg.Visible))
        Return cfg
    End Function

    Private Shared Sub CloseSettings(cfg As Config)
        OnUi(Sub() cfg.Close())
        Assert.True(WaitFor(Function() Not cfg.Visible, 30000))
    End Sub

    ''' <summary>Brings the settings tab holding a control to the front, as the user does.</summary>
    Private Shared Sub ShowPage(c As Control)
        Do Until TypeOf c Is TabPage
            c = c.Parent
        Loop
        CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
    End Sub

    Private Shared Function DataFile(name As String) As String
        Return IO.Path.Combine(Client.DataFolder, name)
    End Function

    ' ---- job tests ----

    <Fact>
    Public Sub B13_PinOpensSettingsAndTellsServer()
        ServerSaysActive()
        Dim n = Count("ConfigAcces"), main = Client.Main(), cfg = Client.Config()
        SetUser(0, True, "Jan", "4321")
        Try
            Later(Sub() Raise(main.ConfigButton, "OnClick"))
            Dim pwd = Showing(Of Password)()
            Assert.NotNull(pwd)
            OnUi(Sub() TypePin(pwd, "4321"))
            Assert.True(WaitFor(Function() cfg.Visible))
            Dim acces = SentAfter("ConfigAcces", n).Split(ChrW(255))
            Assert.Equal({"ConfigAcces", "True", "Jan"}, {acces(0), acces(3), acces(4)})
            CloseSettings(cfg)
        Finally
            SetUser(0, False, "", "")
        End Try
    End Sub

    <Fact>
    Public Sub PinPadHandledInsideTheSecondsTickOpensSettingsOnce()
        ServerSaysActive()
        Dim main = Client.Main(), cfg = Client.Config()
        SetUser(0, True, "Jan", "9999")
        Try
            ' Configuratie clicked twice inside one tick (a busy seconds tick hands both on).
            InsideTick(main.SecondsTimer, Sub()
                                              Raise(main.ConfigButton, "OnClick")
                                              Raise(main.ConfigButton, "OnClick")
                                          End Sub)
            Dim pwd = Showing(Of Password)()
            OnUi(Sub() TypePin(pwd, "9999", False))
            ' Enter, handled by the tick's send loop, which goes on pumping messages: the pad's loop
            ' ends all the same and the settings open.
            InsideTick(main.SecondsTimer, Sub()
                                              Raise(pwd.Controls("KnopEnter"), "OnMouseUp", Click)
                                              cfg.SendClientActive(cfg.MainServerIP.Text, cfg.MainServerPort.Text, True, False)
                                          End Sub)
            Assert.True(WaitFor(Function() cfg.Visible))
            CloseSettings(cfg)
            Pause(1000)
            ' No second pad, and no dialog's loop left running under the main window's.
            Assert.False(OnUi(Function() Application.OpenForms.OfType(Of Password)().Any(Function(f) f.Visible)))
            Assert.DoesNotContain("ShowDialog", OnUi(Function() New StackTrace().ToString()))
        Finally
            SetUser(0, False, "", "")
        End Try
    End Sub

    <Fact>
    Public Sub B14_RoomNameEditedIsSavedAndPushed()
        Dim n = Count("ABData2.Dat")
        Dim cfg = OpenSettings()
        OnUi(Sub() cfg.LokalenGrid.Item("DescriptionCol", 0).Value = "Aula B14")
        CloseSettings(cfg)
        Assert.Contains("Aula B14", SentAfter("ABData2.Dat", n))
        Assert.Contains("Aula B14", IO.File.ReadAllText(DataFile("CL_ABData2.Dat"), Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub B14_RoomsCheckBoxesLoadedAsTicks()
        Dim main = Client.Main(), grid = Client.Config().LokalenGrid
        OnUi(Sub()
                 grid.Item("LokActive", 0).Value = True
                 main.SaveABGrid(True)
                 main.LoadABGrid()
             End Sub)
        ' Mono draws a check box ticked only for a Boolean.
        Assert.Equal({CObj(True), False}, OnUi(Function() {grid.Item("LokActive", 0).Value, grid.Item("BlockCol", 0).Value}))
    End Sub

    <Fact>
    Public Sub B14_RoomLimitRebuildsRows()
        Dim cfg = OpenSettings()
        Dim names = OnUi(Function() Enumerable.Range(0, cfg.LokalenGrid.RowCount).Select(Function(r) cfg.LokalenGrid.Item("DescriptionCol", r).Value).ToList())
        Dim rows = Function() OnUi(Function() Enumerable.Range(0, cfg.LokalenGrid.RowCount).Select(Function(r) CStr(cfg.LokalenGrid.Item("NrCol", r).Value)).ToList())
        Try
            OnUi(Sub() cfg.MaxAB.SelectedItem = "16")
            ' 16 rooms and the VTR row 1_00_9.
            Assert.Equal({"1_00_1", "1_00_8", "1_00_9", "1_01_1", "1_01_8"}, rows().Where(Function(r, i) {0, 7, 8, 9, 16}.Contains(i)).ToArray())
            Assert.Equal(17, rows().Count)
            OnUi(Sub() cfg.MaxAB.SelectedItem = "240")
            Assert.Equal({242, "2_14_8"}, {CObj(rows().Count), rows().Last()})
        Finally
            OnUi(Sub()
                     For r = 0 To names.Count - 1
                         cfg.LokalenGrid.Item("DescriptionCol", r).Value = names(r)
                     Next
                 End Sub)
            CloseSettings(cfg)
        End Try
    End Sub

    <Fact>
    Public Sub B15_TimesEnteredCutPastedAndDayCopiedAreSaved()
        Dim n = Count("Lestijden.Dat")
        Dim cfg = OpenSettings()
        Dim grid = cfg.LestijdGrid, picker = Field(Of DateTimePicker)(cfg, "Tijdpakker")
        Dim cell = Function(col As Integer, row As Integer) OnUi(Function() CStr(grid.Item(col, row).Value))
        OnUi(Sub()
                 ShowPage(grid)
                 ' Group 8, emptied: Monday 08:30 entered with Return, 09:20 (the interval) with a click.
                 Raise(cfg.LRGrp8, "OnMouseDown", Click)
                 For d = 0 To 6
                     Variables.LTGrp(8, d, 0) = ""
                 Next
                 Variables.LTGrp(8, 0, 101) = "1"
                 cfg.LoadArrayToLTGrid()
                 cfg.LTIntervalCombo.Text = "50"
                 grid.Focus()
                 grid.CurrentCell = grid.Item(0, 0)
                 Raise(grid, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 picker.Value = Today.AddHours(8.5)
                 Raise(picker, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
             End Sub)
        Assert.Equal("08:30", cell(0, 0))
        OnUi(Sub()
                 grid.CurrentCell = grid.Item(0, 1)
                 Raise(grid, "OnCellMouseDoubleClick", New DataGridViewCellMouseEventArgs(0, 1, 1, 1, Click))
             End Sub)
        Assert.Equal("09:20", OnUi(Function() picker.Text))
        OnUi(Sub() grid.Focus())
        Assert.Equal({"08:30", "09:20"}, {cell(0, 0), cell(0, 1)})
        ' 08:30 cut from Monday and pasted on Tuesday; Tuesday copied to Wednesday.
        OnUi(Sub()
                 grid.CurrentCell = grid.Item(0, 0)
                 Raise(cfg.LTKnippen, "OnClick")
                 grid.CurrentCell = grid.Item(1, 0)
                 Raise(cfg.LTPlakken, "OnClick")
                 Raise(cfg.DagKopieren, "OnClick")
                 grid.CurrentCell = grid.Item(2, 0)
                 Raise(cfg.DagPlakken, "OnClick")
             End Sub)
        Assert.Equal({"09:20", "08:30", "08:30"}, {cell(0, 0), cell(1, 0), cell(2, 0)})
        CloseSettings(cfg)
        Dim pushed = SentAfter("Lestijden.Dat", n)
        Assert.NotNull(pushed)
        Assert.True(pushed.Split({"08:30"}, StringSplitOptions.None).Length > 2)
        Assert.Contains("09:20", IO.File.ReadAllText(DataFile("CL_Lestijden.Dat")))
    End Sub

    <Fact>
    Public Sub B16_VolumeBarSetsPercentageFromClick()
        Dim cfg = Client.Config()
        Dim value = OnUi(Function()
                             Dim col = cfg.SoundsGrid.Columns("RS232Volume")
                             Raise(cfg.SoundsGrid, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(col.Index, 0, col.Width * 3 \ 4, 5, Click))
                             Return CDbl(cfg.SoundsGrid.Item(col.Index, 0).Value)
                         End Function)
        Assert.InRange(value, 0.74, 0.76)
    End Sub

    <Fact>
    Public Sub B17_UserPinSavedEncryptedAndPushed()
        Dim n = Count("Users.Dat")
        Dim cfg = OpenSettings()
        OnUi(Sub()
                 cfg.UserGrid.Item("FullName", 4).Value = "Piet B17"
                 cfg.UserGrid.Item("Password", 4).Value = "97531"
             End Sub)
        CloseSettings(cfg)
        Assert.NotNull(SentAfter("Users.Dat", n))
        Assert.DoesNotContain("97531", IO.File.ReadAllText(DataFile("CL_Users.Dat"), Text.Encoding.Default))
        ' A click on the PIN cell with nothing typed, then on another cell, leaves the PIN as it was.
        cfg = OpenSettings()
        OnUi(Sub()
                 ShowPage(cfg.UserGrid)
                 cfg.UserGrid.CurrentCell = cfg.UserGrid.Item("Password", 4)
                 Raise(cfg.UserGrid, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(2, 4, 0, 0, Click))
                 cfg.UserGrid.CurrentCell = cfg.UserGrid.Item("FullName", 4)
             End Sub)
        CloseSettings(cfg)
        Assert.Equal("97531", OnUi(Function() cfg.UserGrid.Item("Password", 4).Value))
        SetUser(4, False, "", "")
    End Sub

    <Fact>
    Public Sub B18_DataServerStopStartAndLog()
        Dim cfg = Client.Config()
        OnUi(Sub() Raise(cfg.DataServerAbort, "OnClick"))
        Assert.True(OnUi(Function() cfg.Server1.Socket Is Nothing))
        OnUi(Sub() Raise(cfg.DataServerStart, "OnClick"))
        Assert.True(OnUi(Function() cfg.Server1.Socket IsNot Nothing))
        DemoModeFromServer("False")
        Assert.True(WaitFor(Function() cfg.DataRecieveTxt.Text.Contains("DemoMode = False")))
    End Sub

    <Fact>
    Public Sub B19_CloseSavesAndPushesDataFiles()
        Dim before = {"Config.Dat", "Clients.Dat", "AudioStreaming.Dat", "Inputs.Dat", "ConfigAcces"}.Select(Function(c) Count(c)).ToArray()
        ' This client's own row and the first user are active (check boxes in column 0 of their
        ' grids) and stay so: opening and closing the settings leaves them as they were.
        Dim cfg = Client.Config()
        OnUi(Sub()
                 cfg.ClientGrid.Item("CLActive", 0).Value = True
                 cfg.ClientGrid.Item("CLIPAdres", 0).Value = cfg.MyIPCombo.Text
                 cfg.ClientGrid.Item("CLDataPort", 0).Value = cfg.DataServerPort.Text
             End Sub)
        SetUser(0, True, "Jan B19", "")
        Try
            CloseSettings(OpenSettings())
            Assert.Equal({True, True}, OnUi(Function() {CBool(cfg.ClientGrid.Item("CLActive", 0).Value), CBool(cfg.UserGrid.Item("UserActive", 0).Value)}))
            Assert.StartsWith("4,#TRUE#", IO.File.ReadAllText(DataFile("CL_Clients.Dat")))
            ' The main window shows the lesson-time groups' names again.
            Assert.True(WaitFor(Function() Client.Main().LTGroupButton1.Text = CStr(cfg.LTTableGrid.Item("LTTableDiscryption", 0).Value)))
        Finally
            SetUser(0, False, "", "")
            OnUi(Sub() cfg.ClientGrid.Item("CLIPAdres", 0).Value = "")
        End Try
        Assert.NotNull(SentAfter("Config.Dat", before(0)))
        Assert.NotNull(SentAfter("Clients.Dat", before(1)))
        Assert.NotNull(SentAfter("AudioStreaming.Dat", before(2)))
        Assert.NotNull(SentAfter("Inputs.Dat", before(3)))
        Assert.Equal("False", SentAfter("ConfigAcces", before(4) + 1).Split(ChrW(255))(3))
        Assert.True(IO.File.Exists(DataFile("CL_Lokaal.Dat")))
    End Sub

    <Fact>
    Public Sub SettingsClickedInsideTheSecondsTickOpenOnceItReturns()
        ServerSaysActive()
        Dim main = Client.Main(), cfg = Client.Config()
        ClickInsideTick(main.SecondsTimer, main.ConfigButton)
        Assert.True(WaitFor(Function() cfg.Visible))
        ' The seconds tick goes on while they are open: the clock and the keep-alive with it.
        Dim shown = OnUi(Function() main.Tijd.Text)
        Assert.True(WaitFor(Function() main.Tijd.Text <> shown, 5000))
        CloseSettings(cfg)
    End Sub

    <Fact>
    Public Sub CalendarClickedInsideTheSecondsTickOpensOnceItReturns()
        Dim main = Client.Main(), cfg = OpenSettings()
        ClickInsideTick(main.SecondsTimer, cfg.YearcalenderButton)
        Dim cal = Showing(Of YearCalender)()
        Assert.NotNull(cal)
        ' The seconds tick goes on while it is open: the clock and the keep-alive with it.
        Dim clock = OnUi(Function() main.Tijd.Text)
        Assert.True(WaitFor(Function() main.Tijd.Text <> clock, 5000))
        ' A period without dates: closing shows the message once, and the calendar stays open.
        Dim before = Shown.Count
        OnUi(Sub()
                 cal.YearDateGrid.CurrentCell = cal.YearDateGrid.Item(0, cal.YearDateGrid.NewRowIndex)
                 cal.YearDateGrid.BeginEdit(True)
                 cal.YearDateGrid.EditingControl.Text = "Zonder datum"
                 cal.YearDateGrid.EndEdit()
                 cal.Close()
             End Sub)
        Assert.True(WaitFor(Function() Shown.Count > before))
        Pause(1000)
        Assert.Equal({"Vul bij elke periode een datum in bij Van en Tot."}, Shown.Skip(before).Select(Function(m) m.Substring(m.IndexOf(": ") + 2)).ToArray())
        Assert.True(OnUi(Function() cal.Visible))
        OnUi(Sub()
                 cal.YearDateGrid.Rows.RemoveAt(0)
                 cal.Close()
             End Sub)
        CloseSettings(cfg)
    End Sub

    <Fact>
    Public Sub B20_BackupThenRestoreWritesChosenParts()
        ' Settings closed once, so the data files exist.
        CloseSettings(OpenSettings())
        Dim cfg = OpenSettings()
        Dim backup = IO.Path.Combine(Client.DataFolder, "b20.bck")
        ' Mono's file dialogs remember a folder (~/.mono/mwf_config) that an earlier run deleted.
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", IO.Path.Combine(Client.DataFolder, "deleted")})
        ' Made while there is no rooms file, the backup holds no rooms part.
        Dim rooms = DataFile("CL_ABData2.Dat")
        IO.File.Delete(rooms)
        Later(Sub() Raise(cfg.BackupButton, "OnClick"))
        AnswerFileDialog(cfg.SaveFileDialog1, backup)
        Assert.True(WaitFor(Function() IO.File.Exists(backup)))
        OnUi(Sub() Client.Main().SaveABGrid(True))
        ' The chosen folder is where the next backup and restore start.
        Assert.True(WaitFor(Function() Variables.LastBackupDir = Client.DataFolder & IO.Path.DirectorySeparatorChar))
        IO.File.Delete(DataFile("CL_Clients.Dat"))
        Later(Sub() Raise(cfg.RestoreButton, "OnClick"))
        AnswerFileDialog(cfg.OpenFileDialog1, backup)
        Dim choice = Showing(Of RestoreConfig)()
        Assert.True(choice IsNot Nothing, LaterFault?.ToString())
        ' The overwrite question is a MsgBox, answered Yes.
        UI.Answer = DialogResult.Yes
        Try
            OnUi(Sub() Raise(choice.Button1, "OnClick"))
            Assert.True(WaitFor(Function() IO.File.Exists(DataFile("CL_Clients.Dat")), 20000))
            ' A part the backup does not hold leaves its file as it was.
            Assert.True(IO.File.Exists(rooms))
        Finally
            UI.Answer = DialogResult.OK
        End Try
        ' The restore ends by closing the settings, which sends every part (about 17 s here).
        Assert.True(WaitFor(Function() Not cfg.Visible, 60000))
    End Sub

    ''' <summary>Mono's file dialog: types the name and presses its Open/Save button.</summary>
    Private Shared Sub AnswerFileDialog(dialog As FileDialog, path As String)
        Dim formField = GetType(FileDialog).GetField("form", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Assert.True(WaitFor(Function() CType(formField.GetValue(dialog), Form)?.Visible = True))
        OnUi(Sub()
                 CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog), ComboBox).Text = path
                 GetType(FileDialog).GetMethod("OnClickOpenSaveButton", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(dialog, {dialog, EventArgs.Empty})
             End Sub)
    End Sub

    <Fact>
    Public Sub B21_HolidayPeriodsSavedAndBlockLessonTimesToday()
        Dim n = Count("Lestijden.Dat")
        Dim cfg = OpenSettings()
        Later(Sub() Raise(cfg.YearcalenderButton, "OnClick"))
        Dim cal = Showing(Of YearCalender)()
        Assert.NotNull(cal)
        ' Typed into the new row, cell by cell: one period holding today, one later.
        OnUi(Sub()
                 For Each period In {New Object() {"Kerst B21", Today, Today.AddDays(1)}, New Object() {"Voorjaar B21", Today.AddDays(60), Today.AddDays(64)}}
                     Dim row = cal.YearDateGrid.NewRowIndex
                     For col = 0 To 2
                         cal.YearDateGrid.CurrentCell = cal.YearDateGrid.Item(col, row)
                         cal.YearDateGrid.BeginEdit(True)
                         cal.YearDateGrid.EditingControl.Text = If(col = 0, CStr(period(col)), CDate(period(col)).ToString("yyyy-MM-dd"))
                         cal.YearDateGrid.EndEdit()
                     Next
                 Next
                 ' Return after the last date: the new row is current as the calendar closes.
                 cal.YearDateGrid.CurrentCell = cal.YearDateGrid.Item(0, cal.YearDateGrid.NewRowIndex)
                 cal.Close()
             End Sub)
        Try
            Assert.True(WaitFor(Function() Variables.LTBlockedToday))
            CloseSettings(cfg)
            Assert.Contains("Voorjaar B21", SentAfter("Lestijden.Dat", n))
            Assert.Contains("Kerst B21", IO.File.ReadAllText(DataFile("CL_Lestijden.Dat")))
            ' The server sends the file on, back to this client too; reopened, both are listed and one is removed.
            Dim data = String.Concat(IO.File.ReadAllBytes(DataFile("CL_Lestijden.Dat")).Select(Function(b) ChrW(b)))
            Client.FromServer("Lestijden.Dat", data.Replace("Voorjaar B21", "Zomer B21"))
            Assert.True(WaitFor(Function() "Zomer B21".Equals(cal.YearDateGrid.Item(0, 1).Value)))
            n = Count("Lestijden.Dat")
            cfg = OpenSettings()
            Later(Sub() Raise(cfg.YearcalenderButton, "OnClick"))
            Assert.Same(cal, Showing(Of YearCalender)())
            Assert.Equal(2, OnUi(Function() cal.YearDateGrid.NewRowIndex))
            OnUi(Sub()
                     cal.YearDateGrid.Rows.RemoveAt(0)
                     cal.Close()
                 End Sub)
            CloseSettings(cfg)
            Assert.DoesNotContain("Kerst B21", SentAfter("Lestijden.Dat", n))
        Finally
            OnUi(Sub()
                     cal.YearDateGrid.Rows.Clear()
                     cal.TestBlocked()
                     Client.Main().SaveLestijden()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub B22_SyncPictureAsksTimeAndTimeStringSetsClock()
        ServerSaysActive()
        Dim cfg = Client.Config(), n = Count("ClockSync")
        OnUi(Sub()
                 cfg.TimeserverActive.Checked = True
                 cfg.ClientClockSync.Checked = True
                 Raise(cfg.SyncPicture, "OnClick")
             End Sub)
        Assert.NotNull(SentAfter("ClockSync", n))
        Dim out As New IO.StringWriter, old = Console.Out
        Console.SetOut(out)
        Try
            Client.FromServer("TimeString", "2026-12-14 10:11:12", "ntp.test", "14", "12", "2026", "10", "11", "12")
            Assert.True(WaitFor(Function() cfg.LastSync.Text = "14-12-26  10:11:12"))
        Finally
            Console.SetOut(old)
        End Try
        Assert.Equal("ntp.test", OnUi(Function() cfg.TimeserverTxt.Text))
        Assert.Contains("Clock: time set to 10:11:12", out.ToString())
        ' With DCF the server sends its Dutch "dd-MM-yy  HH:mm:ss" text.
        OnUi(Sub()
                 cfg.TimeserverActive.Checked = False
                 cfg.DCFActive.Checked = True
             End Sub)
        Try
            Client.FromServer("TimeString", "15-12-26  09:08:07")
            Assert.True(WaitFor(Function() cfg.LastDCFSynch.Text = "15-12-26  09:08:07"))
        Finally
            OnUi(Sub() cfg.DCFActive.Checked = False)
        End Try
    End Sub

    <Fact>
    Public Sub B23_MicButtonStartsAndEndsCall()
        ServerSaysActive()
        Dim cfg = Client.Config(), n = Count("SetCallRelays")
        ' Mono raises no PinChanged (a pty has no CTS line either): the handler's queue entries
        ' are what the send timer acts on.
        OnUi(Sub() Variables.MicButtonQueue.Enqueue("DOWN"))
        Assert.NotNull(SentAfter("SetCallRelays", n))
        Assert.True(Variables.CallOn)
        OnUi(Sub() Variables.MicButtonQueue.Enqueue("UP"))
        Assert.NotNull(SentAfter("SetCallRelays", n + 1))
        Assert.False(Variables.CallOn)
    End Sub

    <Fact>
    Public Sub B24_CustomWavConvertedToMp3AtStart()
        Client.Main()
        ' The start replaced the earlier sound's wavorg (it threw, and the program was gone).
        Assert.Equal(44L + 1600, New IO.FileInfo(IO.Path.ChangeExtension(Client.CustomSound, ".wavorg")).Length)
        Assert.True(WaitFor(Function() IO.File.Exists(IO.Path.ChangeExtension(Client.CustomSound, ".mp3"))))
    End Sub

    <Fact>
    Public Sub B25_AboutTrayAndConfirmedClose()
        ServerSaysActive()
        Dim main = Client.Main()
        OnUi(Sub() Raise(main.MinimizeButton, "OnClick"))
        Assert.False(OnUi(Function() main.Visible))
        OnUi(Sub() CallMember(main, "NotifyIcon1_MouseClick", main.NotifyIcon1, Click))
        Assert.True(OnUi(Function() main.Visible))

        ' Answered No, the client stays; answered Yes, it tells the server ClientFalse (the close
        ' itself is cancelled here so that the other tests keep their client).
        ' Clicked inside the seconds tick, the question waits until the tick has returned (the tick's
        ' DoEvents would take the quit message that closing posts): the clock goes on meanwhile.
        Dim n = Count("ClientActive")
        ClickInsideTick(main.SecondsTimer, main.CloseButon)
        Dim ask = Showing(Of MessBox)()
        Dim clock = OnUi(Function() main.Tijd.Text)
        Assert.True(WaitFor(Function() main.Tijd.Text <> clock, 5000))
        OnUi(Sub() Raise(ask.NoButton, "OnMouseDown", Click))
        Assert.True(WaitFor(Function() Not ask.Visible AndAlso main.Visible))
        Dim keep As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        OnUi(Sub() AddHandler main.FormClosing, keep)
        Try
            ' The client LED goes out when the server's CLientsActive stops; the close then counts as
            ' demo mode and tells the server nothing. The server repeats it, so it is fresh here.
            Client.FromServer("CLientsActive", "100010", "N/A", "", "N/A", "", "", "True", "NETWERK", "1.0", "No sound Cards" & ChrW(254), "False")
            Assert.True(WaitFor(Function() main.CLLedOn1.Visible))
            Later(Sub() Raise(main.CloseButon, "OnClick"))
            Dim box = Showing(Of MessBox)()
            OnUi(Sub() Raise(box.JaButton, "OnMouseDown", Click))
            ' (ClientTrue is also sent every few seconds.)
            Assert.True(WaitFor(Function() Client.Server.Received("ClientActive").Skip(n).Any(Function(m) m.Split(ChrW(255))(3) = "ClientFalse")))
            Assert.True(WaitFor(Function() main.SecondsTimer.Enabled = False))
        Finally
            OnUi(Sub()
                     RemoveHandler main.FormClosing, keep
                     Client.Config().ReceiveTimer.Enabled = True
                     main.SecondsTimer.Enabled = True
                     main.LedTimer.Enabled = True
                 End Sub)
        End Try

        Later(Sub() Raise(main.InfoButton, "OnClick"))
        Dim about = Showing(Of About)()
        Assert.NotNull(about)
        OnUi(Sub() Raise(about.OkButton, "OnClick"))
        Assert.True(WaitFor(Function() Not about.Visible))
    End Sub
    ' ---- rules the jobs rest on ----

    <Fact>
    Public Sub PinCheck_UserPinServiceCodeAndNoUsers()
        Client.Main()
        Dim accepted = Function(pin As String) OnUi(Function()
                                                        Dim pwd As New Password
                                                        pwd.Show()
                                                        pwd.TextBox1.Text = pin
                                                        Raise(pwd.Controls("KnopEnter"), "OnMouseUp", Click)
                                                        Return Variables.PINOK
                                                    End Function)
        ' With no active user, an empty entry opens the settings.
        Assert.True(accepted("PIN"))
        SetUser(2, True, "Kees", "2468")
        SetUser(3, False, "Oud", "1357")
        Try
            Assert.True(accepted("2468"))
            Assert.False(accepted("PIN"))
            Assert.False(accepted("1357"))
            Assert.True(accepted(StrReverse(Format(Date.Now, "HHmm"))))
        Finally
            SetUser(2, False, "", "")
            SetUser(3, False, "", "")
        End Try
    End Sub

    <Fact>
    Public Sub UsersFile_EncryptedAndReadBackAfterTheServer()
        Dim main = Client.Main(), n = Count("Users.Dat")
        SetUser(1, True, "An B", "8642")
        OnUi(Sub() main.SaveUsers())
        Assert.DoesNotContain("8642", IO.File.ReadAllText(DataFile("CL_Users.Dat"), Text.Encoding.Default))
        ' The server keeps the file as it came and sends it back to the clients (at their start).
        Dim pushed = SentAfter("Users.Dat", n).Split(ChrW(255))(3)
        SetUser(1, False, "", "")
        Client.FromServer("Users.Dat", pushed)
        Dim grid = Client.Config().UserGrid
        Assert.True(WaitFor(Function() CStr(grid.Item("Password", 1).Value) = "8642"))
        Assert.Equal({"True", "An B"}, OnUi(Function() {CStr(grid.Item("UserActive", 1).Value), CStr(grid.Item("FullName", 1).Value)}))
        SetUser(1, False, "", "")
    End Sub

    <Fact>
    Public Sub TestBlocked_OnlyInsideAPeriodIncludingItsEnds()
        Client.Main()
        Dim blocked = Function(first As Integer, last As Integer) OnUi(Function()
                                                                             Dim cal = BriviNo.My.MyProject.Forms.YearCalender, grid = cal.YearDateGrid
                                                                             grid.Rows.Clear()
                                                                             grid.Rows.Add("p", Today.AddDays(first).ToShortDateString(), Today.AddDays(last).ToShortDateString())
                                                                             cal.TestBlocked()
                                                                             grid.Rows.Clear()
                                                                             Return Variables.LTBlockedToday
                                                                         End Function)
        Assert.True(blocked(0, 0))
        Assert.False(blocked(-5, -1))
        Assert.False(blocked(1, 3))
        OnUi(Sub() BriviNo.My.MyProject.Forms.YearCalender.TestBlocked())
    End Sub

    <Fact>
    Public Sub RestoreConfig_NeedsOnePartTicked()
        Client.Main()
        Dim shownNow = OnUi(Function()
                                Dim choice As New RestoreConfig
                                choice.Show()
                                For Each box In {"LokalenCheck", "ClientsCheck", "ConfigCheck", "InputsCheck", "LestijdenCheck", "CallGrpCheck", "LocalCheck", "UsersCheck", "AudioStreamingCheck"}
                                    Field(Of CheckBox)(choice, box).Checked = False
                                Next
                                Dim answers = Answering(Sub() Raise(choice.Button1, "OnClick"))
                                Dim result = answers.Count = 1 AndAlso answers(0).Contains("minimaal 1 item") AndAlso choice.Visible AndAlso Not choice.Button1.Enabled
                                choice.Dispose()
                                Return result
                            End Function)
        Assert.True(shownNow)
    End Sub
End Class
