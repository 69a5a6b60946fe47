Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' A loopback socket that plays the other side of the link (the server for the client's tests,
''' a client or an interface for the server's): it keeps every message it receives, one per
''' connection, decoded as the programs encode, and can send a message the way they do.
''' </summary>
Public Class Peer
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Listener As TcpListener

    Public Sub New(ip As String, port As Integer)
        Listener = New TcpListener(IPAddress.Parse(ip), port)
        Listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        Listener.Start()
        Dim t As New Thread(AddressOf Accept) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Accept()
        Try
            Do
                Dim client = Listener.AcceptTcpClient()
                Dim reader As New Thread(Sub() Receive(client)) With {.IsBackground = True}
                reader.Start()
            Loop
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Receive(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            stream.ReadTimeout = 2000
            Dim all As New IO.MemoryStream
            Dim buffer(65535) As Byte
            Try
                Do
                    Dim n = stream.Read(buffer, 0, buffer.Length)
                    If n <= 0 Then Exit Do
                    all.Write(buffer, 0, n)
                Loop
            Catch ex As Exception
            End Try
            If all.Length > 0 Then
                SyncLock Messages
                    Messages.Add(Encoding.Default.GetString(all.ToArray()))
                End SyncLock
            End If
        End Using
    End Sub

    ''' <summary>The messages so far whose command (first field) is the one given.</summary>
    Public Function Received(command As String) As List(Of String)
        SyncLock Messages
            Return Messages.Where(Function(m) m.Split(ChrW(255))(0) = command).ToList()
        End SyncLock
    End Function

    ''' <summary>Waits for a message with that command; Nothing after the timeout.</summary>
    Public Function WaitFor(command As String, Optional milliseconds As Integer = 30000) As String
        Dim stopAt = Date.Now.AddMilliseconds(milliseconds)
        Do
            Dim found = Received(command)
            If found.Count > 0 Then Return found.Last()
            Thread.Sleep(50)
        Loop While Date.Now < stopAt
        Return Nothing
    End Function

    ''' <summary>Sends one message on its own connection, as the programs do.</summary>
    Public Shared Sub Send(ip As String, port As Integer, text As String, Optional fromIp As String = Nothing)
        Using client = If(fromIp Is Nothing, New TcpClient(), New TcpClient(New IPEndPoint(IPAddress.Parse(fromIp), 0)))
            client.Connect(ip, port)
            Dim bytes = Encoding.Default.GetBytes(text)
            client.GetStream().Write(bytes, 0, bytes.Length)
            client.Client.Shutdown(SocketShutdown.Send)
            Dim buffer(4095) As Byte
            client.GetStream().ReadTimeout = 2000
            Try
                Do While client.GetStream().Read(buffer, 0, buffer.Length) > 0
                Loop
            Catch ex As Exception
            End Try
        End Using
    End Sub

    ''' <summary>A message in the wire format: fields joined by Chr(255).</summary>
    Public Shared Function Message(ParamArray fields() As String) As String
        Return String.Join(ChrW(255), fields)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Listener.Stop()
    End Sub
End Class
