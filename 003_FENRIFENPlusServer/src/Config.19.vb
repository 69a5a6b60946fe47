Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.ServiceProcess
Imports Microsoft.Win32
Imports System.Management
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO.Ports
Imports System.Text
Imports System.Text.UTF8Encoding
Imports System.Drawing.Graphics

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on each tick of ReceiveTimer and drains NetwStringQueue on the UI thread. Each queued
    ''' string is split into the sender part and a Chr(255)-separated field list, then dispatched on
    ''' its first field. Most handlers loop back for the next message only when the queue is still
    ''' non-empty. An exception in any handler is logged and ends the tick. The rest of the queue is
    ''' then handled on later ticks.
    ''' </summary>
    Private Sub ReceiveTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceiveTimer.Tick
        ' Each pass handles one dequeued message. The loop repeats only through a Continue While,
        ' and the Exit While near the end otherwise stops it after a single message.
        While True
        Try
            If DemoMode = True Then
                ' The timer still runs, so the watchdog's self-test counts it, as SerialTimer does.
                If NetwStringQueue.Count <> 0 Then WatchdogCounter1 = 1
                NetwStringQueue.Clear()

                ' Leaving the loop here, not returning, still reaches the DoEvents and timer
                ' re-enable at the end of the method.
                Exit While
            Else
            End If

            ' These locals are declared inside the loop, so every message starts with fresh
            ' arrays. Nothing parsed from the previous message leaks into the next one.
            Dim a3 As String = ""
            Dim s_Items() As String = Nothing
            Dim strs() As String = Nothing
            Dim result6 As Object = Nothing

            If NetwStringQueue.Count <> 0 Then
                ' The watchdog counter is set for every real message taken from the queue,
                ' matching the demo-mode branch above.
                WatchdogCounter1 = 1
                a3 = NetwStringQueue.Dequeue
                ' Label13 shows how many messages are still waiting. Refresh and DoEvents repaint
                ' it at once, even while a long batch keeps the UI thread busy.
                Label13.Text = NetwStringQueue.Count.ToString
                Label13.Refresh()
                Application.DoEvents()
                s_Items = Nothing
                strs = Nothing
                ' A message is expected as sender part, three Chr(255) characters, then the
                ' payload. For example, "X" + ÿÿÿ + "ConfigAcces"ÿ"X"ÿ"5000"ÿ"True"ÿ"name" gives
                ' strs(0) = "X" and strs(1) = the payload. Without that separator strs(1) does not
                ' exist, and the resulting exception is caught and logged below.
                strs = Split(a3, Chr(255) + Chr(255) + Chr(255))
                ' s_Items(0) is the command name, and s_Items(1) and s_Items(2) are the sender's
                ' IP and data port. Every client lookup below matches these against ClientGrid.
                ' From s_Items(3) on, the fields depend on the command.
                s_Items = Split(strs(1), Chr(255))
                ' In network mode, messages from the two audio interfaces configured in
                ' AudioStreamingGrid rows 0 and 1 are forwarded to the serial queues. Which
                ' interface is decided by comparing strs(0) with the row's IP.
                If NetwerkRadio.Checked = True Then



                    ' VB's And evaluates both sides, so both grid cells are read even when the row
                    ' is inactive.
                    If AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And strs(0) = AudioStreamingGrid.Item("AudioIntIP", 0).Value Then
                        ' The payload of an interface message is split on a double Chr(254). The
                        ' part before it carries the port, and the part after it is the data
                        ' forwarded to the queue.
                        Dim strs3() As String = Split(strs(1), Chr(254) + Chr(254))
                        ' The last character of the port part is dropped before comparing with the
                        ' configured data port. For example, "5000" plus one trailing character
                        ' becomes "5000". An empty port part makes the length -1, which makes
                        ' Strings.Left throw, and that is caught below.
                        If Strings.Left(strs3(0), Len(strs3(0)) - 1) = AudioStreamingGrid.Item("AudioIntDataPort", 0).Value Then
                            Ser1Queue.Enqueue(strs3(1))
                        Else
                        End If
                        ' When the queue is empty, the message is not re-dispatched as an
                        ' interface message. It falls through to the command checks below with its
                        ' own s_Items.
                        If NetwStringQueue.Count > 0 Then
                            Continue While
                        Else
                        End If

                    Else
                    End If
                    ' Same routing as row 0, but for the second interface, whose data goes to
                    ' Ser2Queue.
                    If AudioStreamingGrid.Item("AudioIntActive", 1).Value = True And strs(0) = AudioStreamingGrid.Item("AudioIntIP", 1).Value Then
                        Dim strs3() As String = Split(strs(1), Chr(254) + Chr(254))
                        If Strings.Left(strs3(0), Len(strs3(0)) - 1) = AudioStreamingGrid.Item("AudioIntDataPort", 1).Value Then
                            Ser2Queue.Enqueue(strs3(1))
                        Else
                        End If
                        If NetwStringQueue.Count > 0 Then
                            Continue While
                        Else
                        End If

                    Else

                    End If
                Else
                End If


                ' Any message that is not the communication-test string ends the self-test period.
                ' The log line is written only on the first such message, while the flag is still
                ' set.
                If InStr(a3, "ComTest" + Chr(9) + "TALNODEX") = 0 Then
                    If StartSelftestPeriod = True Then
                        DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Communicatie test periode beëindigd" + vbNewLine + DataRecieveTxt.Text
                    Else

                    End If
                    StartSelftestPeriod = False
                Else
                End If

                ' ClientActive carries a status in s_Items(3) and a per-client state string in
                ' s_Items(5), indexed by client position. Any status other than ClientTrue or
                ' ClientFalse is ignored.
                If s_Items(0) = "ClientActive" Then
                    If s_Items(3) = "ClientTrue" Or s_Items(3) = "ClientFalse" Then
                        ' result5 starts True and is cleared by any change that the other clients
                        ' must hear about. A False value triggers the broadcast after the loop.
                        Dim result5 As Boolean = True
                        Dim client As Integer = 0
                        ' Only client rows 0 to 3 are checked here, whatever ClientGrid.RowCount
                        ' is. Every matching row is processed, because the loop does not stop at
                        ' the first match.
                        Do While client <= 3
                            If ClientGrid.Item("CLIPAdres", client).Value = s_Items(1) And ClientGrid.Item("CLDataPort", client).Value = s_Items(2) Then

                                If s_Items(3) = "ClientTrue" Then
                                    If ClientGrid.Item("CLActive", client).Value = True Then
                                        ' An active client gets a timer value of 30, and an
                                        ' inactive one gets 0. The value is refreshed each time
                                        ' the client reports ClientTrue.
                                        ClientActiveTimer(client) = 30
                                    Else
                                        ClientActiveTimer(client) = 0
                                    End If
                                    ' The character at position client+1 of s_Items(5) is that
                                    ' client's state. For example, with s_Items(5) = "1020",
                                    ' client 2 reads "2" and its timer is reset below. Client 1
                                    ' reads "0", so if active it gets all data sent.
                                    If Mid(s_Items(5), client + 1, 1) = "0" And ClientGrid.Item("CLActive", client).Value = True Then

                                        SendAllData(client)
                                        result5 = False
                                    Else
                                    End If
                                    If Mid(s_Items(5), client + 1, 1) = "2" Then
                                        ClientActiveTimer(client) = 0
                                        result5 = False
                                    Else
                                    End If
                                Else

                                End If
                                ' A ClientFalse from a client whose timer was still running counts
                                ' as a change and forces the broadcast. A client already at 0 does
                                ' not. The timer is zeroed in both cases.
                                If s_Items(3) = "ClientFalse" Then
                                    If ClientActiveTimer(client) > 0 Then
                                        result5 = False
                                    Else
                                    End If

                                    ClientActiveTimer(client) = 0
                                Else
                                End If
                            Else
                            End If

                            client += 1
                        Loop

                        If result5 = False Then

                            ' Sends the updated activity state to all clients. In serial mode it
                            ' also goes out on all COM ports.
                            SendAllClientsActive()
                            If SerieleRadio.Checked = True Then
                                SendComs(AllComPorts)
                            Else
                            End If

                        Else
                        End If

                        If NetwStringQueue.Count > 0 Then
                            Continue While
                        Else
                        End If
                    Else
                    End If
                Else
                End If
                ' The file-transfer commands each follow the same order: write the received
                ' content to DataDir, reload it into the form, then rebroadcast the file. The
                ' ordering matters because the broadcast re-reads the file just written.
                If s_Items(0) = "Clients.Dat" Then
                    Dim result2 As Byte()
                    ' Encoding.Default converts the text to bytes through the ANSI code page. Chr
                    ' later maps each byte back through the same code page, so the rebroadcast
                    ' text matches what was received. WriteAllBytes with False replaces the file.
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "Clients.Dat", result2, False)
                    LoadClients()

                    ' The outgoing message uses the same field layout as incoming ones: the name,
                    ' this server's IP and port, then the file content. Receivers therefore see
                    ' the server as the sender.
                    Dim FileMessage As String = "Clients.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
                    result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "Clients.Dat")
                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    ' When a broadcast is flagged as busy, TestIfSendToAllBusy is called before
                    ' SendTCPToAll2.
                    If SendToAllBusy = True Then
                        TestIfSendToAllBusy()
                    Else
                    End If
                    SendTCPToAll2(FileMessage)

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If
                Else
                End If
                ' Same write, reload and rebroadcast sequence as Clients.Dat, applied to
                ' Config.Dat with LoadConfig.
                If s_Items(0) = "Config.Dat" Then
                    Dim result2 As Byte()
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "Config.Dat", result2, False)
                    LoadConfig()

                    Dim FileMessage As String = "Config.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

                    result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "Config.Dat")
                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    If SendToAllBusy = True Then
                        TestIfSendToAllBusy()
                    Else
                    End If
                    SendTCPToAll2(FileMessage)

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else

                End If

                ' ConfigAcces with True marks the configuration as opened by the sending client.
                ' With False it releases it. CBool throws on text that is not a Boolean, which
                ' ends up in the outer catch.
                If s_Items(0) = "ConfigAcces" Then
                    If CBool(s_Items(3)) = True Then
                        Dim startcnt4 As Integer = 0
                        Do While startcnt4 <= ClientGrid.RowCount - 1
                            If ClientGrid.Item("CLIPAdres", startcnt4).Value = s_Items(1) And _
                                ClientGrid.Item("CLDataPort", startcnt4).Value = s_Items(2) Then
                                ' The busy notice names the client by its description. When the
                                ' description is empty it uses the 1-based row number, so row 0
                                ' shows as client 1.
                                If ClientGrid.Item("CLDescription", startcnt4).Value = "" Then
                                    SendBusy(True, "Configuratie geopend door client " + (startcnt4 + 1).ToString, "")
                                Else
                                    SendBusy(True, "Configuratie geopend door:" + vbNewLine + ClientGrid.Item("CLDescription", startcnt4).Value, "")
                                End If

                                Exit Do
                            Else

                            End If
                            startcnt4 += 1
                        Loop
                        ' The log line is appended only when the message carries a user name in
                        ' s_Items(4).
                        If s_Items(4) <> "" Then
                            My.Computer.FileSystem.WriteAllText(DataDir & "ConfigLog.txt", Format(Now, "dd-MM-yy   HH:mm:ss") + "   " + "Configuratie geopend door: " + s_Items(4) + vbNewLine, True)
                        End If
                    Else
                        Dim startcnt4 As Integer = 0
                        Do While startcnt4 <= ClientGrid.RowCount - 1
                            If ClientGrid.Item("CLIPAdres", startcnt4).Value = s_Items(1) And _
                                ClientGrid.Item("CLDataPort", startcnt4).Value = s_Items(2) Then
                                ' Closing the configuration also restores the client's activity
                                ' timer to 30, the same value ClientTrue gives an active client.
                                ClientActiveTimer(startcnt4) = 30
                                Exit Do
                            Else
                            End If
                            startcnt4 += 1
                        Loop
                        SendBusy(False, "", "")
                    End If

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else

                End If
                ' ABData2.Dat carries its content in s_Items(4), not s_Items(3) like the other
                ' file commands. The rebroadcast is built from the bytes in memory rather than a
                ' re-read of the file.
                If s_Items(0) = "ABData2.Dat" Then

                    Try
                        Dim timename As Date
                        Dim timename2 As Date
                        Dim result2 As Byte()
                        result2 = System.Text.Encoding.Default.GetBytes(s_Items(4))
                        My.Computer.FileSystem.WriteAllBytes(DataDir + "ABData2.Dat", result2, False)
                        LoadABGrid()

                        ' Waits one second while pumping messages, so the form stays responsive
                        ' between loading the grid and sending the file on.
                        timename = Now
                        timename2 = timename.AddMilliseconds(1000)
                        Do While timename2 > Now
                            Application.DoEvents()
                        Loop
                        Dim FileMessage As String = "ABData2.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

                        For i As Integer = 0 To result2.Length - 1
                            FileMessage = FileMessage + Chr(result2(i))
                        Next

                        ' The sending client is excluded by its IP and port, so it does not
                        ' receive its own change back.
                        SendTCPToAllExcept(FileMessage, s_Items(1), s_Items(2))

                        If NetwStringQueue.Count > 0 Then
                            Continue While
                        Else
                        End If

                    Catch ex As Exception
                        ' Errors in this block are logged here and do not leave the loop. The
                        ' remaining command checks still run for this message.
                        DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Fout bij verwerken ABData2.Dat: " + ex.Message + vbNewLine + DataRecieveTxt.Text
                    End Try
                Else
                End If

                ' After loading the streaming settings, ShowABRows runs before the one-second
                ' pause and the broadcast to every client, the sender included.
                If s_Items(0) = "AudioStreaming.Dat" Then


                    Dim timename As Date
                    Dim timename2 As Date
                    Dim result2 As Byte()
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "AudioStreaming.Dat", result2, False)
                    LoadAudioStreaming()

                    ShowABRows()

                    timename = Now
                    timename2 = timename.AddMilliseconds(1000)
                    Do While timename2 > Now
                        Application.DoEvents()
                    Loop
                    Dim FileMessage As String = "AudioStreaming.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    If SendToAllBusy = True Then
                        TestIfSendToAllBusy()
                    Else

                    End If
                    SendTCPToAll2(FileMessage)

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If

                ' Group data is rebroadcast only to the other clients, the same way as
                ' ABData2.Dat. No busy check happens before the send.
                If s_Items(0) = "GrpData.Dat" Then
                    Dim result2 As Byte()
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "GrpData.Dat", result2, False)
                    LoadGroups()

                    Dim FileMessage As String = "GrpData.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
                    result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "GrpData.Dat")
                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    SendTCPToAllExcept(FileMessage, s_Items(1), s_Items(2))
                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If
                Else

                End If

                ' Same write, reload and rebroadcast-to-all sequence, used for Users.Dat with
                ' LoadUsers.
                If s_Items(0) = "Users.Dat" Then
                    Dim result2 As Byte()
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "Users.Dat", result2, False)
                    LoadUsers()

                    Dim FileMessage As String = "Users.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
                    result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "Users.Dat")
                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    If SendToAllBusy = True Then
                        TestIfSendToAllBusy()
                    Else

                    End If
                    SendTCPToAll2(FileMessage)

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If
                Else

                End If

                ' Same sequence again, used for Inputs.Dat with LoadInputs.
                If s_Items(0) = "Inputs.Dat" Then
                    Dim result2 As Byte()
                    result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                    My.Computer.FileSystem.WriteAllBytes(DataDir + "Inputs.Dat", result2, False)
                    LoadInputs()

                    Dim FileMessage As String = "Inputs.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
                    result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "Inputs.Dat")
                    For i As Integer = 0 To result2.Length - 1
                        FileMessage = FileMessage + Chr(result2(i))
                    Next
                    If SendToAllBusy = True Then
                        TestIfSendToAllBusy()
                    Else

                    End If
                    SendTCPToAll2(FileMessage)

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If
                Else

                End If

                ' SetCallRelays with "False" only stops the call worker. It raises CallCancel and
                ' polls up to 200 times at 50 ms each, about 10 seconds, before clearing the flag.
                If s_Items(0) = "SetCallRelays" Then
                    If s_Items(3) = "False" Then
                        Dim cancelcnt2 As Integer
                        CallCancel = True
                        cancelcnt2 = 0
                        Do While CallBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                            cancelcnt2 += 1
                            Application.DoEvents()
                            Thread.Sleep(50)
                            ' The flag is raised again on every pass, so it stays set for the
                            ' whole wait even if it is cleared elsewhere in the meantime.
                            CallCancel = True
                        Loop
                        CallCancel = False

                        ' This path leaves the loop without checking the queue, so any further
                        ' messages wait for the next tick.
                        Exit While
                    Else

                    End If
                    ' ClientCall is the 1-based row of the sending client, or -1 when no row
                    ' matches. With several matching rows, the last one wins because the loop does
                    ' not stop early.
                    ClientCall = -1

                    Dim startcnt5 As Integer = 0
                    Do While startcnt5 <= ClientGrid.RowCount - 1
                        If ClientGrid.Item("CLIPAdres", startcnt5).Value = s_Items(1) And _
                            ClientGrid.Item("CLDataPort", startcnt5).Value = s_Items(2) Then

                            ClientCall = startcnt5 + 1
                        Else

                        End If
                        startcnt5 += 1
                    Loop

                    If s_Items(3) = "True" Then
                        CallOn = True
                    Else
                        CallOn = False
                    End If

                    ' CallBuffer and CallOn are set before the worker starts. If the worker is
                    ' already running it is not restarted, and the new buffer is simply left in
                    ' place.
                    CallBuffer = s_Items(4)

                    If CallBackgroundWorker.IsBusy <> True Then
                        CallBackgroundWorker.RunWorkerAsync()
                    Else

                    End If


                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else

                End If

                ' A calamity message first stops the Lestijden and call workers. Each is given up
                ' to about 10 seconds, so the UI thread can be held here for up to roughly 30
                ' seconds, with only DoEvents keeping it alive.
                If s_Items(0) = "SetCalamiteitenRelays" Then
                    If LestijdenBackgroundWorker.IsBusy = True Then
                        Dim cancelcnt2 As Integer
                        LestijdCancel = True
                        cancelcnt2 = 0
                        Do While LestijdenBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                            cancelcnt2 += 1
                            Application.DoEvents()
                            Thread.Sleep(50)
                            LestijdCancel = True
                        Loop
                        LestijdCancel = False
                    Else

                    End If
                    If CallBackgroundWorker.IsBusy = True Then
                        Dim cancelcnt2 As Integer
                        CallCancel = True
                        cancelcnt2 = 0
                        Do While CallBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                            cancelcnt2 += 1
                            Application.DoEvents()
                            Thread.Sleep(50)
                            CallCancel = True
                        Loop
                        CallCancel = False
                    Else

                    End If

                    ' For "False", the calamity worker itself is stopped. No new one is started,
                    ' because the True branch below does not run.
                    If s_Items(3) = "False" Then
                        Dim cancelcnt2 As Integer
                        CalamiteitenCancel = True
                        cancelcnt2 = 0
                        Do While CalamiteitenBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                            cancelcnt2 += 1
                            Application.DoEvents()
                            Thread.Sleep(50)
                            CalamiteitenCancel = True
                        Loop
                        CalamiteitenCancel = False
                    Else

                    End If

                    ClientCall = -1

                    Dim startcnt5 As Integer = 0
                    Do While startcnt5 <= ClientGrid.RowCount - 1
                        If ClientGrid.Item("CLIPAdres", startcnt5).Value = s_Items(1) And _
                            ClientGrid.Item("CLDataPort", startcnt5).Value = s_Items(2) Then

                            ClientCall = startcnt5 + 1
                        Else

                        End If
                        startcnt5 += 1
                    Loop

                    ' For "True", the relay data in s_Items(4) is stored and the calamity worker
                    ' is started if it is idle.
                    If s_Items(3) = "True" Then
                        CalamiteitenBuffer = s_Items(4)

                        If CalamiteitenBackgroundWorker.IsBusy <> True Then
                            CalamiteitenBackgroundWorker.RunWorkerAsync()
                        Else

                        End If
                    Else


                    End If


                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else

                End If
                ' SetAlarm carries interface frames in s_Items(3), the on/off state in s_Items(4)
                ' and the 1-based client number in s_Items(5). An alarm-on request first stops the
                ' Lestijden worker.
                If s_Items(0) = "SetAlarm" Then
                    If s_Items(4) = "True" Then
                        If LestijdenBackgroundWorker.IsBusy = True Then
                            Dim cancelcnt2 As Integer
                            LestijdCancel = True
                            cancelcnt2 = 0
                            Do While LestijdenBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                                cancelcnt2 += 1
                                Application.DoEvents()
                                Thread.Sleep(50)
                            Loop

                        Else

                        End If
                    Else

                    End If
                    Dim StrA As String
                    ' The two frames for interfaces 1 and 2 are separated by "HAGO". Without that
                    ' separator strs3(1) does not exist, the exception is caught, and the alarm is
                    ' not started.
                    Dim strs3() As String = Split(s_Items(3), "HAGO")
                    If strs3(0) <> "" Then
                        SendToInt1(strs3(0))
                    Else

                    End If
                    If strs3(1) <> "" Then
                        SendToInt2(strs3(1))
                    Else

                    End If

                    ' The alarm starts only if it is not already on. A repeated "True" while
                    ' AlarmOn is set falls into the Else branch, which switches everything off.
                    If s_Items(4) = "True" And AlarmOn = False Then
                        ' s_Items(5) is a 1-based client number. For example, "3" reads the
                        ' description of ClientGrid row 2, and an empty description makes the
                        ' notice show "3" instead.
                        StrA = ClientGrid.Item("CLDescription", CInt(s_Items(5)) - 1).Value
                        If Trim(StrA) = "" Then
                            StrA = s_Items(5).ToString
                        Else

                        End If
                        SendBusy(True, "Ontruimings alarm actief" + vbNewLine + "Gestart op client " + StrA, "")
                        AlarmOn = True
                        PCCallOn = True
                        If SerieleRadio.Checked = True Then
                            SendToInt1(AudioIntPC)
                            SendToInt2(AudioIntPC)
                        Else
                            SendToInt1(AudioIntIpam)
                            SendToInt2(AudioIntIpam)
                            ' In network mode the sound command is "S", then the three-digit sound
                            ' index, then the volume times 100 in three digits, then "2". For
                            ' example, index 4 and volume 0.75 give "S0040752". Row 3 of
                            ' OtherSoundsGrid holds the alarm sound.
                            SendToInt1("S" + Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", 3).Value), "000") + Format(OtherSoundsGrid.Item("OtherSoundVolume", 3).Value * 100, "000") + "2")
                            SendToInt2("S" + Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", 3).Value), "000") + Format(OtherSoundsGrid.Item("OtherSoundVolume", 3).Value * 100, "000") + "2")
                        End If
                        If SerieleRadio.Checked = True Then
                            Dim StandardGain As Single = CSng(OtherSoundsGrid.Item("OtherSoundVolume", 3).Value)
                            ' In serial mode the alarm sound is played locally from the Geluiden
                            ' folder under the program directory, using the selected sound card
                            ' and row 3's volume as gain.
                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", 3).Value + ".mp3"
                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, StandardGain, True)
                        Else

                        End If

                    Else
                        ' Switching off sends the all-off frame to both interfaces, clears the
                        ' alarm, call and BHV flags, and stops the local player.
                        SendToInt1(AudioIntAllOff)
                        SendToInt2(AudioIntAllOff)
                        SendBusy(False, "", "")
                        AlarmOn = False
                        PCCallOn = False
                        BHVAlarmOn = False
                        PlayMP3_2.PlayerMP3Stop_2()

                        ' With ResetMusic checked, the last music frames saved by SetRadioRelays
                        ' are sent again to restore playback. Otherwise music is only marked as
                        ' off.
                        If ResetMusic.Checked = True Then

                            If MusicOnBuf1 <> "" Then
                                SendToInt1(MusicOnBuf1)
                            Else
                            End If
                            If MusicOnBuf2 <> "" Then
                                SendToInt2(MusicOnBuf2)
                            Else

                            End If
                        Else
                            MusicOn = False
                        End If
                    End If

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If
                ' SetBhv carries the on/off state in s_Items(3), the BHV number in s_Items(4), the
                ' client number in s_Items(5) and the interface frames in s_Items(6).
                If s_Items(0) = "SetBhv" Then
                    Dim StrA As String
                    If s_Items(3) = "True" Then
                        If LestijdenBackgroundWorker.IsBusy = True Then
                            Dim cancelcnt2 As Integer
                            LestijdCancel = True
                            cancelcnt2 = 0
                            Do While LestijdenBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                                cancelcnt2 += 1
                                Application.DoEvents()
                                Thread.Sleep(50)
                                LestijdCancel = True
                            Loop
                            LestijdCancel = False
                        Else

                        End If
                        If CallBackgroundWorker.IsBusy = True Then
                            Dim cancelcnt2 As Integer
                            CallCancel = True
                            cancelcnt2 = 0
                            Do While CallBackgroundWorker.IsBusy And cancelcnt2 < 20 * 10
                                cancelcnt2 += 1
                                Application.DoEvents()
                                Thread.Sleep(50)
                                CallCancel = True
                            Loop
                            CallCancel = False
                        Else

                        End If
                    End If

                    ' Same "HAGO" frame split as SetAlarm, but the frames are taken from
                    ' s_Items(6).
                    Dim strs3() As String = Split(s_Items(6), "HAGO")
                    If strs3(0) <> "" Then
                        SendToInt1(strs3(0))
                    Else

                    End If
                    If strs3(1) <> "" Then
                        SendToInt2(strs3(1))
                    Else

                    End If

                    If s_Items(3) = "True" Then
                        ' Same description lookup as SetAlarm. s_Items(5) is 1-based.
                        StrA = ClientGrid.Item("CLDescription", CInt(s_Items(5)) - 1).Value
                        If Trim(StrA) = "" Then
                            StrA = s_Items(5).ToString
                        Else

                        End If
                        SendBusy(True, "BHV " + s_Items(4).ToString + " alarm actief" + vbNewLine + "Gestart op client " + StrA, "")


                        BHVAlarmOn = True
                        If SerieleRadio.Checked = True Then
                            SendToInt1(AudioIntPC)
                            SendToInt2(AudioIntPC)
                        Else
                            SendToInt1(AudioIntIpam)
                            SendToInt2(AudioIntIpam)
                            ' BHV sounds use OtherSoundsGrid row BHV number + 4. For example, BHV
                            ' 1 uses row 5, while the evacuation alarm uses row 3. The command
                            ' format matches SetAlarm's.
                            SendToInt1("S" + Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", CInt(s_Items(4)) + 4).Value), "000") + Format(OtherSoundsGrid.Item("OtherSoundVolume", CInt(s_Items(4)) + 4).Value * 100, "000") + "2")
                            SendToInt2("S" + Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", CInt(s_Items(4)) + 4).Value), "000") + Format(OtherSoundsGrid.Item("OtherSoundVolume", CInt(s_Items(4)) + 4).Value * 100, "000") + "2")
                        End If
                        If SerieleRadio.Checked = True Then
                            Dim StandardGain As Single = CSng(OtherSoundsGrid.Item("OtherSoundVolume", CInt(s_Items(4)) + 4).Value)
                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", CInt(s_Items(4)) + 4).Value + ".mp3"
                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, StandardGain, True)
                        End If
                    Else
                        ' BHV off ends the alarm as SetAlarm False does.
                        SendToInt1(AudioIntAllOff)
                        SendToInt2(AudioIntAllOff)
                        SendBusy(False, "", "")
                        BHVAlarmOn = False
                        PlayMP3_2.PlayerMP3Stop_2()
                    End If

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If
                ' ManLT starts a manual lesson-time sound. The last character of s_Items(3)
                ' selects the entry, and Val turns it into a number.
                If s_Items(0) = "ManLT" Then
                    Dim startcnt6 As Integer
                    LTInput = 0
                    startcnt6 = Val(Strings.Right(s_Items(3), 1))
                    Dim UpdateList As Boolean = False
                    ' Entries 1 to 8 take their sound from SoundsGrid rows 0 to 7, so "…3" loads
                    ' row 2 into LTPlayList(3). Any other digit leaves UpdateList False, and the
                    ' worker is not started.
                    If startcnt6 = 1 Then
                        LTPlayList(1) = SoundsGrid.Item("SoundsCombo", 0).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 2 Then
                        LTPlayList(2) = SoundsGrid.Item("SoundsCombo", 1).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 3 Then
                        LTPlayList(3) = SoundsGrid.Item("SoundsCombo", 2).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 4 Then
                        LTPlayList(4) = SoundsGrid.Item("SoundsCombo", 3).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 5 Then
                        LTPlayList(5) = SoundsGrid.Item("SoundsCombo", 4).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 6 Then
                        LTPlayList(6) = SoundsGrid.Item("SoundsCombo", 5).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 7 Then
                        LTPlayList(7) = SoundsGrid.Item("SoundsCombo", 6).Value
                        UpdateList = True
                    Else

                    End If
                    If startcnt6 = 8 Then
                        LTPlayList(8) = SoundsGrid.Item("SoundsCombo", 7).Value
                        UpdateList = True
                    Else

                    End If
                    ' The entry's two serial relay strings are appended after the sound name,
                    ' separated by Chr(255) and a double Chr(255).
                    LTPlayList(startcnt6) += Chr(255) + SetRelaysLTRS232_1(startcnt6) + Chr(255) + Chr(255) + SetRelaysLTRS232_2(startcnt6)
                    ManualLT = True
                    ' The worker starts only when idle and a valid entry was set. ManualLT stays
                    ' True either way.
                    If LestijdenBackgroundWorker.IsBusy = False And UpdateList = True Then
                        LestijdenBackgroundWorker.RunWorkerAsync()

                    Else

                    End If

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If
                ' SetRadioRelays sends the two "HAGO"-separated frames and keeps each non-empty
                ' one in MusicOnBuf1 or MusicOnBuf2. These are the buffers SetAlarm resends when
                ' the alarm ends.
                If s_Items(0) = "SetRadioRelays" Then
                    Dim IntFrames() As String
                    IntFrames = Split(s_Items(3), "HAGO")
                    If IntFrames(0) <> "" Then
                        SendToInt1(IntFrames(0))
                        MusicOnBuf1 = IntFrames(0)
                    End If
                    If IntFrames(1) <> "" Then
                        SendToInt2(IntFrames(1))
                        MusicOnBuf2 = IntFrames(1)
                    End If
                    ' For "False", the off frames are still sent above, but the buffers are
                    ' cleared, so ending an alarm does not restore music.
                    If s_Items(4) = "False" Then
                        MusicOnBuf1 = ""
                        MusicOnBuf2 = ""
                    End If
                    MusicOn = CBool(s_Items(4))
                    SendSetRadio(CBool(s_Items(4)))
                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else

                End If
                ' Unlike the other file commands, here the one-second pause comes between writing
                ' the file and calling LoadLestijden. The broadcast then re-reads the file.
                If s_Items(0) = "Lestijden.Dat" Then
                    Try
                        Dim timename As Date
                        Dim timename2 As Date
                        Dim result2 As Byte()
                        result2 = System.Text.Encoding.Default.GetBytes(s_Items(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir + "Lestijden.Dat", result2, False)

                        timename = Now
                        timename2 = timename.AddMilliseconds(1000)
                        Do While timename2 > Now
                            Application.DoEvents()
                        Loop
                        LoadLestijden()
                        Dim FileMessage As String = "Lestijden.Dat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
                        result2 = My.Computer.FileSystem.ReadAllBytes(DataDir + "Lestijden.Dat")
                        For i As Integer = 0 To result2.Length - 1
                            FileMessage = FileMessage + Chr(result2(i))
                        Next
                        If SendToAllBusy = True Then
                            TestIfSendToAllBusy()
                        Else

                        End If
                        SendTCPToAll2(FileMessage)

                        If NetwStringQueue.Count > 0 Then
                            Continue While
                        Else
                        End If

                    Catch ex As Exception
                        ' This error is logged without leaving the loop, the same way as the
                        ' ABData2.Dat handler.
                        DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Fout bij verwerken Lestijden.Dat: " + ex.Message + vbNewLine + DataRecieveTxt.Text
                    End Try

                Else
                End If

                ' Forces the time server option on and runs the same code as clicking the sync
                ' picture. Half a second later the time is sent to all clients.
                If s_Items(0) = "ClockSync" Then
                    TimeserverActive.Checked = True
                    SyncPicture_Click(sender, Nothing)
                    Dim timename As Date
                    Dim timename2 As Date
                    timename = Now
                    timename2 = timename.AddMilliseconds(500)
                    Do While timename2 > Now
                        Application.DoEvents()
                    Loop
                    ' When a broadcast is busy the time send is skipped. This handler does not
                    ' retry it.
                    If SendToAllBusy = False Then
                        SendTimeToAll()
                    End If
                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                End If

                If s_Items(0) = "ClockSyncDCF" Then

                    ' A DCF sync request only resets the last-sync label to "N/A".
                    LastDCFSynch.Text = "N/A"

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If

                ' BlockSelect carries tab-separated Booleans in s_Items(3), four per visible
                ' LokalenGrid row, in the order block, group radio, select, select group. Hidden
                ' rows take none.
                If s_Items(0) = "BlockSelect" Then
                    Dim Boxparts() As String
                    Dim Lokalen As DataGridViewBand
                    Boxparts = Split(s_Items(3), Chr(9))
                    Dim PartCnt As Integer = 0
                    Dim startcnt6 As Integer = 0
                    Do While startcnt6 <= LokalenGrid.RowCount - 1
                        Lokalen = LokalenGrid.Rows.Item(startcnt6)
                        ' PartCnt advances only for visible rows. For example, with rows 0 and 2
                        ' visible and row 1 hidden, row 0 takes values 0 to 3 and row 2 takes
                        ' values 4 to 7. Too few values throw part-way, before SaveABGrid runs.
                        If Lokalen.Visible = True Then
                            LokalenGrid.Item("BlockCol", startcnt6).Value = CBool(Boxparts(PartCnt))
                            PartCnt += 1
                            LokalenGrid.Item("GroupRadioCol", startcnt6).Value = CBool(Boxparts(PartCnt))
                            PartCnt += 1
                            LokalenGrid.Item("SelectCol", startcnt6).Value = CBool(Boxparts(PartCnt))
                            PartCnt += 1
                            LokalenGrid.Item("SelectGroupCol", startcnt6).Value = CBool(Boxparts(PartCnt))
                            PartCnt += 1
                        Else

                        End If
                        startcnt6 += 1

                    Loop
                    ' After saving the grid, the selection is passed on with the sender's IP and
                    ' port, which are converted to an integer.
                    SaveABGrid(False)
                    SendBlockSelect(s_Items(1), CInt(s_Items(2)))

                    If NetwStringQueue.Count > 0 Then
                        Continue While
                    Else
                    End If

                Else
                End If
            Else


            End If

        Catch ex As Exception
            ' Logs the error at the top of the receive box. The loop then ends, so the rest of
            ' this message is dropped and the queue continues on the next tick.
            DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Fout bij verwerken netwerkbericht: " + ex.Message + vbNewLine + DataRecieveTxt.Text
        End Try
            ' Reached when a handler finds the queue empty, or when no handler matched the
            ' command. An unmatched command therefore ends the tick even if more messages are
            ' waiting.
            Exit While
        End While

        Application.DoEvents()
        ' Leaves the timer enabled for the next tick after the batch is done.
        ReceiveTimer.Enabled = True
    End Sub

End Class
