''' <summary>
''' A second server started as the program starts (its default Config shown), in its own
''' application domain and folder, so that it reads that folder's data files; returns each room
''' row's number, name and Actief value.
''' </summary>
Public Class StartedWithFiles
    Inherits MarshalByRefObject

    Public Function Rooms(port As Integer) As Object()()
        Dim rows As Object()() = Nothing
        Dim t As New Threading.Thread(Sub()
                                          Dim f = FENRIFEN_Plus_Server.My.MyProject.Forms.Config
                                          f.DataServerPort.Text = port.ToString
                                          ' Its timers do not tick without a message loop, so its
                                          ' watchdog would find its counters at zero and end the
                                          ' process (End; the test host then hangs): set as its
                                          ' ticks set them, its first pass only zeroes them and
                                          ' sleeps 15 s, and the domain is unloaded before that.
                                          BriviNo.Variables.WatchdogCounter1 = 1
                                          BriviNo.Variables.WatchdogCounter2 = 1
                                          BriviNo.Variables.WatchdogCounter3 = 1
                                          f.Show()
                                          ' A start that threw before its end left its timers off.
                                          If f.ReceiveTimer.Enabled Then rows = Enumerable.Range(0, f.LokalenGrid.RowCount).Select(Function(r) {f.LokalenGrid.Item("NrCol", r).Value, f.LokalenGrid.Item("DescriptionCol", r).Value, f.LokalenGrid.Item("LokActive", r).Value}).ToArray()
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        t.Join()
        Return rows
    End Function

    ''' <summary>Six rooms over both interfaces, all Actief, row 1_00_9 named Aula; a groups file cut short.</summary>
    Public Shared ReadOnly Loaded As New Lazy(Of Object()())(
        Function()
            Dim columns = OnUi(Function() Server.Form().LokalenGrid.ColumnCount)
            Dim bin = IO.Path.GetDirectoryName(New Uri(GetType(StartedWithFiles).Assembly.CodeBase).LocalPath)
            Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "server_" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(dir)
            For Each f In IO.Directory.GetFiles(bin).Where(Function(n) {".dll", ".exe", ".config"}.Contains(IO.Path.GetExtension(n)))
                IO.File.Copy(f, IO.Path.Combine(dir, IO.Path.GetFileName(f)))
            Next
            ' ABData2.Dat as SaveABGrid writes it: the row count, then each row's fields.
            Dim text = "6"
            For Each room In {"1_00_1|Lokaal 1", "1_00_2|Lokaal 2", "1_00_9|Aula", "2_00_1|Lokaal 3", "2_00_2|Lokaal 4", "2_00_9|Gym"}
                Dim cells = {room.Split("|"c)(0), "False", "False", "False", "False", "True", room.Split("|"c)(1)}.Concat(Enumerable.Repeat("", columns - 7))
                text &= vbCrLf & String.Join(",", cells.Select(Function(c) """" & c & """"))
            Next
            IO.File.WriteAllText(IO.Path.Combine(dir, "ABData2.Dat"), text)
            IO.File.WriteAllText(IO.Path.Combine(dir, "GrpData.Dat"), "15" & vbCrLf & """Groep 1""")
            Dim domain = AppDomain.CreateDomain("server with files", Nothing, New AppDomainSetup With {.ApplicationBase = dir})
            Dim started = CType(domain.CreateInstanceAndUnwrap(GetType(StartedWithFiles).Assembly.FullName, GetType(StartedWithFiles).FullName), StartedWithFiles)
            Dim rooms = started.Rooms(46000 + CInt(Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET"))))
            ' The server goes once it is read.
            AppDomain.Unload(domain)
            IO.Directory.Delete(dir, True)
            Return rooms
        End Function)
End Class

Public Class StartTests
    <Fact>
    Public Sub S1_StartListensInDemoModeWithoutLicence()
        Dim f = Server.Form()
        Assert.True(BriviNo.Variables.DemoMode)
        Assert.NotEqual("", OnUi(Function() f.MyIPCombo.Text))
        Assert.True(OnUi(Function() f.Server1.Socket IsNot Nothing))
        Assert.True(OnUi(Function() f.SecondTimer.Enabled And f.ReceiveTimer.Enabled))
        Assert.True(OnUi(Function() f.LokalenGrid.Columns.Contains("Bhv3")))
        ' Without ABData2.Dat (the test server's folder is new) the rooms are numbered as the
        ' client numbers them.
        Assert.Equal({"1_00_1", "1_00_9", "1_01_1"}, OnUi(Function() {f.LokalenGrid.Item("NrCol", 0).Value, f.LokalenGrid.Item("NrCol", 8).Value, f.LokalenGrid.Item("NrCol", 9).Value}))
    End Sub

    <Fact>
    Public Sub StartKeepsTheLoadedRoomNumbersAndNames()
        Dim rooms = StartedWithFiles.Loaded.Value
        Assert.Equal({"1_00_1", "1_00_2", "1_00_9", "2_00_1", "2_00_2", "2_00_9"}, rooms.Select(Function(r) CStr(r(0))))
        Assert.Equal("Aula", rooms(2)(1))
    End Sub

    <Fact>
    Public Sub StartGoesOnPastAGroupsFileCutShort()
        ' The start threw out of its Load (the program was gone) before it read the rooms.
        Assert.NotNull(StartedWithFiles.Loaded.Value)
    End Sub

    <Fact>
    Public Sub LoadedRoomsActiefAreTickBoxValues()
        ' Mono draws a check box ticked only for a Boolean.
        Assert.All(StartedWithFiles.Loaded.Value, Sub(r) Assert.Equal(CObj(True), r(2)))
    End Sub

    <Fact>
    Public Sub CalendarClickedInsideATickOpensOnceItReturns()
        Dim f = Server.Form(), cal = OnUi(Function() FENRIFEN_Plus_Server.My.MyProject.Forms.YearCalender)
        ClickInsideTick(f.SerialTimer, f.YearcalenderButton)
        Assert.True(WaitFor(Function() cal.Visible))
        ' The timer that sets the watchdog's counter 2 ticks on while the calendar is open.
        Dim ticks = 0, count As EventHandler = Sub() ticks += 1
        OnUi(Sub() AddHandler f.SerialTimer.Tick, count)
        Assert.True(WaitFor(Function() ticks > 5, 5000))
        OnUi(Sub()
                 RemoveHandler f.SerialTimer.Tick, count
                 cal.Close()
             End Sub)
    End Sub
    <Fact>
    Public Sub ClientGridFirstClickKeepsActive()
        Dim f = Server.Form()
        ' Client 1 active as loaded; the first click into the grid goes to another cell.
        OnUi(Sub()
                 f.ClientGrid.Item("CLActive", 0).Value = True
                 f.TabControl1.SelectedTab = f.AlgemeenTab
                 f.ClientGrid.CurrentCell = f.ClientGrid.Item("CLIPAdres", 1)
             End Sub)
        Assert.True(OnUi(Function() CBool(f.ClientGrid.Item("CLActive", 0).Value)))
    End Sub
End Class
