' Runs the paging side of the Config form. Two BackgroundWorker handlers take a normal call and a
' calamity call through the same steps: they send command blocks through SendToInt1 and
' SendToInt2, can play a pretone as an MP3, route the microphones, then hold until a cancel flag
' is set. The SecondTimer handler checks for a new day and runs the NTP sync. It also checks
' device counts, fills LTPlayList from the per-zone bell schedule for LestijdenBackgroundWorker,
' and counts down client and interface status. Shared flags such as CallOn, CalAlarmOn, AlarmOn
' and the cancel flags decide what may run together, and CalcChecksum frames a hex command with an
' XOR check byte.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Math
Imports VCProX

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a normal call. It returns at once if AlarmOn, CalAlarmOn, StilAlarmOn, LTOn or
    ''' BHVAlarmOn is set, so a call never starts over any of them.
    ''' </summary>
    Private Sub CallBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CallBackgroundWorker.DoWork
        If (AlarmOn Or CalAlarmOn Or StilAlarmOn) Or LTOn Or BHVAlarmOn Then
            Exit Sub
        End If
        ' CallBuffer holds two command blocks split by "HAGO": part 0 goes to Int1 and part 1 to
        ' Int2. It must contain at least one separator, because with none, reading ReturnLines(1)
        ' throws.
        Dim ReturnLines As String() = Split(CallBuffer, "HAGO")
        Dim ServerData As String = Nothing
        Dim DataLine As String()
        Dim Loopie As Integer = 0
        Dim DestinationVolume As Integer
        Dim startTime As DateTime
        Dim stopTime As DateTime
        ' SendBusy announces the call and names the mic when MicCall is set; CallOn is raised in
        ' both branches.
        If MicCall <> -1 Then
            SendBusy(True, "Omroep actief (Mic " & MicCall.ToString & ")", "")
            CallOn = True
        Else
            SendBusy(True, "Omroep actief", "")
            CallOn = True
        End If

        ' Clearing the cancel flag before any waiting means a cancel left from an earlier call
        ' cannot end this one early.
        CallCancel = False
        DataLine = Split(ReturnLines(0), vbTab)
        For Z = 0 To DataLine.Length - 3
            ServerData += DataLine(Z)
        Next
        ' Empty parts are skipped, so a buffer of "HAGOxyz" sends only to Int2.
        If ReturnLines(0) <> "" Then
            SendToInt1(ReturnLines(0))
        End If
        If ReturnLines(1) <> "" Then
            SendToInt2(ReturnLines(1))
        End If
        ' Pretone: the device-0 play volume is saved first. The loop takes the first
        ' OtherSoundsGrid row whose first column equals the VoortoonCombo text and plays that
        ' row's MP3. With no match nothing plays, and the wait below ends at once unless the
        ' player is already busy.
        If VoorToonActive.Checked = True Then
            DestinationVolume = VolumeControl.GetPlayVolume(0)
            For Z = 0 To OtherSoundsGrid.RowCount - 1
                If VoortoonCombo.Text = OtherSoundsGrid.Item(0, Z).Value Then
                    Try
                        If SerieleRadio.Checked = True Then
                            SendToInt1(AudioIntPC)
                            SendToInt2(AudioIntPC)
                        End If

                        ' In network mode each active interface gets AudioIntIpam and then an "S"
                        ' command: the three-digit index of the sound in OtherSoundCombo, the
                        ' volume times 100 in three digits, then "0". Example: index 2 and volume
                        ' 0.75 give "S0020750". A name missing from the combo gives index -1,
                        ' which formats as "-001".
                        If NetwerkRadio.Checked = True Then
                            If Int1Active = True Then
                                SendToInt1(AudioIntIpam)
                                SendToInt1("S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Z).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Z).Value * 100, "000") & "0")
                            End If
                            If Int2Active = True Then
                                SendToInt2(AudioIntIpam)
                                SendToInt2("S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Z).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Z).Value * 100, "000") & "0")
                            End If
                        End If

                        ' In either mode this spins for 1.5 s calling DoEventsOnUi, so the switch
                        ' commands sent above lead the audio by that time.
                        If NetwerkRadio.Checked = True Then
                            startTime = Now
                            stopTime = startTime.AddMilliseconds(1500)
                            Do While stopTime > Now
                                DoEventsOnUi()
                            Loop
                        End If

                        If SerieleRadio.Checked = True Then
                            startTime = Now
                            stopTime = startTime.AddMilliseconds(1500)
                            Do While stopTime > Now
                                DoEventsOnUi()
                            Loop
                        End If

                        Dim VoortoonVolume As Single

                        VoortoonVolume = OtherSoundsGrid.Item("OtherSoundVolume", Z).Value
                        ' The file path is StartupPath\Geluiden\<name>.mp3, played on the card
                        ' chosen in SoundCardsCombo. Any exception is swallowed, which skips
                        ' SendPretone(True) but not the wait below.
                        PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Z).Value + ".mp3", SoundCardsCombo.SelectedIndex, VoortoonVolume, False)
                        SendPretone(True)
                    Catch ex As Exception
                    End Try
                    Exit For
                End If
            Next
            ' Waits while the MP3 worker is busy, for at most 1800 passes of 50 ms (about 90 s
            ' plus DoEvents time) or until cancelled. It then stops playback and restores the
            ' saved volume.
            Do While CallCancel = False And Loopie < 1800 And PlayMP3.MP3BackgroundWorker.IsBusy = True
                Loopie += 1
                DoEventsOnUi()
                Threading.Thread.Sleep(50)
            Loop
            PlayMP3.PlayerMP3Stop()
            VolumeControl.SetPlayVolume(0, DestinationVolume)
        End If
        ' SendPretone(False) goes out even when no pretone was configured.
        SendPretone(False)
        ' Serial mode turns off all audio routes, then routes the calling client's mic. ClientCall
        ' 1 and 2 go to Int1 mic 1 and mic 2, and 3 and 4 go to Int2 mic 1 and mic 2; any other
        ' value routes nothing.
        If SerieleRadio.Checked = True Then
            MicLedTimer.Enabled = False
            MicLedTimer2.Enabled = False
            SendToInt1(AudioIntAllOff)
            SendToInt2(AudioIntAllOff)

            If ClientCall = 1 Then
                SendToInt1(AudioIntMic1)
            End If
            If ClientCall = 2 Then
                SendToInt1(AudioIntMic2)
            End If
            If ClientCall = 3 Then
                SendToInt2(AudioIntMic1)
            End If
            If ClientCall = 4 Then
                SendToInt2(AudioIntMic2)
            End If
        End If

        ' Mic-panel calls send a fixed command string, with MicCall 1 and 2 going to Int1 and 3
        ' and 4 to Int2; 1 and 3 share the same text, as do 2 and 4.
        If MicCall <> -1 Then
            If MicCall = 1 Then
                SendToInt1("I0500030B000409OI0500030C00070DO")
            End If
            If MicCall = 2 Then
                SendToInt1("I0500030B000805OI0500030C000B01O")
            End If
            If MicCall = 3 Then
                SendToInt2("I0500030B000409OI0500030C00070DO")
            End If
            If MicCall = 4 Then
                SendToInt2("I0500030B000805OI0500030C000B01O")
            End If
        End If

        ' Holds the call open. Nothing in this method sets CallCancel, so the loop only ends when
        ' it is set True from outside.
        Do While CallCancel = False
            Loopie += 1
            DoEventsOnUi()
            Threading.Thread.Sleep(50)
        Loop

        ServerData = Nothing
        ServerData = Nothing
        ' Relay reset: each ResetRelaysLTRS232 result is split on tabs and rejoined without its
        ' last field before sending, so "A<tab>B<tab>" becomes "AB".
        DataLine = Split(ResetRelaysLTRS232_1(), vbTab)
        For Z = 0 To DataLine.Length - 2
            ServerData += DataLine(Z)
        Next
        SendToInt1(ServerData)
        ServerData = Nothing
        DataLine = Split(ResetRelaysLTRS232_2, vbTab)
        For Z = 0 To DataLine.Length - 2
            ServerData += DataLine(Z)
        Next
        SendToInt2(ServerData)
        SendToInt1(AudioIntAllOff)
        SendToInt2(AudioIntAllOff)
        ' Flags are reset only after a 1 s pause. ClientCall -1 matches none of the routing cases
        ' above.
        startTime = Now
        stopTime = startTime.AddMilliseconds(1000)
        Do While stopTime > Now
            DoEventsOnUi()
        Loop
        CallCancel = False
        SendBusy(False, "", "")
        CallOn = False
        ClientCall = -1
    End Sub


    ''' <summary>
    ''' Handles a calamity call with the same steps as the call handler, but using
    ''' CalamiteitenBuffer, CalVoorToonCheck, CalVoortoonCombo and CalamiteitenCancel. It returns
    ''' early only for AlarmOn or StilAlarmOn, so it can start during a normal call, LT or BHV
    ''' alarm. It sets CalAlarmOn, which blocks the call handler.
    ''' </summary>
    Private Sub CalamiteitenBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CalamiteitenBackgroundWorker.DoWork
        If (AlarmOn Or StilAlarmOn) Then
            Exit Sub
        End If
        ' The same "HAGO" rule applies here: without a separator, ReturnLines(1) throws.
        Dim ReturnLines As String() = Split(CalamiteitenBuffer, "HAGO")
        Dim ServerData As String = Nothing
        Dim DataLine As String()
        Dim Loopie As Integer = 0
        Dim DestinationVolume As Integer
        Dim startTime As DateTime
        Dim stopTime As DateTime
        SendBusy(True, "Calamiteiten omroep actief", "")
        CalAlarmOn = True

        CalamiteitenCancel = False
        DataLine = Split(ReturnLines(0), vbTab)
        For Z = 0 To DataLine.Length - 3
            ServerData += DataLine(Z)
        Next
        If ReturnLines(0) <> "" Then
            SendToInt1(ReturnLines(0))
        End If
        If ReturnLines(1) <> "" Then
            SendToInt2(ReturnLines(1))
        End If

        If CalVoorToonCheck.Checked = True Then
            DestinationVolume = VolumeControl.GetPlayVolume(0)
            For Z = 0 To OtherSoundsGrid.RowCount - 1
                If CalVoortoonCombo.Text = OtherSoundsGrid.Item(0, Z).Value Then
                    Try
                        If SerieleRadio.Checked = True Then
                            SendToInt1(AudioIntPC)
                            SendToInt2(AudioIntPC)
                        End If

                        If NetwerkRadio.Checked = True Then
                            If Int1Active = True Then
                                SendToInt1(AudioIntIpam)
                                SendToInt1("S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Z).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Z).Value * 100, "000") & "0")
                            End If
                            If Int2Active = True Then
                                SendToInt2(AudioIntIpam)
                                SendToInt2("S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Z).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Z).Value * 100, "000") & "0")
                            End If
                        End If

                        If NetwerkRadio.Checked = True Then
                            startTime = Now
                            stopTime = startTime.AddMilliseconds(1500)
                            Do While stopTime > Now
                                DoEventsOnUi()
                            Loop
                        End If

                        If SerieleRadio.Checked = True Then
                            startTime = Now
                            stopTime = startTime.AddMilliseconds(1500)
                            Do While stopTime > Now
                                DoEventsOnUi()
                            Loop
                        End If
                    Catch ex As Exception
                    End Try

                    ' Playback has its own Try block, so a failure while sending the switch
                    ' commands above still lets the pretone play.
                    Dim VoortoonVolume As Single

                    VoortoonVolume = OtherSoundsGrid.Item("OtherSoundVolume", Z).Value
                    Try
                        PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Z).Value + ".mp3", SoundCardsCombo.SelectedIndex, VoortoonVolume, False)
                        SendCalPretone(True)
                    Catch ex As Exception
                    End Try
                    Exit For
                End If
            Next
            Do While CalamiteitenCancel = False And Loopie < 1800 And PlayMP3.MP3BackgroundWorker.IsBusy = True
                Loopie += 1
                DoEventsOnUi()
                Threading.Thread.Sleep(50)
            Loop
            PlayMP3.PlayerMP3Stop()
            VolumeControl.SetPlayVolume(0, DestinationVolume)
        End If
        ' SendCalPretone(False) is sent even when no pretone was configured.
        SendCalPretone(False)
        If SerieleRadio.Checked = True Then
            SendToInt1(AudioIntAllOff)
            SendToInt2(AudioIntAllOff)

            If ClientCall = 1 Then
                SendToInt1(AudioIntMic1)
            End If
            If ClientCall = 2 Then
                SendToInt1(AudioIntMic2)
            End If
            If ClientCall = 3 Then
                SendToInt2(AudioIntMic1)
            End If
            If ClientCall = 4 Then
                SendToInt2(AudioIntMic2)
            End If
        End If

        If MicCall <> -1 Then
            If MicCall = 1 Then
                SendToInt1("I0500030B000409OI0500030C00070DO")
            End If
            If MicCall = 2 Then
                SendToInt1("I0500030B000805OI0500030C000B01O")
            End If
            If MicCall = 3 Then
                SendToInt2("I0500030B000409OI0500030C00070DO")
            End If
            If MicCall = 4 Then
                SendToInt2("I0500030B000805OI0500030C000B01O")
            End If
        End If

        ' Holds until CalamiteitenCancel is set True from outside this method.
        Do While CalamiteitenCancel = False
            Loopie += 1
            DoEventsOnUi()
            Threading.Thread.Sleep(50)
        Loop

        ' Only CalAlarmOn is cleared here. Both the call handler and SecondTimer's sound-card
        ' check test this flag, so clearing it lets them act again.
        CalAlarmOn = False
    End Sub

    ''' <summary>
    ''' The timer stays disabled for the whole body and is re-enabled at the end. Because the Catch
    ''' is empty, any error skips the rest of the tick but the timer is still re-enabled.
    ''' </summary>
    Private Sub SecondTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecondTimer.Tick
        SecondTimer.Enabled = False
        Try
            ' A change in day-of-month triggers YearCalender.TestBlocked once per day.
            If SyncDayBlocked <> Now.Day Then
                SyncDayBlocked = Now.Day
                YearCalender.TestBlocked()
            End If
            ' The NTP sync runs once per day, in the minute stored in SyncMinute; VB's And
            ' evaluates all three tests. If NTPBackgroundWorker is still busy, RunWorkerAsync
            ' throws and the Catch drops the rest of the tick.
            If SyncDay <> Now.Day And SyncMinute = Now.Minute And TimeserverActive.Checked = True Then
                SyncDay = Now.Day
                SyncMinute = Now.Minute
                If TimeserverActive.Checked = True Then
                    NTPBackgroundWorker.RunWorkerAsync()
                End If
                YearCalender.TestBlocked()
            End If
            ' End stops the application when the serial port count differs from ComportCount. It
            ' also stops it when the sound card count differs from SoundCardCount, but only while
            ' no call or calamity call is active.
            If ComportCount <> My.Computer.Ports.SerialPortNames.Count Then
                End
            End If
            If CallOn = False And CalAlarmOn = False And SoundCardCount <> CountSoundCards() Then
                End
            End If
            Dim Dag As Integer
            Dim BellQueued As Boolean
            If LTBlockedToday = False Then
                ' The bell schedule runs once per new minute, comparing the two-digit minute text
                ' with MinuteChange.
                If MinuteChange <> (Format(TimeOfDay, "mm")) Then
                    ' Weekday with Sunday first gives Sunday=1 through Saturday=7. This remaps the
                    ' week to Monday=1 through Sunday=7, so Sunday 1 becomes 7 and Wednesday 4
                    ' becomes 3, and Dag-1 indexes LTGrp from Monday.
                    Dag = Weekday(Now, FirstDayOfWeek.Sunday)
                    If Dag = 1 Then
                        Dag = 7
                    Else
                        Dag = Dag - 1
                    End If
                    Array.Clear(LTPlayList, 0, 8)
                    ' Zone X uses grid row X-1, and inactive zones are skipped.
                    For X = 1 To 8 'Zones
                        If LTTableGrid.Item("LTTableActive", X - 1).Value = False Then
                            Continue For
                        End If
                        ' Each zone and day holds up to 100 "HH:mm" times. The scan stops at the
                        ' first Nothing or empty slot, so any entries after a gap are never
                        ' reached.
                        For Y = 0 To 99

                            If LTGrp(X, Dag - 1, Y) = Nothing Then
                                Exit For
                            ElseIf LTGrp(X, Dag - 1, Y).ToString = "" Then
                                Exit For
                            ElseIf LTGrp(X, Dag - 1, Y) = Format(Now, "HH:mm") Then
                                ' A matching time sets the zone's entry to the sound in SoundsGrid
                                ' row X-1. The assignment replaces earlier text, so a time listed
                                ' twice for one zone still gives a single entry.
                                BellQueued = False
                                If X = 1 And LTTableGrid.Item("LTTableActive", 0).Value = True Then
                                    LTPlayList(1) = SoundsGrid.Item("SoundsCombo", 0).Value
                                    BellQueued = True
                                End If
                                If X = 2 And LTTableGrid.Item("LTTableActive", 1).Value = True Then
                                    LTPlayList(2) = SoundsGrid.Item("SoundsCombo", 1).Value
                                    BellQueued = True
                                End If
                                If X = 3 And LTTableGrid.Item("LTTableActive", 2).Value = True Then
                                    LTPlayList(3) = SoundsGrid.Item("SoundsCombo", 2).Value
                                    BellQueued = True
                                End If
                                If X = 4 And LTTableGrid.Item("LTTableActive", 3).Value = True Then
                                    LTPlayList(4) = SoundsGrid.Item("SoundsCombo", 3).Value
                                    BellQueued = True
                                End If
                                If X = 5 And LTTableGrid.Item("LTTableActive", 4).Value = True Then
                                    LTPlayList(5) = SoundsGrid.Item("SoundsCombo", 4).Value
                                    BellQueued = True
                                End If
                                If X = 6 And LTTableGrid.Item("LTTableActive", 5).Value = True Then
                                    LTPlayList(6) = SoundsGrid.Item("SoundsCombo", 5).Value
                                    BellQueued = True
                                End If
                                If X = 7 And LTTableGrid.Item("LTTableActive", 6).Value = True Then
                                    LTPlayList(7) = SoundsGrid.Item("SoundsCombo", 6).Value
                                    BellQueued = True
                                End If
                                If X = 8 And LTTableGrid.Item("LTTableActive", 7).Value = True Then
                                    LTPlayList(8) = SoundsGrid.Item("SoundsCombo", 7).Value
                                    BellQueued = True
                                End If
                                ' Appends Chr(255), the zone's RS232_1 relay data, two Chr(255),
                                ' then the RS232_2 relay data.
                                LTPlayList(X) += Chr(255) + SetRelaysLTRS232_1(X) + Chr(255) + Chr(255) + SetRelaysLTRS232_2(X)
                                ' The bell worker is started only when idle. If it is already
                                ' running, this minute's entries are written but no new run
                                ' starts.
                                If LestijdenBackgroundWorker.IsBusy = False And BellQueued = True Then
                                    LestijdenBackgroundWorker.RunWorkerAsync()
                                End If
                            End If
                        Next
                    Next
                    MinuteChange = Format(TimeOfDay, "mm")
                End If
            Else
                ' While bells are blocked, MinuteChange still follows the clock, so lifting the
                ' block does not fire the current minute at once.
                MinuteChange = Format(TimeOfDay, "mm")
            End If

            ' The labels show each client counter before it is decremented. A counter that drops
            ' from a positive value to 0 calls SendAllClientsActive, once per expiry.
            Me.Label15.Text = ClientActiveTimer(0).ToString
            Me.Label16.Text = ClientActiveTimer(1).ToString
            Me.Label17.Text = ClientActiveTimer(2).ToString
            Me.Label18.Text = ClientActiveTimer(3).ToString
            For C = 0 To 3
                If ClientActiveTimer(C) > 0 Then
                    ClientActiveTimer(C) -= 1
                    If ClientActiveTimer(C) = 0 Then
                        SendAllClientsActive()
                    End If
                End If
            Next
            ' When the Int1 status countdown reaches 0, Int1Active is cleared and SendSatReq1 is
            ' sent. At 0 the interface stays inactive, and in serial mode with RS232 row 0 active
            ' the count restarts at 5, so without outside resets a request goes out every sixth
            ' tick.
            If StatusTimer1 > 0 Then
                StatusTimer1 -= 1
                If StatusTimer1 = 0 Then
                    Int1Active = False
                    SendSatReq1()
                End If
                Me.Label34.Text = StatusTimer1.ToString
            Else
                Int1Active = False
                If RS232Grid.Item("RS232Active", 0).Value = True Then
                    If SerieleRadio.Checked = True And RS232Grid.Item("RS232Active", 0).Value = True Then
                        StatusTimer1 = 5
                    End If
                End If
            End If
            ' Works like the Int1 countdown, but for Int2 using RS232 row 1.
            If StatusTimer2 > 0 Then
                StatusTimer2 -= 1
                If StatusTimer2 = 0 Then
                    Int2Active = False
                    SendSatReq2()
                End If
                Me.Label39.Text = StatusTimer2.ToString
            Else
                Int2Active = False
                If SerieleRadio.Checked = True And RS232Grid.Item("RS232Active", 1).Value = True Then
                    StatusTimer2 = 5
                End If
            End If
        Catch ex As Exception
        End Try
        SecondTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a command from "I05", Adres in hex, "030B00" and the low byte of DataByte in hex,
    ''' then adds an XOR check byte and "O". An Adres above FF hex gives more than two digits. No
    ''' return type is declared, so the result is typed Object.
    ''' </summary>
    Function CalcChecksum(ByVal Adres As Integer, ByVal DataByte As String)
        Dim Str1 As String = Nothing
        Dim Str2 As String = Nothing
        Dim Ck As Integer = 0
        Str2 = Hex(Adres)
        Str2 = Str2.PadLeft(2, "0")
        Str1 = Hex(DataByte And &HFF)
        Str1 = Str1.PadLeft(2, "0")
        Dim Sp As String
        Dim j As Integer
        Ck = 0
        Sp = "I05" & Str2 & "030B00" & Str1
        ' Mid is 1-based, so starting at 2 skips the "I" and XORs each hex pair. Example: Adres 3
        ' and DataByte "9" give "I0503030B0009"; 05^03^03^0B^00^09 = 07, so the result is
        ' "I0503030B000907O".
        For j = 2 To Sp.Length() - 1 Step 2
            Ck = (Ck Xor Val("&H" & Mid(Sp, j, 2)))
        Next
        Sp = Sp & Hex(Ck).PadLeft(2, "0") & "O"
        Return Sp
    End Function

End Class
