Imports BriviNo

Public Class StartTests
    <Fact>
    Public Sub B1_StartTellsServerAndListens()
        Dim form = Client.Main()
        Dim active = Client.Server.WaitFor("ClientActive")
        Assert.NotNull(active)
        Assert.Equal(OnUi(Function() Client.Config().MyIPCombo.Text), active.Split(ChrW(255))(1))
        Assert.True(OnUi(Function() Client.Config().Server1.Socket IsNot Nothing))
        Assert.True(OnUi(Function() Client.Config().LokalenGrid.Columns.Contains("Input16")))
    End Sub
End Class
