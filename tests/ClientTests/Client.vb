Imports BriviNo

''' <summary>
''' Starts the client once, as its start does (My.Forms' default Main shown on the UI thread),
''' with a fresh data folder and its registry settings, against a loopback peer in the server's
''' place.
''' </summary>
Public Module Client
    Public Const ServerIP As String = "127.0.0.1"
    Public Const ServerPort As Integer = 42000
    Public Const ClientPort As Integer = 43000
    Private Const RegKey As String = "HKEY_CLASSES_ROOT\SHP8Plus\Registration"

    Public Server As Peer
    Public DataFolder As String

    ''' <summary>The client's main window (started on first use).</summary>
    Public Function Main() As Main
        If Server Is Nothing Then
            DataFolder = IO.Path.Combine(IO.Path.GetTempPath(), "client_" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(DataFolder)
            My.Computer.Registry.SetValue(RegKey, "DATADIR_CLIENT", DataFolder)
            My.Computer.Registry.SetValue(RegKey, "SERVERDATA", ServerIP & ":" & ServerPort)
            My.Computer.Registry.SetValue(RegKey, "CLIENTDATA", ServerIP & ":" & ClientPort)
            My.Computer.Registry.SetValue(RegKey, "INTERFACE_TYPE", "NETWERK")
            Server = New Peer(ServerIP, ServerPort)
            OnUi(Sub() BriviNo.My.MyProject.Forms.Main.Show())
        End If
        Return OnUi(Function() BriviNo.My.MyProject.Forms.Main)
    End Function

    ''' <summary>The client's settings form (default instance).</summary>
    Public Function Config() As Config
        Main()
        Return OnUi(Function() BriviNo.My.MyProject.Forms.Config)
    End Function

    ''' <summary>Sends a server message to the client's data server.</summary>
    Public Sub FromServer(command As String, ParamArray args() As String)
        Main()
        Peer.Send(ServerIP, ClientPort, Peer.Message({command, ServerIP, CStr(ServerPort)}.Concat(args).ToArray()))
    End Sub
End Module
