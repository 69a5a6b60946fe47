Public Class StartTests
    <Fact>
    Public Sub S1_StartListensInDemoModeWithoutLicence()
        Dim f = Server.Form()
        Assert.True(BriviNo.Variables.DemoMode)
        Assert.NotEqual("", OnUi(Function() f.MyIPCombo.Text))
        Assert.True(OnUi(Function() f.Server1.Socket IsNot Nothing))
        Assert.True(OnUi(Function() f.SecondTimer.Enabled And f.ReceiveTimer.Enabled))
        Assert.True(OnUi(Function() f.LokalenGrid.Columns.Contains("Bhv3")))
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
End Class
