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
        Client.Main()
        If OnUi(Function() Variables.Int1Active And Not Variables.DemoMode) Then Return
        DemoModeFromServer("False")
        Client.FromServer("CLientsActive", "100010", "N/A", "", "N/A", "", "", "True", "NETWERK", "1.0", "No sound Cards" & ChrW(254), "False")
        Assert.True(WaitFor(Function() Variables.Int1Active And Not Variables.DemoMode))
    End Sub

    ''' <summary>The server's DemoMode message (it carries no address fields).</summary>
    Private Shared Sub DemoModeFromServer(value As String)
        Peer.Send(Client.Config().MyIPCombo.Text, Client.ClientPort, Peer.Message("DemoMode", value))
    End Sub

    ''' <summary>Runs a UI action that shows a modal dialog, without waiting for it.</summary>
    Private Shared Sub Later(action As Action)
        Dim t As New Thread(Sub()
                                Try
                                    OnUi(action)
                                Catch ex As Exception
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

    Private Shared Sub TypePin(pwd As Password, pin As String)
        For Each c In pin
            Raise(pwd.Controls("Knop" & c), "OnMouseUp", Click)
        Next
        Raise(pwd.Controls("KnopEnter"), "OnMouseUp", Click)
    End Sub

    ''' <summary>Settings button on the main window; no active user with a PIN, so no PIN asked.</summary>
    Private Shared Function OpenSettings() As Config
        ServerSaysActive()
        Dim main = Client.Main(), cfg = Client.Config()
        Later(Sub() Raise(main.ConfigButton, "OnClick"))
        Assert.True(WaitFor(Function() cfg.Visible))
        Return cfg
    End Function

    Private Shared Sub CloseSettings(cfg As Config)
        OnUi(Sub() cfg.Close())
        Assert.True(WaitFor(Function() Not cfg.Visible, 30000))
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
    Public Sub B14_RoomNameEditedIsSavedAndPushed()
        Dim n = Count("ABData2.Dat")
        Dim cfg = OpenSettings()
        OnUi(Sub() cfg.LokalenGrid.Item("DescriptionCol", 0).Value = "Aula B14")
        CloseSettings(cfg)
        Assert.Contains("Aula B14", SentAfter("ABData2.Dat", n))
        Assert.Contains("Aula B14", IO.File.ReadAllText(DataFile("CL_ABData2.Dat"), Text.Encoding.Default))
    End Sub

    <Fact>
    Public Sub B15_DayCopiedAndPastedIsPushed()
        Dim n = Count("Lestijden.Dat")
        Dim cfg = OpenSettings()
        OnUi(Sub()
                 cfg.LestijdGrid.Item(0, 0).Value = "07:41"
                 cfg.LestijdGrid.CurrentCell = cfg.LestijdGrid.Item(0, 0)
                 Raise(cfg.DagKopieren, "OnClick")
                 cfg.LestijdGrid.CurrentCell = cfg.LestijdGrid.Item(1, 0)
                 Raise(cfg.DagPlakken, "OnClick")
             End Sub)
        Assert.Equal("07:41", OnUi(Function() CStr(cfg.LestijdGrid.Item(1, 0).Value)))
        CloseSettings(cfg)
        Dim pushed = SentAfter("Lestijden.Dat", n)
        Assert.NotNull(pushed)
        Assert.True(pushed.Split({"07:41"}, StringSplitOptions.None).Length > 2)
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
        CloseSettings(OpenSettings())
        Assert.NotNull(SentAfter("Config.Dat", before(0)))
        Assert.NotNull(SentAfter("Clients.Dat", before(1)))
        Assert.NotNull(SentAfter("AudioStreaming.Dat", before(2)))
        Assert.NotNull(SentAfter("Inputs.Dat", before(3)))
        Assert.Equal("False", SentAfter("ConfigAcces", before(4) + 1).Split(ChrW(255))(3))
        Assert.True(IO.File.Exists(DataFile("CL_Lokaal.Dat")))
    End Sub

    <Fact>
    Public Sub B20_BackupThenRestoreWritesChosenParts()
        Dim cfg = OpenSettings()
        Dim backup = IO.Path.Combine(Client.DataFolder, "b20.bck")
        Later(Sub() Raise(cfg.BackupButton, "OnClick"))
        AnswerFileDialog(cfg.SaveFileDialog1, backup)
        Assert.True(WaitFor(Function() IO.File.Exists(backup)))
        IO.File.Delete(DataFile("CL_Clients.Dat"))
        Later(Sub() Raise(cfg.RestoreButton, "OnClick"))
        AnswerFileDialog(cfg.OpenFileDialog1, backup)
        Dim choice = Showing(Of RestoreConfig)()
        Assert.NotNull(choice)
        OnUi(Sub() Raise(choice.Button1, "OnClick"))
        ' The overwrite question is a MsgBox, answered Yes.
        UI.Answer = DialogResult.Yes
        Try
            Assert.True(WaitFor(Function() Not cfg.Visible, 30000))
        Finally
            UI.Answer = DialogResult.OK
        End Try
        Assert.True(IO.File.Exists(DataFile("CL_Clients.Dat")))
    End Sub

    ''' <summary>Mono's file dialog: types the name and presses its Open/Save button.</summary>
    Private Shared Sub AnswerFileDialog(dialog As FileDialog, path As String)
        Dim formField = GetType(FileDialog).GetField("form", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Assert.True(WaitFor(Function() CType(formField.GetValue(dialog), Form)?.Visible = True))
        OnUi(Sub()
                 CType(GetType(FileDialog).GetField("fileNameComboBox", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(dialog), ComboBox).Text = path
                 CallMember(dialog, "OnClickOpenSaveButton", dialog, EventArgs.Empty)
             End Sub)
    End Sub

    <Fact>
    Public Sub B21_HolidayPeriodBlocksLessonTimesToday()
        Dim cfg = Client.Config()
        Later(Sub() Raise(cfg.YearcalenderButton, "OnClick"))
        Dim cal = Showing(Of YearCalender)()
        Assert.NotNull(cal)
        OnUi(Sub()
                 cal.YearDateGrid.Rows.Add("B21", Today.AddDays(-1).ToShortDateString(), Today.AddDays(1).ToShortDateString())
                 cal.Close()
             End Sub)
        Try
            Assert.True(WaitFor(Function() Variables.LTBlockedToday))
        Finally
            OnUi(Sub()
                     cal.YearDateGrid.Rows.Clear()
                     cal.TestBlocked()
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
        Assert.True(IO.File.Exists(IO.Path.ChangeExtension(Client.CustomSound, ".wavorg")))
        Assert.True(WaitFor(Function() IO.File.Exists(IO.Path.ChangeExtension(Client.CustomSound, ".mp3"))))
    End Sub

    <Fact>
    Public Sub B25_AboutTrayAndConfirmedClose()
        ServerSaysActive()
        Dim main = Client.Main()
        Later(Sub() Raise(main.InfoButton, "OnClick"))
        Dim about = Showing(Of About)()
        Assert.NotNull(about)
        OnUi(Sub() Raise(about.OkButton, "OnClick"))
        Assert.True(WaitFor(Function() Not about.Visible))

        OnUi(Sub() Raise(main.MinimizeButton, "OnClick"))
        Assert.False(OnUi(Function() main.Visible))
        OnUi(Sub() CallMember(main, "NotifyIcon1_MouseClick", main.NotifyIcon1, Click))
        Assert.True(OnUi(Function() main.Visible))

        ' Answered No, the client stays; answered Yes, it tells the server ClientFalse (the close
        ' itself is cancelled here so that the other tests keep their client).
        Dim n = Count("ClientActive")
        Later(Sub() Raise(main.CloseButon, "OnClick"))
        OnUi(Sub() Raise(Showing(Of MessBox)().NoButton, "OnMouseDown", Click))
        Dim keep As FormClosingEventHandler = Sub(s, e) e.Cancel = True
        OnUi(Sub() AddHandler main.FormClosing, keep)
        Try
            Later(Sub() Raise(main.CloseButon, "OnClick"))
            Dim box = Showing(Of MessBox)()
            OnUi(Sub() Raise(box.JaButton, "OnMouseDown", Click))
            Dim bye = SentAfter("ClientActive", n)
            Assert.Equal("ClientFalse", bye.Split(ChrW(255))(3))
            Assert.True(WaitFor(Function() main.SecondsTimer.Enabled = False))
        Finally
            OnUi(Sub()
                     RemoveHandler main.FormClosing, keep
                     Client.Config().ReceiveTimer.Enabled = True
                     main.SecondsTimer.Enabled = True
                     main.LedTimer.Enabled = True
                 End Sub)
        End Try
    End Sub
End Class
