' Stand-in for the third-party "Dart PowerTCP Sockets" component library (Dart.Sockets), which
' no package registry serves. Written from its callers in 002_BriviNo and 003_FENRIFENPlusServer,
' with only the members they use, on System.Net.Sockets. Text goes over the wire as
' Encoding.Default bytes, as the senders encode it.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace Dart.Sockets

    ' Callers test Closed (0) and connected (1).
    Public Enum ConnectionState
        Closed = 0
        Connected = 1
    End Enum

    ' Called on a worker thread with each connection the Server accepts.
    Public Delegate Sub ConnectThreadStart(tcp As Tcp, state As Object)

    ' Completion of ReadAsync / WriteAsync. A read that reaches end of stream or fails gives
    ' data Nothing (and closes the connection).
    Public Delegate Sub TcpCompletedCallback(tcp As TcpBase, data As Data, ex As Exception, state As Object)

    Public Class IPEndPoint
        Inherits System.Net.IPEndPoint

        ' An empty host means every local address.
        Public Sub New(host As String, port As Integer)
            MyBase.New(Resolve(host), port)
        End Sub

        Private Shared Function Resolve(host As String) As System.Net.IPAddress
            If String.IsNullOrEmpty(host) Then Return System.Net.IPAddress.Any
            Dim address As System.Net.IPAddress = Nothing
            If System.Net.IPAddress.TryParse(host, address) Then Return address
            Dim all As System.Net.IPAddress() = System.Net.Dns.GetHostAddresses(host)
            Return If(Array.Find(all, Function(a) a.AddressFamily = AddressFamily.InterNetwork), all(0))
        End Function
    End Class

    Public Class TcpSession
        Public ReadOnly Property RemoteEndPoint As System.Net.IPEndPoint

        Public Sub New(remoteEndPoint As System.Net.IPEndPoint)
            Me.RemoteEndPoint = remoteEndPoint
        End Sub
    End Class

    ' A segment of a caller's buffer that was read or written.
    Public Class Data
        Public ReadOnly Property Buffer As Byte()
        Public ReadOnly Property Offset As Integer
        Public ReadOnly Property Count As Integer

        Friend Sub New(buffer As Byte(), offset As Integer, count As Integer)
            Me.Buffer = buffer
            Me.Offset = offset
            Me.Count = count
        End Sub

        Public Overrides Function ToString() As String
            Return Encoding.Default.GetString(Buffer, Offset, Count)
        End Function
    End Class

    ' Runs callbacks and events on the thread of a SynchronizingObject. The thread that set the
    ' object is remembered with its SynchronizationContext, so this also works for a form whose
    ' window handle does not exist yet (BriviNo starts its server before Config is ever shown).
    Friend Class EventThread
        Private ReadOnly _target As ISynchronizeInvoke
        Private ReadOnly _context As SynchronizationContext
        Private ReadOnly _thread As Thread

        Public Sub New(target As ISynchronizeInvoke)
            _target = target
            _context = SynchronizationContext.Current
            _thread = Thread.CurrentThread
        End Sub

        Public Sub Run(action As Action)
            If _target Is Nothing OrElse Thread.CurrentThread Is _thread Then
                action()
            ElseIf _context IsNot Nothing Then
                _context.Post(Sub(o) action(), Nothing)
            ElseIf _target.InvokeRequired Then
                _target.BeginInvoke(action, Nothing)
            Else
                action()
            End If
        End Sub
    End Class

    Public Class TcpBase
        Inherits Component

        Private _socket As Socket
        Private _sync As ISynchronizeInvoke
        Friend CallbackThread As New EventThread(Nothing)
        Friend Server As Server

        Public Property SynchronizingObject As ISynchronizeInvoke
            Get
                Return _sync
            End Get
            Set(value As ISynchronizeInvoke)
                _sync = value
                CallbackThread = New EventThread(value)
            End Set
        End Property

        Public ReadOnly Property State As ConnectionState
        Public ReadOnly Property RemoteEndPoint As System.Net.IPEndPoint
        Public ReadOnly Property ConnectTime As DateTime

        Friend Sub Attach(socket As Socket)
            _RemoteEndPoint = CType(socket.RemoteEndPoint, System.Net.IPEndPoint)
            _ConnectTime = DateTime.Now
            _socket = socket
            _State = ConnectionState.Connected
        End Sub

        Protected ReadOnly Property ConnectedSocket As Socket
            Get
                Dim s As Socket = _socket
                If s Is Nothing Then Throw New InvalidOperationException("The connection is closed.")
                Return s
            End Get
        End Property

        Public Sub ReadAsync(buffer As Byte(), offset As Integer, count As Integer, callback As TcpCompletedCallback, state As Object)
            Dim s As Socket = ConnectedSocket
            s.BeginReceive(buffer, offset, count, SocketFlags.None,
                Sub(ar)
                    Dim n As Integer = 0
                    Dim err As Exception = Nothing
                    Try
                        n = s.EndReceive(ar)
                    Catch ex As Exception
                        err = ex
                    End Try
                    Dim data As Data = Nothing
                    If n > 0 Then data = New Data(buffer, offset, n) Else Close()
                    CallbackThread.Run(Sub() callback(Me, data, err, state))
                End Sub, Nothing)
        End Sub

        Public Sub WriteAsync(buffer As Byte(), offset As Integer, count As Integer, callback As TcpCompletedCallback, state As Object)
            Dim s As Socket = ConnectedSocket
            s.BeginSend(buffer, offset, count, SocketFlags.None,
                Sub(ar)
                    Dim err As Exception = Nothing
                    Try
                        s.EndSend(ar)
                    Catch ex As Exception
                        err = ex
                        Close()
                    End Try
                    CallbackThread.Run(Sub() callback(Me, New Data(buffer, offset, count), err, state))
                End Sub, Nothing)
        End Sub

        Public Sub Close()
            Dim s As Socket
            SyncLock Me
                s = _socket
                _socket = Nothing
                If s Is Nothing Then Return
                _State = ConnectionState.Closed
            End SyncLock
            s.Close()
            If Server IsNot Nothing Then Server.Removed(Me)
        End Sub
    End Class

    Public Class SocketOptions
        Public Property KeepAliveTime As UInteger
        Public Property KeepAliveInterval As UInteger
        Public Property SendBufferSize As Integer
        Public Property SendTimeout As Integer

        ' Zero leaves the system default.
        Friend Sub ApplyTo(s As Socket)
            If SendBufferSize > 0 Then s.SendBufferSize = SendBufferSize
            If SendTimeout > 0 Then s.SendTimeout = SendTimeout
            If KeepAliveTime > 0 AndAlso KeepAliveInterval > 0 Then
                Dim values(11) As Byte
                BitConverter.GetBytes(1UI).CopyTo(values, 0)
                BitConverter.GetBytes(KeepAliveTime).CopyTo(values, 4)
                BitConverter.GetBytes(KeepAliveInterval).CopyTo(values, 8)
                s.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.KeepAlive, True)
                s.IOControl(IOControlCode.KeepAliveValues, values, Nothing)
            End If
        End Sub
    End Class

    Public Class Tcp
        Inherits TcpBase

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property SocketOption As New SocketOptions

        ' Connects synchronously; throws when the connection cannot be made.
        Public Sub Connect(session As TcpSession)
            Close()
            Dim s As New Socket(session.RemoteEndPoint.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            Try
                SocketOption.ApplyTo(s)
                s.Connect(session.RemoteEndPoint)
            Catch
                s.Close()
                Throw
            End Try
            Attach(s)
        End Sub

        Public Sub Write(text As String)
            Dim bytes As Byte() = Encoding.Default.GetBytes(text)
            ConnectedSocket.Send(bytes)
        End Sub
    End Class

    ' What a connection was when it opened or closed.
    Public Class ConnectionInfo
        Public ReadOnly Property State As ConnectionState
        Public ReadOnly Property RemoteEndPoint As System.Net.IPEndPoint
        Public ReadOnly Property ConnectTime As DateTime

        Friend Sub New(tcp As TcpBase)
            State = tcp.State
            RemoteEndPoint = tcp.RemoteEndPoint
            ConnectTime = tcp.ConnectTime
        End Sub
    End Class

    Public Class ConnectionsChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Connection As ConnectionInfo

        Friend Sub New(connection As ConnectionInfo)
            Me.Connection = connection
        End Sub
    End Class

    Public Class ErrorEventArgs
        Inherits EventArgs
        Public ReadOnly Property Exception As Exception

        Friend Sub New(exception As Exception)
            Me.Exception = exception
        End Sub
    End Class

    Public Class Server
        Inherits Component

        Private _listener As Socket
        Private _sync As ISynchronizeInvoke
        Private _events As New EventThread(Nothing)
        Private ReadOnly _connections As New List(Of Tcp)

        ' Raised when a connection opens (State Connected) and when it closes (State Closed).
        Public Event ConnectionsChanged As EventHandler(Of ConnectionsChangedEventArgs)
        ' Raised when accepting fails or a ConnectThreadStart throws (that connection is closed).
        Public Event [Error] As EventHandler(Of ErrorEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Backlog As Integer = 5

        ' Events, and the callbacks of accepted connections, run on this object's thread.
        Public Property SynchronizingObject As ISynchronizeInvoke
            Get
                Return _sync
            End Get
            Set(value As ISynchronizeInvoke)
                _sync = value
                _events = New EventThread(value)
            End Set
        End Property

        ' The listening socket; Nothing until Start and after Close or Abort.
        Public ReadOnly Property Socket As Socket
            Get
                Return _listener
            End Get
        End Property

        Public Sub Start(connected As ConnectThreadStart, localEndPoint As System.Net.IPEndPoint, state As Object)
            Dim listener As New Socket(localEndPoint.AddressFamily, SocketType.Stream, ProtocolType.Tcp)
            Try
                listener.Bind(localEndPoint)
                listener.Listen(Backlog)
            Catch
                listener.Close()
                Throw
            End Try
            _listener = listener
            Dim t As New Thread(Sub() AcceptLoop(listener, connected, state))
            t.IsBackground = True
            t.Start()
        End Sub

        Private Sub AcceptLoop(listener As Socket, connected As ConnectThreadStart, state As Object)
            Do
                Dim s As Socket
                Try
                    s = listener.Accept()
                Catch ex As Exception
                    If _listener IsNot listener Then Return ' closed by Close or Abort
                    OnError(ex)
                    Continue Do
                End Try
                Dim client As New Tcp()
                client.CallbackThread = _events
                client.Server = Me
                client.Attach(s)
                SyncLock _connections
                    _connections.Add(client)
                End SyncLock
                OnConnectionsChanged(client)
                ThreadPool.QueueUserWorkItem(
                    Sub()
                        Try
                            connected(client, state)
                        Catch ex As Exception
                            client.Close()
                            OnError(ex)
                        End Try
                    End Sub)
            Loop
        End Sub

        Friend Sub Removed(client As Tcp)
            SyncLock _connections
                _connections.Remove(client)
            End SyncLock
            OnConnectionsChanged(client)
        End Sub

        Private Sub OnConnectionsChanged(client As Tcp)
            Dim e As New ConnectionsChangedEventArgs(New ConnectionInfo(client))
            _events.Run(Sub() RaiseEvent ConnectionsChanged(Me, e))
        End Sub

        Private Sub OnError(ex As Exception)
            Dim e As New ErrorEventArgs(ex)
            _events.Run(Sub() RaiseEvent [Error](Me, e))
        End Sub

        ' Stops listening; open connections stay open.
        Public Sub Close()
            Dim listener As Socket = _listener
            _listener = Nothing
            If listener IsNot Nothing Then listener.Close()
        End Sub

        ' Stops listening and closes every open connection.
        Public Sub Abort()
            Close()
            Dim all As Tcp()
            SyncLock _connections
                all = _connections.ToArray()
            End SyncLock
            For Each client As Tcp In all
                client.Close()
            Next
        End Sub
    End Class

End Namespace
