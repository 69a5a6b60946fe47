Imports CLStApp

Public Class CLStAppTests
    Private Const RegKey As String = "HKEY_CLASSES_ROOT\SHP8Plus\Registration"

    <Fact>
    Public Sub CL2_InvalidServerIpTurnsRedWithMessage()
        Dim form As New MainAutoRun
        Dim ip = Field(Of TextBox)(form, "IPTxt")
        ip.Text = "300.1.1.1"
        Dim shownNow = Answering(Sub() Raise(ip, "OnLeave"))
        Assert.Equal(Color.Red, ip.BackColor)
        Assert.Contains(shownNow, Function(s) s.Contains("ongeldig server IP"))
        ip.Text = "192.168.1.10"
        Raise(ip, "OnLeave")
        Assert.Equal(Color.White, ip.BackColor)
    End Sub

    <Fact>
    Public Sub CL2_PortChecks()
        Dim form As New MainAutoRun
        Dim port = Field(Of TextBox)(form, "PortTxt")
        Dim client = Field(Of TextBox)(form, "DataClientPort")
        port.Text = "65536"
        client.Text = "abc"
        Dim shownNow = Answering(Sub()
                                     Raise(port, "OnLeave")
                                     Raise(client, "OnLeave")
                                 End Sub)
        Assert.Equal(Color.Red, port.BackColor)
        Assert.Equal(Color.Red, client.BackColor)
        Assert.Equal(2, shownNow.Count)
        Assert.False(form.IsIpValid("0.1.1.1"))
        Assert.True(form.IsPortValid(0))
    End Sub

    <Fact>
    Public Sub CL4_SaveWritesRegistryAndLocalFile()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "cl4_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "CL_Lokaal.Dat"), """a"",""b"",""c"",""d"",""e"",""f"",""g""")
        My.Computer.Registry.SetValue(RegKey, "DATADIR_CLIENT", dir)
        My.Computer.Registry.SetValue(RegKey, "SERVERDATA", "")
        Dim form As New MainAutoRun
        ' The data folder and CL_Lokaal.Dat are read when the window is activated.
        CallMember(form, "MainAutoRun_Activated", form, EventArgs.Empty)
        Field(Of TextBox)(form, "IPTxt").Text = "10.0.0.5"
        Field(Of TextBox)(form, "PortTxt").Text = "42000"
        Field(Of TextBox)(form, "DataClientPort").Text = "43000"
        Dim combo = Field(Of ComboBox)(form, "MyIPCombo")
        combo.SelectedIndex = combo.Items.Add("10.0.0.6")
        ' A red field refuses the save.
        Field(Of TextBox)(form, "PortTxt").BackColor = Color.Red
        CallMember(form, "OKButton_Click", form, EventArgs.Empty)
        Assert.Equal("", My.Computer.Registry.GetValue(RegKey, "SERVERDATA", ""))
        Field(Of TextBox)(form, "PortTxt").BackColor = Color.White
        CallMember(form, "OKButton_Click", form, EventArgs.Empty)
        Assert.Equal("10.0.0.5:42000", My.Computer.Registry.GetValue(RegKey, "SERVERDATA", ""))
        Assert.Equal("10.0.0.6:43000", My.Computer.Registry.GetValue(RegKey, "CLIENTDATA", ""))
        Assert.Equal(dir, My.Computer.Registry.GetValue(RegKey, "DATADIR_CLIENT", ""))
        Dim reread As New MainAutoRun
        CallMember(reread, "MainAutoRun_Activated", reread, EventArgs.Empty)
        Assert.Equal({"10.0.0.5", "42000", "c", "d", "e", "43000", "10.0.0.6"}, reread.LocalSettingList.ToArray())
    End Sub
End Class
