Imports CLStApp

Public Class CLStAppTests
    Private Const RegKey As String = "HKEY_CLASSES_ROOT\SHP8Plus\Registration"

    ' Mono posts every WinForms SynchronizationContext message to the thread of the first control
    ' made. These tests make forms on the test thread, which runs no message loop: made first, the
    ' client started later never got its socket callbacks. So the UI thread comes first.
    Public Sub New()
        OnUi(Sub() Return)
    End Sub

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
    ''' <summary>Shows the window as the program does (Load, then Activated) and waits for Load's end.</summary>
    Private Shared Function Opened() As MainAutoRun
        Dim form As MainAutoRun = Nothing
        OnUi(Sub()
                 form = New MainAutoRun
                 form.Show()
                 Raise(form, "OnActivated")
             End Sub)
        Return form
    End Function

    <Fact>
    Public Sub CL1_OpenFillsFieldsFromRegistryAndLocalFile()
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "cl1_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim mine = Net.Dns.GetHostEntry(Net.Dns.GetHostName()).AddressList.Where(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork).Select(Function(a) a.ToString()).ToList()
        IO.File.WriteAllText(IO.Path.Combine(dir, "CL_Lokaal.Dat"), """10.1.1.1"",""42000"",""c"",""d"",""e"",""43000"",""" & mine.Last() & """")
        My.Computer.Registry.SetValue(RegKey, "DATADIR_CLIENT", dir)
        My.Computer.Registry.SetValue(RegKey, "CLIENTDATA", "10.1.1.2:43001")
        My.Computer.Registry.SetValue(RegKey, "SERVERDATA", "10.1.1.3:42001")
        Dim form = Opened()
        Assert.Equal(dir, OnUi(Function() Field(Of TextBox)(form, "DirTb").Text))
        Assert.Equal("10.1.1.3", OnUi(Function() Field(Of TextBox)(form, "IPTxt").Text))
        Assert.Equal("42001", OnUi(Function() Field(Of TextBox)(form, "PortTxt").Text))
        Assert.Equal("43001", OnUi(Function() Field(Of TextBox)(form, "DataClientPort").Text))
        ' The local file's client IP wins over the registry's; the list holds this PC's IPv4s.
        Assert.Equal(mine.Last(), OnUi(Function() Field(Of ComboBox)(form, "MyIPCombo").Text))
        Assert.Equal(mine, OnUi(Function() Field(Of ComboBox)(form, "MyIPCombo").Items.Cast(Of String)().ToList()))
        OnUi(Sub() form.Close())
    End Sub

    <Fact>
    Public Sub CL3_ChosenFolderKeptAndSavedTo()
        Dim folders = {"cl3_old_", "cl3_new_"}.Select(Function(p) IO.Path.Combine(IO.Path.GetTempPath(), p & Guid.NewGuid().ToString("N"))).ToArray()
        For Each f In folders
            IO.Directory.CreateDirectory(f)
            IO.File.WriteAllText(IO.Path.Combine(f, "CL_Lokaal.Dat"), """10.1.1.1"",""42000"",""c"",""d"",""e"",""43000"",""10.1.1.9""")
        Next
        My.Computer.Registry.SetValue(RegKey, "DATADIR_CLIENT", folders(0))
        Dim form = Opened()
        Dim dirTb = Field(Of TextBox)(form, "DirTb")
        Dim choose = Sub(press As String)
                         OnUi(Sub()
                                  Dim dialog = Field(Of FolderBrowserDialog)(form, "FolderBrowserDialog1")
                                  ' The folder dialog is answered from a timer: the folder set, then OK or Cancel.
                                  Dim t As New Timer With {.Interval = 200}
                                  AddHandler t.Tick, Sub()
                                                         If Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible AndAlso f.Modal) Then
                                                             dialog.SelectedPath = folders(1)
                                                             Raise(Field(Of Button)(dialog, press), "OnClick")
                                                         End If
                                                     End Sub
                                  t.Start()
                                  Raise(Field(Of Button)(form, "NewDir"), "OnClick")
                                  t.Stop()
                                  ' The window is activated again after the dialog (and after a message box).
                                  Raise(form, "OnActivated")
                              End Sub)
                     End Sub
        choose("okButton")
        Assert.Equal(folders(1), OnUi(Function() dirTb.Text))
        choose("cancelButton")
        Assert.Equal(folders(1), OnUi(Function() dirTb.Text))
        OnUi(Sub()
                 Field(Of TextBox)(form, "IPTxt").Text = "10.2.2.2"
                 CallMember(form, "OKButton_Click", form, EventArgs.Empty)
             End Sub)
        Assert.Contains("10.2.2.2", IO.File.ReadAllText(IO.Path.Combine(folders(1), "CL_Lokaal.Dat")))
        Assert.DoesNotContain("10.2.2.2", IO.File.ReadAllText(IO.Path.Combine(folders(0), "CL_Lokaal.Dat")))
        Assert.Equal(folders(1), My.Computer.Registry.GetValue(RegKey, "DATADIR_CLIENT", ""))
    End Sub

    <Fact>
    Public Sub CL5_LoadRunsAudioInstallerIntoRegLabel()
        Dim form = Opened()
        Assert.Equal("Audio module : Registratie gelukt", OnUi(Function() Field(Of Label)(form, "RegLabel").Text))
        OnUi(Sub() form.Close())
        ' Without the installer beside the program the label says so.
        Dim exe = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(MainAutoRun).Assembly.Location), "install_VCX.exe")
        IO.File.Move(exe, exe & ".away")
        Try
            form = Opened()
            Assert.Equal("Audio module : Registratie niet gelukt", OnUi(Function() Field(Of Label)(form, "RegLabel").Text))
            OnUi(Sub() form.Close())
        Finally
            IO.File.Move(exe & ".away", exe)
        End Try
    End Sub
End Class
