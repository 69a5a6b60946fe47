Imports FENRIFEN_Plus_Server
Imports BriviNo.Variables

''' <summary>
''' Server jobs S11-S18: timetable bells, BlockSelect, interface messages, watchdog, service
''' removal; and the rules they rest on. A listening client sits in ClientGrid
''' row 3, an interface (network mode) in AudioStreamingGrid row 0.
''' </summary>
Public Class ScheduleTests
    Implements IDisposable
    Shared ReadOnly Off As Integer = CInt(Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET")))
    Const ClientIp As String = "127.0.0.9"
    Shared ReadOnly ClientPort As Integer = 45000 + Off
    Const IntIp As String = "127.0.0.12"
    Shared ReadOnly IntPort As Integer = 44000 + Off
    Shared ClientPeer, IntPeer As Peer

    ''' <summary>Each test leaves the server as it started without a licence (S1 checks that).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        DemoMode = True
    End Sub

    ''' <summary>The server past its licence check, with the test's client and interface wired in.</summary>
    Private Shared Function Wired() As Config
        Server.Behind()
        Dim f = Server.Form()
        If ClientPeer Is Nothing Then
            ClientPeer = New Peer(ClientIp, ClientPort)
            IntPeer = New Peer(IntIp, IntPort)
        End If
        OnUi(Sub()
                 f.ClientGrid.Item("CLActive", 3).Value = True
                 f.ClientGrid.Item("CLIPAdres", 3).Value = ClientIp
                 f.ClientGrid.Item("CLDataPort", 3).Value = ClientPort.ToString
                 ClientActiveTimer(3) = 100000
                 f.NetwerkRadio.Checked = True
                 f.AudioStreamingGrid.Item("AudioIntActive", 0).Value = True
                 f.AudioStreamingGrid.Item("AudioIntIP", 0).Value = IntIp
                 f.AudioStreamingGrid.Item("AudioIntDataPort", 0).Value = IntPort.ToString
                 f.ShowABRows()
                 ' The sound rows the lesson-time data gives (SoundsGrid rows 0-7).
                 If f.SoundsGrid.RowCount < 8 Then f.SoundsGrid.RowCount = 8
             End Sub)
        Fresh()
        SyncLock IntPeer.Messages
            IntPeer.Messages.Clear()
        End SyncLock
        Return f
    End Function

    ''' <summary>Clears what the test's client has received.</summary>
    Private Shared Sub Fresh()
        SyncLock ClientPeer.Messages
            ClientPeer.Messages.Clear()
        End SyncLock
    End Sub

    ''' <summary>The arguments of the next message with that command to the test's client.</summary>
    Private Shared Function Awaited(command As String, Optional milliseconds As Integer = 30000) As String
        Dim m = ClientPeer.WaitFor(command, milliseconds)
        Assert.True(m IsNot Nothing, command & " not received")
        Return Args(m)
    End Function

    ''' <summary>Field 3 (the arguments) of a message.</summary>
    Private Shared Function Args(message As String) As String
        Return message.Split(ChrW(255))(3)
    End Function

    ''' <summary>An interface frame: "I", the hex pairs, their XOR, "O".</summary>
    Private Shared Function Frame(pairs As String) As String
        Dim x = 0
        For i = 0 To pairs.Length - 2 Step 2
            x = x Xor Convert.ToInt32(pairs.Substring(i, 2), 16)
        Next
        Return "I" & pairs & x.ToString("X2") & "O"
    End Function

    ''' <summary>An interface reply as it reaches the server's data server from the interface's IP.</summary>
    Private Shared Sub FromInterface(f As Config, frameText As String)
        Dim ip = OnUi(Function() f.MyIPCombo.Text)
        Dim port = OnUi(Function() CInt(Val(f.DataServerPort.Text)))
        Peer.Send(ip, port, IntPort.ToString & ":" & ChrW(254) & ChrW(254) & frameText, IntIp)
    End Sub

    ''' <summary>Monday 0 .. Sunday 6, as SecondTimer indexes LTGrp.</summary>
    Private Shared Function DayIndex() As Integer
        Return (Weekday(Now, FirstDayOfWeek.Sunday) + 5) Mod 7
    End Function

    ''' <summary>Zones 1 and 2 ring this minute and the next; Nothing clears them.</summary>
    Private Shared Sub Timetable(f As Config, ring As Boolean)
        OnUi(Sub()
                 For Zone = 1 To 2
                     f.LTTableGrid.Item("LTTableActive", Zone - 1).Value = True
                     LTGrp(Zone, DayIndex(), 0) = If(ring, Format(Now, "HH:mm"), Nothing)
                     LTGrp(Zone, DayIndex(), 1) = If(ring, Format(Now.AddMinutes(1), "HH:mm"), Nothing)
                     LTGrp(Zone, DayIndex(), 2) = Nothing
                 Next
                 MinuteChange = ""
             End Sub)
    End Sub

    ''' <summary>
    ''' This minute's pass has run and the next is at least 10 s away. The minute pass empties the
    ''' lesson-time queue, so a bell queued (manually or by an input) just before it, and not yet
    ''' taken by the worker, does not ring.
    ''' </summary>
    Private Shared Function MinutePassed() As Boolean
        Return MinuteChange = Format(Now, "mm") And Now.Second < 50
    End Function

    ''' <summary>Ends a running bell (its wait) and waits for the worker to finish.</summary>
    Private Shared Sub StopBells(f As Config)
        Assert.True(WaitFor(Function()
                                LestijdCancel = True
                                Return Not f.LestijdenBackgroundWorker.IsBusy
                            End Function, 30000))
    End Sub

    <Fact>
    Public Sub S11_BellsAtTimetableTimeAndManLT()
        Dim f = Wired()
        Timetable(f, True)
        ' Each bell ends with its tone, so both zones ring in turn and the run ends by itself.
        Dim second = WaitFor(Function() ClientPeer.Received("LTList").Count = 2, 20000)
        Timetable(f, False)
        Dim ended = WaitFor(Function() Not f.LestijdenBackgroundWorker.IsBusy, 15000)
        StopBells(f)
        Assert.True(second And ended)
        Assert.Equal({"1", "2"}, ClientPeer.Received("LTList").Select(Function(m) Args(m).Split(ChrW(9))(0)).ToArray())
        Fresh()
        Assert.True(WaitFor(AddressOf MinutePassed))
        Server.FromClient("ManLT", "127.0.0.10", 43000, "LT2")
        Dim manual = ClientPeer.WaitFor("LTList", 15000)
        StopBells(f)
        Dim parts = Args(manual).Split(ChrW(9))
        Assert.Equal({"2", "True"}, {parts(0), parts(2)})
    End Sub

    <Fact>
    Public Sub S11_BellsQueuedInDemoModeAreDroppedInEveryZone()
        Dim f = Server.Form()
        ' Zones 1 and 8 queued while the server runs without a licence.
        LTPlayList(1) = "Toon 1" : LTPlayList(8) = "Toon 1"
        CallMember(f, "LestijdenBackgroundWorker_DoWork", Nothing, New ComponentModel.DoWorkEventArgs(Nothing))
        Assert.Null(LTPlayList(1))
        Assert.Null(LTPlayList(8))
    End Sub

    <Fact>
    Public Sub S11_AClientWithAMistypedPortDoesNotStopTheClientsAfterIt()
        Dim f = Wired()
        Dim was = OnUi(Function() {f.ClientGrid.Item("CLActive", 0).Value, f.ClientGrid.Item("CLDataPort", 0).Value, ClientActiveTimer(0)})
        OnUi(Sub()
                 f.ClientGrid.Item("CLActive", 0).Value = True
                 f.ClientGrid.Item("CLDataPort", 0).Value = "43O00"
                 ClientActiveTimer(0) = 100000
             End Sub)
        Try
            ' A broadcast asked for while another runs is dropped.
            Assert.True(WaitFor(Function() OnUi(Function()
                                                    If SendToAllBusy Then Return False
                                                    f.SendLT("1")
                                                    Return True
                                                End Function)))
            Assert.NotNull(ClientPeer.WaitFor("LTList", 5000))
        Finally
            OnUi(Sub()
                     f.ClientGrid.Item("CLActive", 0).Value = was(0)
                     f.ClientGrid.Item("CLDataPort", 0).Value = was(1)
                     ClientActiveTimer(0) = CInt(was(2))
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub S15_ChosenToneGivesItsDescriptionAndItsNumberInTheBell()
        Dim f = Wired()
        OnUi(Sub()
                 ' Lesson time 2's tone, chosen in the sounds grid as a user picks it.
                 f.SoundsGrid.Item("RS232Volume", 1).Value = 0.5
                 f.SoundsGrid.CurrentCell = f.SoundsGrid.Item("SoundsCombo", 1)
                 f.SoundsGrid.BeginEdit(False)
                 CType(f.SoundsGrid.EditingControl, ComboBox).SelectedIndex = 2
                 f.SoundsGrid.EndEdit()
             End Sub)
        Assert.Equal("440Hz 4sec", OnUi(Function() f.SoundsGrid.Item("SoundDescryption", 1).Value))
        ' A card status makes interface 1 active, so the bell sends it the tone.
        FromInterface(f, Frame("0503010D0004000000"))
        Assert.True(WaitFor(Function() Int1Active And MinutePassed()))
        Server.FromClient("ManLT", "127.0.0.10", 43000, "LT2")
        Dim tone = IntPeer.WaitFor("S0030500", 15000)
        StopBells(f)
        Assert.NotNull(tone)
    End Sub

    Private Shared ReadOnly Property Calendar As YearCalender
        Get
            Return FENRIFEN_Plus_Server.My.MyProject.Forms.YearCalender
        End Get
    End Property

    ''' <summary>Opens the year calendar with its toolbar button, with the trash can column that LoadLestijden adds.</summary>
    Private Shared Sub OpenCalendar(f As Config)
        If Not OnUi(Function() Calendar.YearDateGrid.Columns.Contains("StatPic")) Then
            ' A Lestijden.Dat without periods: 7344 lesson times, 8 group descriptions, count 0.
            Dim file = IO.Path.Combine(Server.Folder, "Lestijden.Dat")
            IO.File.WriteAllText(file, String.Concat(Enumerable.Repeat("""""" & vbCrLf, 7352)) & "0")
            OnUi(Sub() f.LoadLestijden())
            IO.File.Delete(file)
        End If
        Assert.NotNull(OnUi(Function() f.YearcalenderButton.Image))
        ' The calendar is modal: the click waits on another thread until it closes.
        Dim click As New Threading.Thread(Sub()
                                              Try
                                                  OnUi(Sub() Raise(f.YearcalenderButton, "OnClick"))
                                              Catch
                                              End Try
                                          End Sub) With {.IsBackground = True}
        click.Start()
        Assert.True(WaitFor(Function() Calendar.Visible))
    End Sub

    ''' <summary>Types into the calendar's new row, cell by cell.</summary>
    Private Shared Sub TypePeriod(ParamArray texts() As String)
        OnUi(Sub()
                 Dim grid = Calendar.YearDateGrid, row = grid.NewRowIndex
                 For col = 0 To texts.Length - 1
                     grid.CurrentCell = grid.Item(col, row)
                     grid.BeginEdit(True)
                     grid.EditingControl.Text = texts(col)
                     grid.EndEdit()
                 Next
             End Sub)
    End Sub

    ''' <summary>Clicks the trash can of the calendar's first period.</summary>
    Private Shared Sub TrashFirstPeriod()
        OnUi(Sub() Raise(Calendar.YearDateGrid, "OnCellClick", New DataGridViewCellEventArgs(Calendar.YearDateGrid.Columns("StatPic").Index, 0)))
    End Sub

    <Fact>
    Public Sub S11_NoBellOnHolidayOrInDemoMode()
        Dim f = Wired()
        ' A period over today typed into the calendar holds today's bells back once it closes.
        OpenCalendar(f)
        TypePeriod("Test", Format(Today, "yyyy-MM-dd"), Format(Today, "yyyy-MM-dd"))
        OnUi(Sub() Calendar.Close())
        Assert.True(OnUi(Function() LTBlockedToday))
        Timetable(f, True)
        Pause(3000)
        ' Reopened, it is listed above the new row; its trash can removes it.
        OpenCalendar(f)
        Assert.Equal({"Test", "True"}, OnUi(Function() {CStr(Calendar.YearDateGrid.Item(0, 0).Value), CStr(Calendar.YearDateGrid.Rows(1).IsNewRow)}))
        TrashFirstPeriod()
        OnUi(Sub()
                 Calendar.Close()
                 DemoMode = True
                 MinuteChange = ""
             End Sub)
        Assert.False(OnUi(Function() LTBlockedToday Or HolydayTable.Rows.Count > 0))
        Pause(3000)
        Timetable(f, False)
        OnUi(Sub() DemoMode = False)
        StopBells(f)
        Assert.Empty(ClientPeer.Received("LTList"))
    End Sub

    <Fact>
    Public Sub CalendarRefusesAPeriodWithoutDates()
        Dim f = Server.Form()
        OpenCalendar(f)
        Dim before = Shown.Count
        ' A second period typed in without its dates.
        TypePeriod("Met datum", "2030-01-01", "2030-01-02")
        TypePeriod("Zonder datum")
        ' Closed inside SerialTimer's tick, as the server's clicks mostly come: the message is not
        ' shown there (that timer and the watchdog's counter would stop while it is open) but once
        ' the tick has returned, and the calendar stays open.
        Dim inTick = -1
        InsideTick(f.SerialTimer, Sub()
                                      Calendar.Close()
                                      inTick = Shown.Count - before
                                  End Sub)
        Assert.True(WaitFor(Function() Shown.Skip(before).Any(Function(m) m.EndsWith("Vul bij elke periode een datum in bij Van en Tot."))))
        Assert.Equal(0, inTick)
        Assert.True(OnUi(Function() Calendar.Visible))
        TrashFirstPeriod()
        TrashFirstPeriod()
        OnUi(Sub() Calendar.Close())
    End Sub

    <Fact>
    Public Sub S12_BlockSelectSavedAndSentOn()
        Dim f = Wired()
        Dim visible = OnUi(Function()
                               f.ShowABRows()
                               Return f.LokalenGrid.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Visible)
                           End Function)
        Dim boxes = "True" & vbTab & "False" & vbTab & "True" & vbTab & "False" & String.Concat(Enumerable.Repeat(vbTab & "False", 4 * visible - 4))
        Dim file = IO.Path.Combine(Server.Folder, "ABData2.Dat")
        Dim before = Now.AddSeconds(-1)
        Server.FromClient("BlockSelect", "127.0.0.10", 43000, boxes)
        Dim sent = Awaited("BlockSelect")
        Server.FromClient("BlockSelect", "127.0.0.10", 43000, boxes.Replace("True", "False"))
        Assert.StartsWith("1" & vbTab & "0" & vbTab & "1" & vbTab & "0" & vbTab, sent)
        Assert.True(IO.File.GetLastWriteTime(file) > before)
    End Sub

    <Fact>
    Public Sub S13_InterfaceInputsCardStatusAndBellFromInput()
        Dim f = Wired()
        OnUi(Sub()
                 f.Int1InputsGrid.Item("Int1InputActive", 0).Value = True
                 f.Int1InputsGrid.Item("Int1InputFunction", 0).Value = "Lestijd 3"
                 InputsInt1_NO_NC_Mask = "00000000"
                 InputMask = "0000000000000000"
             End Sub)
        ' Card status: slave 1 present (bit 2 of the little-endian 32-bit value).
        FromInterface(f, Frame("0503010D0004000000"))
        Assert.Equal("100000000000000", Awaited("CardStatus1"))
        ' Inputs: input 1 closed.
        Assert.True(WaitFor(AddressOf MinutePassed))
        FromInterface(f, Frame("050301010001000000"))
        ' The periodic client update may send the state from before the frame first.
        Assert.True(WaitFor(Function() ClientPeer.Received("InputsStat").Any(Function(m) Args(m).StartsWith("100000000"))))
        Dim bell = Awaited("LTList", 15000)
        StopBells(f)
        Assert.StartsWith("3" & vbTab, bell)
        FromInterface(f, Frame("050301010000000000"))
        Assert.True(WaitFor(Function() InputMask = "0000000000000000"))
    End Sub

    <Fact>
    Public Sub S13_MissingSlaveResetsInterfaceAndLogs()
        Dim f = Wired()
        Dim box = OnUi(Function() f.CheckBoxInt1_02)
        Dim log = IO.Path.Combine(Server.Folder, "Log.txt")
        Dim before = If(IO.File.Exists(log), IO.File.ReadAllText(log).Length, 0)
        OnUi(Sub() box.Checked = True)
        FromInterface(f, Frame("0503010D0004000000"))
        Assert.True(WaitFor(Function() f.ConfigFoutTimer1.Enabled))
        OnUi(Sub() Raise(f.ConfigFoutTimer1, "OnTick"))
        OnUi(Sub() box.Checked = False)
        FromInterface(f, Frame("0503010D0004000000"))
        Assert.True(WaitFor(Function() IntPeer.Received("I0200FEFCO").Count > 0))
        Assert.Contains("Config fout reset int. 1", IO.File.ReadAllText(log).Substring(before))
        Assert.True(WaitFor(Function() Not f.ConfigFoutTimer1.Enabled))
    End Sub

    <Fact>
    Public Sub S17_DiagnosticsButtonsSendInputRequestAndLedCommands()
        Dim f = Wired()
        OnUi(Sub()
                 Raise(f.Button5, "OnClick")
                 Raise(f.Button6, "OnClick")
                 Raise(f.Button10, "OnClick")
             End Sub)
        Assert.True(WaitFor(Function() IntPeer.Messages.Count >= 4))
        SyncLock IntPeer.Messages
            Assert.Equal({"BLINKLED1", "BUSYLEDSOFF", "BUSYLEDSON", "I040001010004O"}, IntPeer.Messages.OrderBy(Function(m) m, StringComparer.Ordinal).ToArray())
        End SyncLock
    End Sub

    <Fact>
    Public Sub S14_ClockSyncFromNtpAndDcfFrameSendsTimeString()
        Dim f = Wired()
        Dim ntpIp = "127.0.0.13"
        Dim instant = New DateTime(2024, 6, 15, 13, 5, 0, DateTimeKind.Utc)
        ' A time server (SNTP on UDP 123) that answers one request with that instant.
        Using udp As New Net.Sockets.UdpClient(New Net.IPEndPoint(Net.IPAddress.Parse(ntpIp), 123))
            Dim answer As New Threading.Thread(Sub()
                                                   Dim asker As New Net.IPEndPoint(Net.IPAddress.Any, 0)
                                                   udp.Receive(asker)
                                                   Dim reply(47) As Byte
                                                   Dim secs = CUInt((instant - New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds)
                                                   Array.Copy(BitConverter.GetBytes(secs).Reverse().ToArray(), 0, reply, 40, 4)
                                                   udp.Send(reply, 48, asker)
                                               End Sub) With {.IsBackground = True}
            answer.Start()
            OnUi(Sub() f.NTPListBox.Items.Insert(0, ntpIp))
            Try
                ' A ClockSync taken in while a broadcast runs loses both its TimeStrings, as
                ' SendTCPToAll drops while busy: the server first handles the messages the test
                ' before left (S13's card status frames) and ends its broadcast.
                Assert.True(WaitFor(Function() NetwStringQueue.Count = 0 And Ser1Queue.Count = 0 And Not SendToAllBusy))
                Server.FromClient("ClockSync", "127.0.0.10", 43000)
                Assert.True(WaitFor(Function() f.LastSync.Text = Format(instant.ToLocalTime(), "dd-MM-yy  HH:mm:ss")))
                Assert.True(WaitFor(Function() ClientPeer.Received("TimeString").Any(Function(m) Args(m) = instant.ToLocalTime().ToString() And m.Split(ChrW(255))(4) = ntpIp)))
            Finally
                OnUi(Sub() f.NTPListBox.Items.Remove(ntpIp))
            End Try
        End Using
        Server.FromClient("ClockSyncDCF", "127.0.0.10", 43000)
        Assert.True(WaitFor(Function() f.LastDCFSynch.Text = "N/A"))
        ' A DCF time frame (14-12-26 13:05) then sets the clock and goes to the clients.
        OnUi(Sub() f.DCFActive.Checked = True)
        FromInterface(f, Frame("0503010E001AEC8A06"))
        Try
            Assert.True(WaitFor(Function() f.LastDCFSynch.Text = "26-12-14  13:05:00"))
            Assert.True(WaitFor(Function() ClientPeer.Received("TimeString").Any(Function(m) m.EndsWith("26-12-14  13:05:00"))))
        Finally
            OnUi(Sub() f.DCFActive.Checked = False)
        End Try
    End Sub

    <Fact>
    Public Sub S15_MaxGrpShowsThatManyGroupColumns()
        Dim f = Server.Form()
        Dim shown = OnUi(Function()
                             Dim old = f.MaxGrp.SelectedIndex
                             f.MaxGrp.SelectedIndex = f.MaxGrp.Items.Cast(Of Object).ToList().FindIndex(Function(i) Val(i) = 2)
                             Dim visible = f.LokalenGrid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Name.StartsWith("Group") And c.Visible).Select(Function(c) c.Name).ToArray()
                             f.MaxGrp.SelectedIndex = old
                             Return visible
                         End Function)
        Assert.Equal({"Group1", "Group2"}, shown)
    End Sub

    <Fact>
    Public Sub S15_MaxABNumbersRoomsAsTheClient()
        Dim f = Server.Form()
        Dim numbers = OnUi(Function()
                               Dim old = f.MaxAB.Text
                               f.MaxAB.SelectedIndex = f.MaxAB.Items.IndexOf("16")
                               Dim nrs = {0, 8, 9}.Select(Function(r) CStr(f.LokalenGrid.Item("NrCol", r).Value)).ToArray()
                               f.MaxAB.SelectedIndex = f.MaxAB.Items.IndexOf(old)
                               Return nrs
                           End Function)
        Assert.Equal({"1_00_1", "1_00_9", "1_01_1"}, numbers)
    End Sub

    <Fact>
    Public Sub S16_WatchdogSelfTestReachesOwnServer()
        Dim f = Server.Form()
        ' With no traffic a pass finds counter 1 at zero and sends the self-test, which sets it again.
        Assert.True(WaitFor(Function() WatchdogCounter1 = 0, 20000))
        Assert.True(WaitFor(Function() WatchdogCounter1 = 1, 25000))
        Assert.Contains("Communicatie test periode gestart", OnUi(Function() f.DataRecieveTxt.Text))
    End Sub

    <Fact>
    Public Sub S18_ServiceRemovalRunsWhenProgramFileDeleted()
        Dim f = Server.Form()
        OnUi(Sub() Raise(f.FileSystemWatcher1, "OnDeleted", New IO.FileSystemEventArgs(IO.WatcherChangeTypes.Deleted, Server.Folder, "SHP8PlusServer.exe")))
        Assert.True(OnUi(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesAWrongRegCob()
        Dim f = Server.Form()
        Dim regCob = IO.Path.Combine(Server.Folder, "Reg.cob")
        Dim key = "HKEY_CLASSES_ROOT\SHP8Plus\Registration"
        Dim was = DemoMode
        My.Computer.Registry.SetValue(key, "CDCODE", "ABCD-EFGH-IJKL-MNOP-QRST-UVWXY")
        Try
            Dim n = FreeFile()
            FileOpen(n, regCob, OpenMode.Output)
            Write(n, New String(StrReverse("1" & vbCr & New String("A"c, 29)).Select(Function(c) ChrW(255 - AscW(c))).ToArray()))
            FileClose(n)
            OnUi(Sub()
                     DemoMode = False
                     CallMember(f, "CheckRegistration")
                 End Sub)
            Assert.True(DemoMode)
            Assert.False(LicenseActivated)
        Finally
            IO.File.Delete(regCob)
            My.Computer.Registry.ClassesRoot.OpenSubKey("SHP8Plus\Registration", True).DeleteValue("CDCODE")
            DemoMode = was
        End Try
    End Sub

    <Fact>
    Public Sub RelayFrameChecksumAndDcfTimeDecoding()
        Dim f = Server.Form()
        Assert.Equal("I0503030B000907O", OnUi(Function() f.CalcChecksum(3, "9")))
        Assert.Equal("I05FF030B00FF0DO", OnUi(Function() f.CalcChecksum(255, "511")))
        ' Hour 13, minute 5, year 24, month 6, day 15.
        Dim v = (13 << 23) Or (5 << 17) Or (24 << 12) Or (6 << 8) Or 15
        Dim le = String.Concat(BitConverter.GetBytes(v).Select(Function(x) x.ToString("X2")))
        ' As SerialTimer assigns it to a Date.
        Assert.Equal(#6/15/2024 1:05:00 PM#, CDate(OnUi(Function() f.DCFTimeConversion("I0503010E00" & le & "00O"))))
    End Sub
End Class
