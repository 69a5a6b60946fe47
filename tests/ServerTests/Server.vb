Imports FENRIFEN_Plus_Server

''' <summary>
''' Starts the server once, as its start does (My.Forms' default Config shown on the UI thread).
''' Its data files sit beside the program; a test writes what it needs there before the first
''' call. The licence check stays in force: tests that need the server past it clear DemoMode
''' themselves (Behind).
''' </summary>
Public Module Server
    ''' <summary>The server's main form (started on first use).</summary>
    Public Function Form() As Config
        Return OnUi(Function()
                        Dim f = FENRIFEN_Plus_Server.My.MyProject.Forms.Config
                        If Not f.Visible Then
                            ' TEST_PORT_OFFSET lets two runs share a machine.
                            f.DataServerPort.Text = (42000 + Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET"))).ToString
                            f.Show()
                        End If
                        Return f
                    End Function)
    End Function

    ''' <summary>The folder the server reads its data files from.</summary>
    Public ReadOnly Property Folder As String
        Get
            Return IO.Path.GetDirectoryName(GetType(Config).Assembly.Location)
        End Get
    End Property

    ''' <summary>The test's own step past the licence check.</summary>
    Public Sub Behind()
        Form()
        BriviNo.Variables.DemoMode = False
    End Sub

    ''' <summary>Sends a client message to the server's data server.</summary>
    Public Sub FromClient(command As String, clientIp As String, clientPort As Integer, ParamArray args() As String)
        Dim f = Form()
        Dim ip = OnUi(Function() f.MyIPCombo.Text)
        Dim port = OnUi(Function() CInt(Val(f.DataServerPort.Text)))
        Peer.Send(ip, port, Peer.Message({command, clientIp, CStr(clientPort)}.Concat(args).ToArray()), clientIp)
    End Sub
End Module
