Imports BriviNo

''' <summary>The client's main window jobs (B2-B12), driven on the started client.</summary>
Public Class MainTests
    Private Shared ReadOnly FF As String = ChrW(255)

    ''' <summary>
    ''' Brings the client online as the server does: DemoMode off (SendAllData's first message),
    ''' then CLientsActive with both interfaces up; room 1_00_1 active and group 1 holding it.
    ''' </summary>
    Private Shared Function Online() As Main
        Dim form = Client.Main()
        If OnUi(Function() DemoMode) Then
            Peer.Send(OnUi(Function() Client.Config().MyIPCombo.Text), Client.ClientPort, "DemoMode" & FF & "False")
            Assert.True(WaitFor(Function() Not DemoMode))
        End If
        OnUi(Sub() StatusTimer1 = 0)
        Client.FromServer("CLientsActive", "100011", " ", " ", " ", " ", "LIC-1", "True", "NETWERK", "2.0.0.0", "No sound Cards", "False")
        Assert.True(WaitFor(Function() Int1Active AndAlso StatusTimer1 > 0))
        OnUi(Sub()
                 Dim grid = Client.Config().LokalenGrid
                 grid.Item("LokActive", 0).Value = True
                 grid.Item("Group1", 0).Value = True
                 Client.Main().SetLokDisplay()
             End Sub)
        Return form
    End Function

    Private Shared Function Fields(message As String) As String()
        Return message.Split(ChrW(255))
    End Function

    Private Shared Function Click(target As Control) As MouseEventArgs
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        Raise(target, "OnMouseClick", args)
        Return args
    End Function

    Private Shared Function Sent(command As String, since As Integer) As List(Of String)
        SyncLock Client.Server.Messages
            Return Client.Server.Messages.Skip(since).Where(Function(m) Fields(m)(0) = command).ToList()
        End SyncLock
    End Function

    Private Shared Function Count() As Integer
        SyncLock Client.Server.Messages
            Return Client.Server.Messages.Count
        End SyncLock
    End Function

    ''' <summary>Waits for a message with that command (and fields passing the test), sent after since.</summary>
    Private Shared Function WaitSent(command As String, since As Integer, Optional test As Func(Of String(), Boolean) = Nothing) As String
        For i = 1 To 100
            Dim found = Sent(command, since).Where(Function(m) test Is Nothing OrElse test(Fields(m))).ToList()
            If found.Count > 0 Then Return found.Last()
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    ' ---- B2: server messages applied ----

    <Fact>
    Public Sub B2_CLientsActiveSetsLedsLicenceAndInterfaces()
        Dim form = Online()
        Assert.True(OnUi(Function() form.CLLedOn1.Visible AndAlso Not form.CLLedOn2.Visible))
        Assert.True(OnUi(Function() Int1Active AndAlso Int2Active))
        Assert.Equal("LIC-1", OnUi(Function() LicentieCode))
        Assert.Equal("2.0.0.0", OnUi(Function() ServerVersion))
        Assert.DoesNotContain("DemoMode", OnUi(Function() form.Copywritelabel.Text))
    End Sub

    <Fact>
    Public Sub B2_SystemBusyShowsAndClearsBanner()
        Dim form = Online()
        Client.FromServer("SystemBusy", "True", "True", "True", "Ontruiming actief", "door client 1", "0")
        Assert.True(WaitFor(Function() form.BusyLabel.Text = "Ontruiming actief" & vbCrLf & "door client 1"))
        Assert.True(OnUi(Function() SystemBusy))
        Client.FromServer("SystemBusy", "False", "True", "True", "", "", "0")
        Assert.True(WaitFor(Function() form.BusyLabel.Text = "" AndAlso Not SystemBusy))
    End Sub

    <Fact>
    Public Sub B2_CardStatusColoursSlavesAndJoinsRelayFrames()
        Dim form = Online()
        Client.FromServer("CardStatus1", "100000000000")
        Assert.True(WaitFor(Function() CardStatus1 = "100000000000"))
        Assert.Equal(Color.Green, OnUi(Function() Client.Config().CheckBoxInt1_01.ForeColor))
        Assert.Equal(Color.Red, OnUi(Function() Client.Config().CheckBoxInt1_02.ForeColor))
        ' Address 2 (slave 1) now gets its own frame besides the master's.
        Assert.Equal("I0600030A0000000FO" & vbTab & "I0602030A0000000DO" & vbTab, OnUi(Function() form.ResetRelaysOmroepRS232_1()))
        Client.FromServer("CardStatus1", "000000000000")
        Assert.True(WaitFor(Function() CardStatus1 = "000000000000"))
    End Sub

    <Fact>
    Public Sub B2_InputsStatLtListTimeAndComPorts()
        Dim form = Online()
        Dim config = Client.Config()
        OnUi(Sub() config.Int1InputsGrid("Int1InputStatus", 0).Value = Nothing)
        Client.FromServer("InputsStat", "10000000")
        Assert.True(WaitFor(Function() config.Int1InputsGrid("Int1InputStatus", 0).Value IsNot Nothing), "InputsStat")
        ' (The red/green indicator pictures are indexed bitmaps Mono cannot read back, so only their arrival is checked.)
        Client.FromServer("DCFTime", "14-12-2026 10:00:00")
        Assert.True(WaitFor(Function() config.LastDCFSynch.Text = "14-12-2026 10:00:00"), "DCF")
        Client.FromServer("ComPorts", "/dev/ttyS0" & vbTab & "/dev/ttyS1" & vbTab & "/dev/ttyS0" & vbTab & "/dev/ttyS1" & vbTab)
        Assert.True(WaitFor(Function() config.RSPort.Items.Count = 3 AndAlso CStr(config.RS232Grid("RSPort", 1).Value) = "/dev/ttyS1"), "ComPorts " & OnUi(Function() config.RSPort.Items.Count))
    End Sub

    <Fact>
    Public Sub B2_DatPushWritesFileAndReloads()
        Dim form = Online()
        Dim file = IO.Path.Combine(Client.DataFolder, "CL_GrpData.Dat")
        Dim before = OnUi(Function() form.Groupnm2.Text)
        ' Rewrite the client's own group file with a new name for group 2, as the server sends it on.
        OnUi(Sub() Client.Config().GrpDescrpGrid.Item("GrpDescr", 1).Value = "Gang")
        OnUi(Sub() CallMember(form, "SaveGroups"))
        Dim data = String.Concat(IO.File.ReadAllBytes(file).Select(Function(b) ChrW(b)))
        OnUi(Sub() Client.Config().GrpDescrpGrid.Item("GrpDescr", 1).Value = "")
        Client.FromServer("GrpData.Dat", data)
        Assert.True(WaitFor(Function() form.Groupnm2.Text = "Gang"))
    End Sub

    ' ---- B3-B5: tiles ----

    <Fact>
    Public Sub B3_RoomTileCyclesAndSendsBlockSelect()
        Dim form = Online()
        Dim tile = OnUi(Function() form.LokPic1)
        Dim n = Count()
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.LightGreen, OnUi(Function() tile.BackColor))
        Assert.NotNull(WaitSent("BlockSelect", n, Function(f) f(3).StartsWith("0" & vbTab & "0" & vbTab & "1" & vbTab)))
        n = Count()
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.FromArgb(255, 120, 120), OnUi(Function() tile.BackColor))
        Assert.NotNull(WaitSent("BlockSelect", n, Function(f) f(3).StartsWith("1" & vbTab & "0" & vbTab & "0" & vbTab)))
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.White, OnUi(Function() tile.BackColor))
    End Sub

    <Fact>
    Public Sub B4_GroupTileCyclesAndPushesGroups()
        Dim form = Online()
        Dim tile = OnUi(Function() form.GroupPic1)
        OnUi(Sub() tile.BackColor = Color.White)
        Dim n = Count()
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.LightGreen, OnUi(Function() tile.BackColor))
        Assert.NotNull(WaitSent("GrpData.Dat", n))
        Assert.NotNull(WaitSent("BlockSelect", n, Function(f) f(3).StartsWith("0" & vbTab & "0" & vbTab & "0" & vbTab & "1" & vbTab)))
        n = Count()
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.Yellow, OnUi(Function() tile.BackColor))
        Assert.NotNull(WaitSent("BlockSelect", n, Function(f) f(3).StartsWith("0" & vbTab & "1" & vbTab & "0" & vbTab & "0" & vbTab)))
        OnUi(Sub() Click(tile))
        Assert.Equal(Color.White, OnUi(Function() tile.BackColor))
        ' A group without speakers refuses with a message.
        Reply({"MessBox", "OkButton", "OnMouseDown"})
        OnUi(Sub() Click(form.GroupPic2))
        Assert.Equal(Color.White, OnUi(Function() form.GroupPic2.BackColor))
    End Sub

    <Fact>
    Public Sub B5_DeselectClearsGreenOnClickYellowOnDoubleClick()
        Dim form = Online()
        OnUi(Sub()
                 form.GroupPic1.BackColor = Color.White
                 Click(form.LokPic1)
                 Click(form.GroupPic1)
                 Click(form.GroupPic1)
                 Click(form.LokPic1)
                 Click(form.LokPic1)
                 Click(form.LokPic1)
             End Sub)
        Assert.Equal(Color.Yellow, OnUi(Function() form.GroupPic1.BackColor))
        Assert.Equal(Color.LightGreen, OnUi(Function() form.LokPic1.BackColor))
        OnUi(Sub() Click(form.DeselectButton))
        Assert.True(WaitFor(Function() form.LokPic1.BackColor = Color.White))
        Assert.Equal(Color.Yellow, OnUi(Function() form.GroupPic1.BackColor))
        Dim n = Count()
        OnUi(Sub()
                 Click(form.DeselectButton)
                 Click(form.DeselectButton)
             End Sub)
        Assert.Equal(Color.White, OnUi(Function() form.GroupPic1.BackColor))
        Assert.NotNull(WaitSent("BlockSelect", n))
    End Sub

    <Fact>
    Public Sub B5_PagesThroughRooms()
        Dim form = Online()
        Dim config = Client.Config()
        OnUi(Sub()
                 For Each box In {config.CheckBoxInt1_01, config.CheckBoxInt1_02, config.CheckBoxInt1_03, config.CheckBoxInt1_04}
                     box.Checked = True
                 Next
                 form.ShowABRows()
                 form.SetLokDisplay()
             End Sub)
        Dim first = OnUi(Function() form.Loknm1.Text)
        OnUi(Sub() Raise(form.RightPage, "OnClick"))
        Assert.Equal("2", OnUi(Function() form.PaginaNr.Text))
        Assert.NotEqual(first, OnUi(Function() form.Loknm1.Text))
        OnUi(Sub() Raise(form.RightPage, "OnClick"))
        Assert.Equal("2", OnUi(Function() form.PaginaNr.Text))
        OnUi(Sub() Raise(form.LeftPage, "OnClick"))
        Assert.Equal(first, OnUi(Function() form.Loknm1.Text))
        OnUi(Sub()
                 For Each box In {config.CheckBoxInt1_01, config.CheckBoxInt1_02, config.CheckBoxInt1_03, config.CheckBoxInt1_04}
                     box.Checked = False
                 Next
                 form.ShowABRows()
                 form.SetLokDisplay()
             End Sub)
    End Sub

    ' ---- B6-B11: the main buttons ----

    <Fact>
    Public Sub B6_CallSendsRelaysAndStopsWhenPressedAgain()
        Dim form = Online()
        OnUi(Sub()
                 Client.Config().AutoDisconCheck.Checked = True
                 If form.LokPic1.BackColor <> Color.LightGreen Then Click(form.LokPic1)
             End Sub)
        Dim n = Count()
        OnUi(Sub() Raise(form.CallButton, "OnClick"))
        Dim on1 = Fields(WaitSent("SetCallRelays", n, Function(f) f(3) = "True"))
        Assert.StartsWith("I0600030A0001000EO" & vbTab, on1(4))
        Assert.True(OnUi(Function() CallOn AndAlso Client.Config().CallDisconTimer.Enabled AndAlso Client.Config().CallDisconTimer.Interval = 30000))
        n = Count()
        OnUi(Sub() Raise(form.CallButton, "OnClick"))
        Dim off = Fields(WaitSent("SetCallRelays", n, Function(f) f(3) = "False"))
        Assert.StartsWith("I0600030A0000000FO" & vbTab, off(4))
        Assert.False(OnUi(Function() CallOn OrElse Client.Config().CallDisconTimer.Enabled))
    End Sub

    <Fact>
    Public Sub B6_CallWithoutSelectionRefuses()
        Dim form = Online()
        OnUi(Sub()
                 Dim grid = Client.Config().LokalenGrid
                 For i = 0 To grid.RowCount - 1
                     grid.Item("SelectCol", i).Value = False
                     grid.Item("SelectGroupCol", i).Value = False
                 Next
             End Sub)
        Dim n = Count()
        Reply({"MessBox", "OkButton", "OnMouseDown"})
        OnUi(Sub() Raise(form.CallButton, "OnClick"))
        Assert.False(OnUi(Function() CallOn))
        Assert.Empty(Sent("SetCallRelays", n))
    End Sub

    <Fact>
    Public Sub B7_MusicSwitchesRadioRelays()
        Dim form = Online()
        OnUi(Sub()
                 form.GroupPic1.BackColor = Color.LightGreen
                 Click(form.GroupPic1)
             End Sub)
        Dim n = Count()
        OnUi(Sub() Raise(form.MusicButton, "OnClick"))
        Dim on1 = Fields(WaitSent("SetRadioRelays", n, Function(f) f.Last() = "True"))
        Assert.StartsWith("I0600030A0001000EO" & vbTab, on1(3))
        n = Count()
        OnUi(Sub() Raise(form.MusicButton, "OnClick"))
        Assert.StartsWith("I0600030A0000000FO", Fields(WaitSent("SetRadioRelays", n, Function(f) f.Last() = "False"))(3))
        OnUi(Sub() Click(form.GroupPic1))
    End Sub

    <Fact>
    Public Sub B8_CalamitySwitchesRelays()
        Dim form = Online()
        Dim n = Count()
        OnUi(Sub() Raise(form.CalamiteitenButton, "OnClick"))
        Dim on1 = Fields(WaitSent("SetCalamiteitenRelays", n, Function(f) f(3) = "True"))
        Assert.StartsWith("I0600030A", on1(4))
        n = Count()
        OnUi(Sub() Raise(form.CalamiteitenButton, "OnClick"))
        Assert.NotNull(WaitSent("SetCalamiteitenRelays", n, Function(f) f(3) = "False"))
        Assert.False(OnUi(Function() CalamiteitenOn))
    End Sub

    <Fact>
    Public Sub CalamityWorkerPumpsNoMessagesOnItsThread()
        Dim cfg = Client.Config()
        ' The calamity worker, until cancelled.
        Dim run = PumpsOnPoolThread(Sub() CallMember(cfg, "CalamiteitenBackgroundWorker_DoWork", Nothing, New ComponentModel.DoWorkEventArgs(Nothing)))
        Assert.True(Threading.SpinWait.SpinUntil(Function()
                                                     Dim ended = run.Wait(500)
                                                     CalamiteitenCancel = True
                                                     Return ended
                                                 End Function, 30000))
        Assert.False(run.Result)
    End Sub

    <Fact>
    Public Sub B9_AlarmChoiceConfirmSendsSetAlarmAndResets()
        Dim form = Online()
        Dim n = Count()
        Reply({"AlarmChoice", "OnruimingButton", "OnClick"}, {"MessBox", "JaButton", "OnMouseDown"})
        ClickWhenIdle(form.AlarmButton)
        Dim on1 = Fields(WaitSent("SetAlarm", n, Function(f) f(f.Length - 2) = "True"))
        Assert.Contains("HAGO", on1(3))
        n = Count()
        ClickWhenIdle(form.AlarmButton)
        Assert.NotNull(WaitSent("SetAlarm", n, Function(f) f(f.Length - 2) = "False"))
        Assert.False(OnUi(Function() AlarmOn))
    End Sub

    <Fact>
    Public Sub B9_BhvChoiceSendsSetBhvAndNoRefuses()
        Dim form = Online()
        Dim n = Count()
        OnUi(Sub() Client.Config().LokalenGrid.Item("Bhv2", 0).Value = True)
        Reply({"AlarmChoice", "BHV2Button", "OnClick"}, {"MessBox", "JaButton", "OnMouseDown"})
        ClickWhenIdle(form.AlarmButton)
        Assert.NotNull(WaitSent("SetBhv", n, Function(f) f(3) = "True" AndAlso f(4) = "2"))
        ClickWhenIdle(form.AlarmButton)
        Assert.False(OnUi(Function() BhvOn))
        ' Answered No: nothing is sent.
        n = Count()
        Reply({"AlarmChoice", "BHV2Button", "OnClick"}, {"MessBox", "NoButton", "OnMouseDown"})
        ClickWhenIdle(form.AlarmButton)
        Assert.Empty(Sent("SetBhv", n))
        Assert.False(OnUi(Function() BhvOn))
    End Sub

    <Fact>
    Public Sub B10_ManualLessonSignalSendsManLT()
        Dim form = Online()
        Dim n = Count()
        Reply({"LTchoice", "LT3Button", "OnClick"})
        ' The lesson-time group buttons' texts, set again while the dialog is open (a settings
        ' push), show once it closes.
        Dim update As EventHandler = Sub() Client.Config().SetButtonText()
        OnUi(Sub() AddHandler BriviNo.My.MyProject.Forms.LTchoice.Shown, update)
        ClickWhenIdle(form.ManLtButton)
        OnUi(Sub() RemoveHandler BriviNo.My.MyProject.Forms.LTchoice.Shown, update)
        Assert.Equal(OnUi(Function() Client.Config().LTTableGrid.Item("LTTableDiscryption", 0).Value), OnUi(Function() form.LTGroupButton1.Text))
        Assert.Equal("LT3", Fields(WaitSent("ManLT", n))(3))
        n = Count()
        Reply({"LTchoice", "ExitButton", "OnClick"})
        ClickWhenIdle(form.ManLtButton)
        Threading.Thread.Sleep(500)
        Assert.Empty(Sent("ManLT", n))
    End Sub

    <Fact>
    Public Sub ManualLessonSignalClickedInsideTheSecondsTickOpensOnceItReturns()
        Dim form = Online()
        Dim n = Count()
        ClickInsideTick(form.SecondsTimer, form.ManLtButton)
        Assert.True(WaitFor(Function() BriviNo.My.MyProject.Forms.LTchoice.Visible))
        ' The seconds tick goes on while it is open: the clock and the keep-alive with it.
        Dim clock = OnUi(Function() form.Tijd.Text)
        Assert.True(WaitFor(Function() form.Tijd.Text <> clock, 5000))
        Reply({"LTchoice", "LT2Button", "OnClick"})
        Assert.Equal("LT2", Fields(WaitSent("ManLT", n))(3))
    End Sub

    <Fact>
    Public Sub B11_LessonGroupButtonTogglesAndPushesConfig()
        Dim form = Online()
        Dim grid = OnUi(Function() Client.Config().LTTableGrid)
        Dim was = OnUi(Function() CBool(If(grid("LTTableActive", 2).Value, False)))
        Dim n = Count()
        OnUi(Sub() Raise(form.LTGroupButton3, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Assert.Equal(Not was, OnUi(Function() CBool(grid("LTTableActive", 2).Value) AndAlso GroupsActive(2)))
        Assert.NotNull(WaitSent("Config.Dat", n))
        OnUi(Sub() Raise(form.LTGroupButton3, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        Assert.Equal(was, OnUi(Function() CBool(grid("LTTableActive", 2).Value)))
    End Sub

    <Fact>
    Public Sub B12_LtListPlaysTonesUnlessMuted()
        Online()
        Dim config = Client.Config()
        OnUi(Sub()
                 config.MuteLT.Checked = False
                 CountDownTime = 7
             End Sub)
        Client.FromServer("LTList", "1" & vbTab & "Toon 2" & vbTab & "False")
        Assert.True(WaitFor(Function() CountDownTime = -5 AndAlso LTPlayList(1) = "", 20000))
        OnUi(Sub()
                 config.MuteLT.Checked = True
                 CountDownTime = 7
             End Sub)
        Client.FromServer("LTList", "2" & vbTab & "Toon 2" & vbTab & "False")
        Pause(1000)
        Assert.Equal("", OnUi(Function() LTPlayList(2)))
    End Sub
End Class
