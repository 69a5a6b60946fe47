Public Class StartTests
    <Fact>
    Public Sub S1_StartListensInDemoModeWithoutLicence()
        Dim f = Server.Form()
        Assert.True(BriviNo.Variables.DemoMode)
        Assert.NotEqual("", OnUi(Function() f.MyIPCombo.Text))
        Assert.True(OnUi(Function() f.Server1.Socket IsNot Nothing))
        Assert.True(OnUi(Function() f.SecondTimer.Enabled And f.ReceiveTimer.Enabled))
        Assert.True(OnUi(Function() f.LokalenGrid.Columns.Contains("Bhv3")))
        ' The rooms are numbered as the client numbers them, with or without ABData2.Dat.
        Assert.Equal({"1_00_1", "1_00_9", "1_01_1"}, OnUi(Function() {f.LokalenGrid.Item("NrCol", 0).Value, f.LokalenGrid.Item("NrCol", 8).Value, f.LokalenGrid.Item("NrCol", 9).Value}))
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
