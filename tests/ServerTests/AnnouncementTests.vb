Imports FENRIFEN_Plus_Server
Imports V = BriviNo.Variables

''' <summary>
''' Client row 0 and interface 1 of the running server pointed at loopback peers: a client at
''' 127.0.0.1:43000+offset, interface 1 at 127.0.0.2:44000+offset (network mode).
''' </summary>
Public Module Rig
    Public ReadOnly Offset As Integer = CInt(Val(Environment.GetEnvironmentVariable("TEST_PORT_OFFSET")))
    Public ReadOnly ClientIp As String = "127.0.0.1"
    Public ReadOnly ClientPort As Integer = 43000 + Offset
    Public ReadOnly IntIp As String = "127.0.0.2"
    Public ReadOnly IntPort As Integer = 44000 + Offset
    Private ClientPeer, IntPeer As Peer

    ''' <summary>Past the licence check, rows set, peers emptied; returns (client, interface 1).</summary>
    Public Function Ready() As Tuple(Of Peer, Peer)
        Server.Behind()
        If ClientPeer Is Nothing Then
            ClientPeer = New Peer(ClientIp, ClientPort)
            IntPeer = New Peer(IntIp, IntPort)
        End If
        Dim f = Server.Form()
        OnUi(Sub()
                 f.ClientGrid.Item("CLActive", 0).Value = True
                 f.ClientGrid.Item("CLIPAdres", 0).Value = ClientIp
                 f.ClientGrid.Item("CLDataPort", 0).Value = CStr(ClientPort)
                 f.AudioStreamingGrid.Item("AudioIntActive", 0).Value = True
                 f.AudioStreamingGrid.Item("AudioIntIP", 0).Value = IntIp
                 f.AudioStreamingGrid.Item("AudioIntDataPort", 0).Value = CStr(IntPort)
                 f.NetwerkRadio.Checked = True
                 V.ClientActiveTimer(0) = 30
             End Sub)
        For Each p In {ClientPeer, IntPeer}
            SyncLock p.Messages
                p.Messages.Clear()
            End SyncLock
        Next
        Return Tuple.Create(ClientPeer, IntPeer)
    End Function

    ''' <summary>Sends a client message from the rigged client row 0.</summary>
    Public Sub Send(command As String, ParamArray args() As String)
        Server.FromClient(command, ClientIp, ClientPort, args)
    End Sub

    ''' <summary>Sends an interface-1 reply (data port, one character, Chr(254) x2, frame) from its IP.</summary>
    Public Sub FromInterface(frame As String)
        Dim f = Server.Form()
        Dim ip = OnUi(Function() f.MyIPCombo.Text)
        Dim port = OnUi(Function() CInt(Val(f.DataServerPort.Text)))
        Peer.Send(ip, port, IntPort & ":" & Chr(254) & Chr(254) & frame, IntIp)
    End Sub

    ''' <summary>A SystemBusy to the client with that state and text (Nothing if none came).</summary>
    Public Function Busy(client As Peer, state As Boolean, Optional text As String = Nothing) As String
        Dim stopAt = Date.Now.AddSeconds(30)
        Do
            For Each m In client.Received("SystemBusy")
                Dim f = m.Split(ChrW(255))
                If f(3) = state.ToString AndAlso (text Is Nothing OrElse f(6).Contains(text)) Then Return m
            Next
            Threading.Thread.Sleep(50)
        Loop While Date.Now < stopAt
        Return Nothing
    End Function
End Module

