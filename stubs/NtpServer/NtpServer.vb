' Stand-in for the time server (NTP) that the server's GetNTPTime asks, at the address in its
' TimeserverTxt field, on the standard NTP port 123. It answers SNTP requests on UDP from this
' machine's clock: a 48-byte reply, leap indicator 0, version as asked, mode 4 (server), stratum 2,
' reference, receive and transmit times from DateTime.UtcNow, originate time = the client's
' transmit time.
Imports System.Net
Imports System.Net.Sockets

Module Program

    ' NTP counts seconds from 1 January 1900 (UTC).
    ReadOnly NtpEpoch As New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)

    Function Main(ByVal args As String()) As Integer
        Dim address As IPAddress = Nothing
        Dim port As Integer = 123
        If args.Length < 1 Or args.Length > 2 OrElse Not IPAddress.TryParse(args(0), address) Then Return Usage()
        If args.Length = 2 AndAlso Not (Integer.TryParse(args(1), port) AndAlso port > 0 AndAlso port < 65536) Then Return Usage()

        Dim udp As New UdpClient(New IPEndPoint(address, port))
        Console.WriteLine("NtpServer: answering on " & address.ToString & ":" & port & " (UDP)")
        Do
            Dim remote As New IPEndPoint(IPAddress.Any, 0)
            Dim request As Byte() = udp.Receive(remote)
            Dim received As DateTime = DateTime.UtcNow
            If request.Length < 48 Then Continue Do

            Dim reply(47) As Byte
            Dim version As Integer = (request(0) >> 3) And 7
            If version = 0 Then version = 4
            reply(0) = CByte((version << 3) Or 4)   ' leap indicator 0, version, mode 4 (server)
            reply(1) = 2                            ' stratum 2
            reply(2) = request(2)                   ' poll interval as asked
            reply(3) = &HEC                         ' precision about 2^-20 s
            ' Root delay and root dispersion stay 0; reference id: 127.0.0.1.
            reply(12) = 127 : reply(15) = 1
            WriteTimestamp(reply, 16, received)              ' reference
            Array.Copy(request, 40, reply, 24, 8)            ' originate = client's transmit
            WriteTimestamp(reply, 32, received)              ' receive
            WriteTimestamp(reply, 40, DateTime.UtcNow)       ' transmit
            udp.Send(reply, reply.Length, remote)
            Console.WriteLine("NtpServer: " & remote.ToString & " asked, answered " & received.ToString("yyyy-MM-dd HH:mm:ss.fff") & " UTC")
        Loop
    End Function

    Function Usage() As Integer
        Console.Error.WriteLine("Usage: mono NtpServer.exe <address, e.g. 127.0.0.3> [UDP port, default 123]")
        Return 1
    End Function

    ' Writes a 64-bit NTP timestamp (32-bit seconds, 32-bit fraction, big-endian).
    Sub WriteTimestamp(ByVal buffer As Byte(), ByVal offset As Integer, ByVal time As DateTime)
        Dim ticks As Long = (time - NtpEpoch).Ticks
        Dim seconds As ULong = CULng(ticks \ TimeSpan.TicksPerSecond)
        Dim fraction As ULong = CULng((ticks Mod TimeSpan.TicksPerSecond) * 4294967296L \ TimeSpan.TicksPerSecond)
        Dim value As ULong = (seconds << 32) Or fraction
        For i As Integer = 7 To 0 Step -1
            buffer(offset + i) = CByte(value And &HFFUL)
            value >>= 8
        Next
    End Sub

End Module
