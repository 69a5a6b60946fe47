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
End Class