Public Class AnnouncementTests
    Implements IDisposable

    Private Const Relay As String = "I05030A0001000DO"
    Private ReadOnly Client, Int1 As Peer

    Public Sub New()
        Dim p = Rig.Ready()
        Client = p.Item1
        Int1 = p.Item2
    End Sub

    ''' <summary>Makes the last room row a room on interface 1, card 0, relay 9, that follows that input.</summary>
    Private Shared Sub Relay9Room(f As Config, input As Integer)
        Dim r = f.LokalenGrid.RowCount - 1
        f.LokalenGrid.Item("NrCol", r).Value = "1_00_9"
        f.LokalenGrid.Item("LokActive", r).Value = True
        f.LokalenGrid.Item("Input" & input, r).Value = True
        f.ShowABRows()
    End Sub

    ''' <summary>Undoes Relay9Room.</summary>
    Private Shared Sub NoRelay9Room(f As Config, input As Integer)
        Dim r = f.LokalenGrid.RowCount - 1
        f.LokalenGrid.Item("Input" & input, r).Value = False
        f.LokalenGrid.Item("NrCol", r).Value = ""
        f.ShowABRows()
    End Sub

    ' The alarm flags are shared with the other server tests; S1 expects DemoMode back.
    Public Sub Dispose() Implements IDisposable.Dispose
        V.AlarmOn = False : V.BHVAlarmOn = False : V.StilAlarmOn = False : V.CalAlarmOn = False
        V.DemoMode = True
    End Sub

    <Fact>
    Public Sub S2_ClientActiveGetsAllDataAndClientsActive()
        V.ClientActiveTimer(0) = 0
        Rig.Send("ClientActive", "ClientTrue", "False", "0000")
        Assert.Equal("DemoMode" & ChrW(255) & "False", Client.WaitFor("DemoMode"))
        Assert.StartsWith("1", Client.WaitFor("CLientsActive").Split(ChrW(255))(3))
        Assert.InRange(V.ClientActiveTimer(0), 25, 30)
        Rig.Send("ClientActive", "ClientFalse", "False", "1000")
        Assert.True(WaitFor(Function() V.ClientActiveTimer(0) = 0))
    End Sub

    <Fact>
    Public Sub S2_ClientTimesOutAfterItsTimer()
        Dim f = Server.Form()
        OnUi(Sub() V.ClientActiveTimer(0) = 2)
        Assert.True(WaitFor(Function() V.ClientActiveTimer(0) = 0 And f.Label15.Text = "0", 5000))
    End Sub

    <Fact>
    Public Sub S3_DatPushIsWrittenReloadedAndSentOn()
        Dim f = Server.Form()
        Dim text = OnUi(Function()
                            Dim s = "4" & vbCrLf
                            For r = 0 To 3
                                Dim d = If(r = 0, "S3 desk", CStr(f.ClientGrid.Item("CLDescription", r).Value))
                                s &= String.Format("#{0}#,""{1}"",""{2}"",""{3}"",""{4}""", If(CBool(f.ClientGrid.Item("CLActive", r).Value), "TRUE", "FALSE"),
                                                   d, f.ClientGrid.Item("CLIPAdres", r).Value, f.ClientGrid.Item("CLDataPort", r).Value, f.ClientGrid.Item("Audioport", r).Value) & vbCrLf
                            Next
                            Return s
                        End Function)
        Rig.Send("Clients.Dat", text)
        Assert.EndsWith(text, Client.WaitFor("Clients.Dat"))
        Assert.Equal(text, IO.File.ReadAllText(IO.Path.Combine(Server.Folder, "Clients.Dat"), System.Text.Encoding.Default))
        Assert.Equal("S3 desk", OnUi(Function() f.ClientGrid.Item("CLDescription", 0).Value))
    End Sub

    <Fact>
    Public Sub S3_GroupsPushSetsMaxGrpAndKeepsTheRoomLimit()
        Dim f = Server.Form()
        Dim text = OnUi(Function()
                            f.MaxGrp.Text = "2"
                            Dim s = "15" & vbCrLf
                            For r = 0 To 14
                                s &= String.Join(",", Enumerable.Range(0, 4).Select(Function(c) """" & CStr(f.GrpDescrpGrid.Item(c, r).Value) & """")) & vbCrLf
                            Next
                            Return s
                        End Function)
        Dim rooms = OnUi(Function() f.MaxAB.Text)
        Rig.Send("GrpData.Dat", text)
        Assert.True(WaitFor(Function() f.MaxGrp.Text = "15"))
        Assert.Equal(rooms, OnUi(Function() f.MaxAB.Text))
    End Sub

    <Fact>
    Public Sub S4_ConfigAccesSetsSystemBusyAndLogs()
        Dim log = IO.Path.Combine(Server.Folder, "ConfigLog.txt")
        Rig.Send("ConfigAcces", "True", "Tester S4")
        Assert.NotNull(Rig.Busy(Client, True, "Configuratie geopend door"))
        Assert.True(WaitFor(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllText(log).Contains("Configuratie geopend door: Tester S4")))
        Rig.Send("ConfigAcces", "False", "")
        Assert.NotNull(Rig.Busy(Client, False))
    End Sub

    <Fact>
    Public Sub S5_CallSendsRelaysAndResetsOnCancel()
        Rig.Send("SetCallRelays", "True", Relay & vbTab & "HAGO")
        Assert.NotNull(Int1.WaitFor(Relay))
        Assert.NotNull(Rig.Busy(Client, True, "Omroep actief"))
        Assert.EndsWith("False", Client.WaitFor("Pretone"))
        Rig.Send("SetCallRelays", "False", "")
        Assert.NotNull(Int1.WaitFor(Server.Form().AudioIntAllOff))
        Assert.NotNull(Rig.Busy(Client, False))
        Assert.True(WaitFor(Function() Not V.CallOn))
    End Sub

    <Fact>
    Public Sub S6_CalamityAnnouncementSendsRelaysAndEnds()
        Rig.Send("SetCalamiteitenRelays", "True", Relay & vbTab & "HAGO")
        Assert.NotNull(Int1.WaitFor(Relay))
        Assert.NotNull(Rig.Busy(Client, True, "Calamiteiten omroep actief"))
        Rig.Send("SetCalamiteitenRelays", "False", "")
        Assert.NotNull(Rig.Busy(Client, False))
        Assert.True(WaitFor(Function() Not V.CalAlarmOn))
    End Sub

    <Fact>
    Public Sub S7_EvacuationAlarmOnAndOff()
        Dim f = Server.Form()
        Rig.Send("SetAlarm", Relay & "HAGO", "True", "1")
        Assert.NotNull(Int1.WaitFor(Relay))
        Assert.NotNull(Int1.WaitFor(f.AudioIntIpam))
        Assert.NotNull(Rig.Busy(Client, True, "Ontruimings alarm actief"))
        Assert.True(WaitFor(Function() V.AlarmOn))
        Rig.Send("SetAlarm", "HAGO", "False", "1")
        Assert.NotNull(Int1.WaitFor(f.AudioIntAllOff))
        Assert.NotNull(Rig.Busy(Client, False))
        Assert.True(WaitFor(Function() Not V.AlarmOn))
    End Sub

    <Fact>
    Public Sub S7_EvacuationFromInput11SwitchesTheRoomsOfInput11()
        Dim f = Server.Form()
        ' Input 11 is input 3 of interface 2.
        OnUi(Sub() Relay9Room(f, 11))
        Try
            OnUi(Sub() f.SetOntruiming(True, 11))
            Assert.NotNull(Int1.WaitFor("I0600030A0000010EO", 5000))
        Finally
            OnUi(Sub()
                     f.SetOntruiming(False, 11)
                     NoRelay9Room(f, 11)
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub S8_BhvAlarmOnWithItsToneAndOff()
        Dim f = Server.Form()
        OnUi(Sub()
                 ' BHV 2's row, as Config.Dat gives it.
                 If f.OtherSoundsGrid.RowCount < 8 Then f.OtherSoundsGrid.RowCount = 8
                 f.OtherSoundsGrid.Item("OtherSoundCombo", 6).Value = "Alarm 2"
                 f.OtherSoundsGrid.Item("OtherSoundVolume", 6).Value = 0.5
             End Sub)
        Rig.Send("SetBhv", "True", "2", "1", Relay & "HAGO")
        Assert.NotNull(Int1.WaitFor(Relay))
        Assert.NotNull(Rig.Busy(Client, True, "BHV 2 alarm actief"))
        ' BHV 2's tone is OtherSoundCombo item 13 (after the empty first item).
        Assert.NotNull(Int1.WaitFor("S0130502"))
        Assert.True(WaitFor(Function() V.BHVAlarmOn))
        Rig.Send("SetBhv", "False", "2", "1", "HAGO")
        Assert.NotNull(Int1.WaitFor(f.AudioIntAllOff))
        Assert.NotNull(Rig.Busy(Client, False))
        Assert.True(WaitFor(Function() Not V.BHVAlarmOn))
    End Sub

    <Fact>
    Public Sub S10_MusicRelaysOnAndOff()
        Rig.Send("SetRadioRelays", Relay & "HAGO", "True")
        Assert.NotNull(Int1.WaitFor(Relay))
        Assert.EndsWith("True", Client.WaitFor("SetRadioRelays"))
        Assert.True(WaitFor(Function() V.MusicOn))
        Rig.Send("SetRadioRelays", "HAGO", "False")
        Assert.True(WaitFor(Function() Not V.MusicOn))
        Assert.True(WaitFor(Function() Client.Received("SetRadioRelays").Last.EndsWith("False")))
    End Sub
    <Fact>
    Public Sub S9_SilentAlarmFromInputSetsRelay9AndBusy()
        Dim f = Server.Form()
        OnUi(Sub()
                 f.Int1InputsGrid.Item("Int1InputActive", 0).Value = True
                 f.Int1InputsGrid.Item("Int1InputFunction", 0).Value = "Stil alarm"
                 V.InputsInt1_NO_NC_Mask = "00000000" : V.InputMask = "0000000000000000"
                 Relay9Room(f, 1)
             End Sub)
        Try
            Rig.FromInterface("I0500030100010006O")
            Assert.NotNull(Rig.Busy(Client, True, "Stil alarm actief"))
            Assert.NotNull(Int1.WaitFor("I0600030A0000010EO"))
            Assert.True(WaitFor(Function() V.StilAlarmOn))
            Rig.FromInterface("I0500030100000007O")
            Assert.NotNull(Rig.Busy(Client, False))
            Assert.True(WaitFor(Function() Not V.StilAlarmOn))
        Finally
            OnUi(Sub()
                     NoRelay9Room(f, 1)
                     f.Int1InputsGrid.Item("Int1InputActive", 0).Value = False
                 End Sub)
        End Try
    End Sub
End Class

''' <summary>The rules the announcement jobs rest on.</summary>
Public Class AnnouncementRuleTests
    Implements IDisposable

    Private ReadOnly Client, Int1 As Peer

    Public Sub New()
        Dim p = Rig.Ready()
        Client = p.Item1
        Int1 = p.Item2
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        V.DemoMode = True
    End Sub

    <Fact>
    Public Sub RelayFrameCarriesAddressDataHighBitAndXorChecksum()
        Dim f = Server.Form()
        Assert.Equal("I0601030A0003000DO", OnUi(Function() f.SetRelais(1, 3)))
        Assert.Equal("I0600030A0000010EO", OnUi(Function() f.SetRelais(0, 256)))
    End Sub

    <Fact>
    Public Sub DemoModeDropsClientMessages()
        V.DemoMode = True
        Rig.Send("SetRadioRelays", "I05030A0001000DOHAGO", "True")
        Pause(1500)
        Assert.Empty(Int1.Messages)
        Assert.Empty(Client.Messages)
    End Sub

    <Fact>
    Public Sub InterfaceReplyOnAnotherDataPortIsDropped()
        Dim f = Server.Form()
        OnUi(Sub() V.InputMask = "0000000000000000")
        OnUi(Sub() f.AudioStreamingGrid.Item("AudioIntDataPort", 0).Value = "1")
        Rig.FromInterface("I0500030100010006O")
        Pause(1000)
        Assert.Equal("0000000000000000", V.InputMask)
    End Sub

    <Fact>
    Public Sub ClientActiveWithItsOwnMarkTwoStopsItsTimer()
        Rig.Send("ClientActive", "ClientTrue", "False", "2000")
        Assert.True(WaitFor(Function() V.ClientActiveTimer(0) = 0))
        Assert.StartsWith("0", Client.WaitFor("CLientsActive").Split(ChrW(255))(3))
    End Sub

    <Fact>
    Public Sub BusyNamesTheInputByInterfaceAndBlanksOutOfRange()
        Dim f = Server.Form()
        OnUi(Sub() f.Int2InputsGrid.Item("Int2Description", 2).Value = "")
        OnUi(Sub() f.SendBusy(True, "x", "11"))
        Dim m = Rig.Busy(Client, True).Split(ChrW(255))
        Assert.Equal({"Input 3   Interface 2", "11"}, {m(7), m(8)})
        OnUi(Sub() f.SendBusy(True, "y", "19"))
        Assert.Equal({"", ""}, Rig.Busy(Client, True, "y").Split(ChrW(255)).Skip(7).ToArray())
        OnUi(Sub() f.SendBusy(False, "", ""))
    End Sub

    <Fact>
    Public Sub BellWorkerPumpsNoMessagesOnItsThread()
        Dim f = Server.Form()
        ' The bell worker's run with no bell left (Busy off). Pumping messages on its thread would
        ' under Mono take X11 events that the UI thread may wait for.
        Dim run = PumpsOnPoolThread(Sub() CallMember(f, "LestijdenBackgroundWorker_DoWork", Nothing, New ComponentModel.DoWorkEventArgs(Nothing)))
        Assert.True(run.Wait(30000))
        Assert.NotNull(Rig.Busy(Client, False))
        Assert.False(run.Result)
    End Sub
End Class
