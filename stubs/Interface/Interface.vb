' Stand-in for a network audio/relay interface (the device in the server's AudioStreamingGrid).
' It listens on the interface data port (44000) at a loopback address of its own and writes every
' frame it receives to standard output, one line each. The server and the client send one message
' per connection (SendToInt1/2 over TCP, Encoding.Default); a message is read until the sender
' closes or stays silent for half a second.
' Each line typed on standard input is taken as a frame ("I" + hex pairs + XOR checksum + "O") and
' sent to the server's data port, from this address, the way the server's ReceiveTimer_Tick reads
' interface replies: the data port, one more character (dropped by the server), Chr(254)Chr(254),
' then the frame.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Module Program

    Const DataPort As Integer = 44000

    Dim OwnIP As IPAddress
    Dim ServerIP As IPAddress
    Dim ServerPort As Integer = 42000

    Function Main(ByVal args As String()) As Integer
        If args.Length < 1 Or args.Length > 2 OrElse Not IPAddress.TryParse(args(0), OwnIP) Then
            Return Usage()
        End If
        ServerIP = IPAddress.Loopback
        If args.Length = 2 Then
            Dim parts As String() = args(1).Split(":"c)
            If parts.Length <> 2 OrElse Not IPAddress.TryParse(parts(0), ServerIP) OrElse Not Integer.TryParse(parts(1), ServerPort) Then
                Return Usage()
            End If
        End If

        Dim listener As New TcpListener(OwnIP, DataPort)
        listener.Start()
        Console.WriteLine("Interface: listening on " & OwnIP.ToString & ":" & DataPort & ", replies go to " & ServerIP.ToString & ":" & ServerPort)
        Dim acceptThread As New Thread(Sub() AcceptLoop(listener))
        acceptThread.IsBackground = True
        acceptThread.Start()

        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            line = line.Trim()
            If line <> "" Then SendToServer(line)
            line = Console.ReadLine()
        Loop
        listener.Stop()
        Return 0
    End Function

    Function Usage() As Integer
        Console.Error.WriteLine("Usage: mono Interface.exe <own loopback IP, e.g. 127.0.0.2> [server IP:port, default 127.0.0.1:42000]")
        Console.Error.WriteLine("Listens on <own IP>:" & DataPort & " and prints each frame received; each line typed is sent to the server as a frame.")
        Return 1
    End Function

    Sub AcceptLoop(ByVal listener As TcpListener)
        Do
            Dim client As TcpClient
            Try
                client = listener.AcceptTcpClient()
            Catch ex As SocketException
                Exit Sub
            End Try
            Dim t As New Thread(Sub() ReadMessage(client))
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

    ' Reads one message (until the peer closes or half a second of silence) and prints its frames.
    Sub ReadMessage(ByVal client As TcpClient)
        Dim received As New IO.MemoryStream()
        Using client
            client.ReceiveTimeout = 500
            Dim stream As NetworkStream = client.GetStream()
            Dim buffer(65535) As Byte
            Try
                Do
                    Dim n As Integer = stream.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    received.Write(buffer, 0, n)
                Loop
            Catch ex As IO.IOException
                ' Idle time-out or reset: the message ends here.
            End Try
        End Using
        PrintFrames(Encoding.Default.GetString(received.ToArray()))
    End Sub

    ' Frames may come joined (tabs are stripped by SendToInt), so each "I...O" frame gets its own
    ' line; any other text, such as "LIST03030", "END" or "BLINKLED1", is printed as it came.
    Sub PrintFrames(ByVal text As String)
        SyncLock Console.Out
            Dim rest As Integer = 0
            For Each m As Match In Regex.Matches(text, "I[0-9A-Fa-f]*O")
                PrintOther(text.Substring(rest, m.Index - rest))
                Console.WriteLine(m.Value)
                rest = m.Index + m.Length
            Next
            PrintOther(text.Substring(rest))
        End SyncLock
    End Sub

    Sub PrintOther(ByVal text As String)
        For Each piece As String In text.Split(New Char() {ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            Console.WriteLine(piece)
        Next
    End Sub

    ' One connection per message, from this interface's own address. The server echoes what it
    ' read; that is read and dropped before closing.
    Sub SendToServer(ByVal frame As String)
        Dim message As String = DataPort.ToString & ":" & Chr(254) & Chr(254) & frame
        Try
            Using client As New TcpClient(New IPEndPoint(OwnIP, 0))
                client.Connect(ServerIP, ServerPort)
                Dim stream As NetworkStream = client.GetStream()
                Dim bytes As Byte() = Encoding.Default.GetBytes(message)
                stream.Write(bytes, 0, bytes.Length)
                client.Client.Shutdown(SocketShutdown.Send)
                client.ReceiveTimeout = 1000
                Dim buffer(65535) As Byte
                Try
                    Do While stream.Read(buffer, 0, buffer.Length) > 0
                    Loop
                Catch ex As IO.IOException
                End Try
            End Using
            Console.Error.WriteLine("Interface: sent " & frame)
        Catch ex As SocketException
            Console.Error.WriteLine("Interface: could not send to " & ServerIP.ToString & ":" & ServerPort & ": " & ex.Message)
        End Try
    End Sub

End Module
