Imports BriviNo

''' <summary>
''' Starts the client once, as its start does (My.Forms' default Main shown on the UI thread),
''' with a fresh data folder and its registry settings, against a loopback peer in the server's
''' place.
''' </summary>
Public Module Client
    Public Const ServerIP As String = "127.0.0.1"
    ' TEST_PORT_OFFSET lets two runs share a machine.
    Public ReadOnly ServerPort As Integer = 42000 + CInt(Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET")))
    Public ReadOnly ClientPort As Integer = 43000 + CInt(Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET")))
    Private Const RegKey As String = "HKEY_CLASSES_ROOT\SHP8Plus\Registration"

    Public Server As Peer
    Public DataFolder As String

    ''' <summary>The client's main window (started on first use).</summary>
    Public Function Main() As Main
        ' Each test queues its own dialog answers; none carries over from an earlier test.
        SyncLock Dialogs
            Dialogs.Clear()
        End SyncLock
        Return Started()
    End Function

    Private Function Started() As Main
        If Server Is Nothing Then
            DataFolder = IO.Path.Combine(IO.Path.GetTempPath(), "client_" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(DataFolder)
            My.Computer.Registry.SetValue(RegKey, "DATADIR_CLIENT", DataFolder)
            My.Computer.Registry.SetValue(RegKey, "SERVERDATA", ServerIP & ":" & ServerPort)
            My.Computer.Registry.SetValue(RegKey, "CLIENTDATA", ServerIP & ":" & ClientPort)
            My.Computer.Registry.SetValue(RegKey, "INTERFACE_TYPE", "NETWERK")
            Server = New Peer(ServerIP, ServerPort)
            AddCustomSound()
            OnUi(Sub() BriviNo.My.MyProject.Forms.Main.Show())
        End If
        Return OnUi(Function() BriviNo.My.MyProject.Forms.Main)
    End Function

    ''' <summary>The custom sound the start converts (B24), in the program's folder.</summary>
    Public ReadOnly CustomSound As String = IO.Path.Combine(Application.StartupPath, "Geluiden", "Aangepaste Geluiden", "test" & ClientPort & ".wav")

    ' A 0.1 s silent wav for the start to convert, and Lame.exe (Debian's lame) in the working
    ' folder, where the start finds it, as the README's start command links it beside the program.
    ' A sound of that name converted at an earlier start is still there.
    Private Sub AddCustomSound()
        IO.File.Delete(IO.Path.ChangeExtension(CustomSound, ".mp3"))
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(CustomSound))
        IO.File.WriteAllText(IO.Path.ChangeExtension(CustomSound, ".wavorg"), "earlier")
        Using w As New IO.BinaryWriter(IO.File.Create(CustomSound))
            w.Write(Text.Encoding.ASCII.GetBytes("RIFF")) : w.Write(36 + 1600) : w.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(16000) : w.Write(CShort(2)) : w.Write(CShort(16))
            w.Write(Text.Encoding.ASCII.GetBytes("data")) : w.Write(1600) : w.Write(New Byte(1599) {})
        End Using
        Process.Start("sh", "-c 'ln -sf ""$(command -v lame)"" Lame.exe'").WaitForExit()
    End Sub

    ''' <summary>The client's settings form (default instance).</summary>
    Public Function Config() As Config
        Started()
        Return OnUi(Function() BriviNo.My.MyProject.Forms.Config)
    End Function

    ''' <summary>Sends a server message to the client's data server.</summary>
    Public Sub FromServer(command As String, ParamArray args() As String)
        Dim ip = Config().MyIPCombo.Text
        Peer.Send(ip, ClientPort, Peer.Message({command, ServerIP, CStr(ServerPort)}.Concat(args).ToArray()))
    End Sub
End Module
