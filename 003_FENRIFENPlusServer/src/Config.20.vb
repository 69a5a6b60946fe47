Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.ServiceProcess
Imports System.Text

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Milliseconds SendTCPClient waits for a connection before it gives up.
    ''' </summary>
    Public ConnectTimeout As Integer = 1000

    ''' <summary>
    ''' Sends frames to interface 1: over SerialPort1 in serial mode, or over TCP to grid row 0
    ''' (when marked active) in network mode. Tab characters between frames are stripped first.
    ''' </summary>
    Public Sub SendToInt1(ByVal data As String)
        SendToInt(data, SerialPort1, 0)
    End Sub

    ''' <summary>
    ''' Same as SendToInt1, for interface 2 (SerialPort2, grid row 1).
    ''' </summary>
    Public Sub SendToInt2(ByVal data As String)
        SendToInt(data, SerialPort2, 1)
    End Sub

    Private Sub SendToInt(ByVal data As String, ByVal Port As IO.Ports.SerialPort, ByVal Row As Integer)
        data = Replace(data, Chr(9), "")
        If SerieleRadio.Checked = True Then
            Try
                If Port.IsOpen Then Port.Write(data)
            Catch ex As Exception
            End Try
        ElseIf NetwerkRadio.Checked = True Then
            If AudioStreamingGrid.Item("AudioIntActive", Row).Value = False Then Exit Sub
            SendTCPClient(CType(AudioStreamingGrid.Item("AudioIntIP", Row).Value, String), CType(AudioStreamingGrid.Item("AudioIntDataPort", Row).Value, Integer), data)
        End If
    End Sub

    ''' <summary>
    ''' One connection per message: connects within ConnectTimeout ms (pumping messages on the UI
    ''' thread), waits 50 ms, writes the text in the system code page and closes. False when it
    ''' could not send.
    ''' </summary>
    Public Function SendTCPClient(ByVal IP As String, ByVal Port As Integer, ByVal Text As String) As Boolean
        StillSending = True
        Dim clientSocket As New TcpClient()
        clientSocket.SendBufferSize = 512000
        Try
            clientSocket.BeginConnect(IP, Port, Nothing, clientSocket)
            Dim dt As DateTime = Now.AddMilliseconds(ConnectTimeout)
            Do While dt > Now And Not clientSocket.Connected
                DoEventsOnUi()
            Loop
            If Not clientSocket.Connected Then Return False
            Dim serverStream As NetworkStream = clientSocket.GetStream()
            Dim outStream As Byte() = Encoding.Default.GetBytes(Text)
            dt = Now.AddMilliseconds(50)
            Do While dt > Now
                DoEventsOnUi()
            Loop
            serverStream.Write(outStream, 0, outStream.Length)
            serverStream.Flush()
            serverStream.Close()
            Return True
        Catch ex As Exception
            Return False
        Finally
            clientSocket.Close()
            StillSending = False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same steps as SendTCPClient.
    ''' </summary>
    Public Function SendTCPClient2(ByVal IP As String, ByVal Port As Integer, ByVal Text As String) As Boolean
        Return SendTCPClient(IP, Port, Text)
    End Function

    ''' <summary>
    ''' Binary digits of the value, without leading zeros: the client's conversion.
    ''' </summary>
    Public Function IntToBin(ByVal intValue As Integer) As String
        Return BriviNo.Main.IntToBin(intValue)
    End Function

    Public Function BinToDec(ByVal ans As String) As Double
        Dim rtn As Double = 0
        For pos As Integer = 0 To ans.Length - 1
            If ans(pos) <> "0"c And ans(pos) <> "1"c Then
                MessageBox.Show("Incorrect entry.  ")
                Return 0
            End If
            rtn = rtn * 2 + If(ans(pos) = "1"c, 1, 0)
        Next
        Return rtn
    End Function

    ''' <summary>
    ''' Reverses the client's EncryptString128Bit: Base64 of Rijndael (CBC) with the key padded
    ''' with "X" to 32 ASCII characters. Null characters are stripped; a wrong key gives "".
    ''' </summary>
    Public Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim bytKey() As Byte = Encoding.ASCII.GetBytes(Strings.Left(vstrDecryptionKey & StrDup(32, "X"), 32))
        Try
            Using lobjRijndaelManaged As New RijndaelManaged,
                  lobjCryptoStream As New CryptoStream(New MemoryStream(Convert.FromBase64String(vstrStringToBeDecrypted)), lobjRijndaelManaged.CreateDecryptor(bytKey, bytIV), CryptoStreamMode.Read),
                  Reader As New StreamReader(lobjCryptoStream, Encoding.ASCII)
                Return Replace(Reader.ReadToEnd(), Chr(0), "")
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Waits Msec milliseconds while pumping messages.
    ''' </summary>
    Private Function WaitDoevents(ByVal Msec As Integer) As Integer
        Dim Time2Wait As Date = Now.AddMilliseconds(Msec)
        Do While Time2Wait > Now
            Application.DoEvents()
        Loop
        Return 0
    End Function

    ''' <summary>
    ''' Licence key: KeyFormat with each "&amp;" replaced by a character of ValidChars chosen by
    ''' the SHA-256 hash of Seed and Name (the hash is hashed again when more characters are
    ''' needed); other characters of the format are kept. The same inputs give the same key.
    ''' </summary>
    Private Function CreateKey(ByVal Seed As String, ByVal Name As String, ByVal KeyFormat As String, ByVal ValidChars As String) As String
        Dim Key As New StringBuilder
        Using Sha As New SHA256Managed
            Dim Hash As Byte() = Sha.ComputeHash(Encoding.UTF8.GetBytes(Seed & Chr(0) & Name))
            Dim Used As Integer = 0
            For Each c As Char In KeyFormat
                If c = "&"c Then
                    If Used = Hash.Length Then Hash = Sha.ComputeHash(Hash) : Used = 0
                    Key.Append(ValidChars(Hash(Used) Mod ValidChars.Length))
                    Used += 1
                Else
                    Key.Append(c)
                End If
            Next
        End Using
        Return Key.ToString
    End Function

    ''' <summary>
    ''' ProcessorId of the first processor from WMI, or "" when none can be read. Runs from a field
    ''' initializer, before the controls exist.
    ''' </summary>
    Private Function GetCPUId() As String
        Return ReadWmi("SELECT ProcessorId FROM Win32_Processor", "ProcessorId")
    End Function

    ''' <summary>
    ''' SerialNumber of disk 0 from WMI, or "" when none can be read.
    ''' </summary>
    Private Function GetHDSerial() As String
        Return ReadWmi("SELECT SerialNumber FROM Win32_DiskDrive WHERE Index = 0", "SerialNumber")
    End Function

    Private Function ReadWmi(ByVal Query As String, ByVal PropertyName As String) As String
        Try
            Using Searcher As New ManagementObjectSearcher(Query)
                For Each Obj As ManagementObject In Searcher.Get()
                    Dim Value As String = Trim(Convert.ToString(Obj(PropertyName)))
                    If Value <> "" Then Return Value
                Next
            End Using
        Catch ex As Exception
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Asks the time servers in NTPListBox in turn (SNTP, UDP port 123, 3 s each). The first
    ''' answer sets NTPTime, CurrentNTP and the clock, shows them, and sends TimeString to the
    ''' clients. Runs on NTPBackgroundWorker, so the form work is invoked on the form's thread.
    ''' </summary>
    Private Sub GetNTPTime()
        Dim Servers As New List(Of String)
        For Each Item As Object In NTPListBox.Items
            If Trim(CStr(Item)) <> "" Then Servers.Add(Trim(CStr(Item)))
        Next
        For Each Server As String In Servers
            Try
                Dim Request(47) As Byte
                Request(0) = &H1B ' leap indicator 0, version 3, mode 3 (client)
                Using Udp As New UdpClient()
                    Udp.Client.ReceiveTimeout = 3000
                    Udp.Connect(Server, 123)
                    Udp.Send(Request, Request.Length)
                    Dim Remote As New IPEndPoint(IPAddress.Any, 0)
                    Dim Reply As Byte() = Udp.Receive(Remote)
                    If Reply.Length < 48 Then Continue For
                    ' Transmit time at byte 40: seconds and 2^-32 fractions since 1-1-1900 UTC.
                    Dim Seconds As Double = 0, Fraction As Double = 0
                    For i As Integer = 0 To 3
                        Seconds = Seconds * 256 + Reply(40 + i)
                        Fraction = Fraction * 256 + Reply(44 + i)
                    Next
                    If Seconds = 0 Then Continue For
                    NTPTime = New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddSeconds(Seconds + Fraction / 4294967296.0).ToLocalTime()
                End Using
                CurrentNTP = Server
                Today = NTPTime
                TimeOfDay = NTPTime
                Me.Invoke(New MethodInvoker(Sub()
                                                LastSync.Text = Format(NTPTime, "dd-MM-yy  HH:mm:ss")
                                                TimeserverTxt.Text = CurrentNTP
                                                SendTimeToAll()
                                            End Sub))
                Exit Sub
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' True when the Windows service exists and is running; False otherwise, also where there
    ''' are no services (Mono).
    ''' </summary>
    Private Function CheckIfServiceIsRunning(ByVal ServiceName As String) As Boolean
        Try
            Using Service As New ServiceController(ServiceName)
                Return Service.Status = ServiceControllerStatus.Running
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
