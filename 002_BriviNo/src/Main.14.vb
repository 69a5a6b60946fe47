' Handles the alarm, music and call buttons, and does nothing unless Int1Active or Int2Active is
' set. Each click flips a shared On flag, swaps the button image and sends a relay string to the
' main server from Config's IP and port fields; that string is built by joining two builder
' results around "HAGO". The handlers depend on each other's flags: starting an alarm first
' switches off an active call or calamity by calling their handlers and waiting with DoEvents.
' Music and call refuse to start while an alarm or other state is on, and ending a call re-runs
' the music handler. Which groups or outputs count as selected is read from Config.LokalenGrid.
Imports System.Threading

Partial Public Class Main
    Inherits Form

#Region "Main Buttons Click"

    Private Sub AlarmButton_Click(sender As Object, e As EventArgs) Handles AlarmButton.Click
        ' The empty Then branch makes the whole handler a no-op when both flags are False.
        If Int1Active = False And Int2Active = False Then
        Else
            ' A click while an alarm or BHV is running only stops it. It records which one was
            ' cancelled in AlarmCancel and BhvCancel, clears both On flags, sends the reset
            ' string, stops the player and returns without showing the choice dialog.
            If AlarmOn = True Or BhvOn = True Then
                If AlarmOn = True Then
                    AlarmCancel = True
                Else
                    AlarmCancel = False
                End If
                If BhvOn = True Then
                    BhvCancel = True
                Else
                    BhvCancel = False
                End If
                AlarmOn = False
                BhvOn = False
                AlarmButton.Image = My.Resources.SHP8B1
                Config.SendSetAlarm(Config.MainServerIP.Text, Config.MainServerPort.Text, ResetRelaysCalamiteitRS232_1() & "HAGO" & ResetRelaysCalamiteitRS232_2())
                PlayMP3_2.PlayerMP3Stop_2()
                Exit Sub
            End If

            ' The size and position are restored from AlarmButtonLocatie, read in the order width,
            ' height, left, top. This happens only when the button itself is the sender, so calls
            ' from other handlers leave it alone.
            If sender.name = "AlarmButton" Then
                With sender
                    .width = AlarmButtonLocatie(0)
                    .height = AlarmButtonLocatie(1)
                    .left = AlarmButtonLocatie(2)
                    .top = AlarmButtonLocatie(3)
                End With
            End If
            ' Not opened inside SecondsTimer's tick, so the clock and keep-alive go on while it is open.
            If ClickedInTick(AddressOf AlarmButton_Click, sender, e) Then Exit Sub
            ' Only visible rows with LokActive checked count. The flags feed the "no outputs
            ' programmed" warning in the matching BHV branch.
            Dim Bhv1 As Boolean = False
            Dim Bhv2 As Boolean = False
            Dim Bhv3 As Boolean = False
            For u = 0 To Config.LokalenGrid.RowCount - 1
                If Config.LokalenGrid.Rows(u).Visible = True Then
                    If Config.LokalenGrid("LokActive", u).Value = True Then
                        If Config.LokalenGrid("Bhv1", u).Value = True Then Bhv1 = True
                        If Config.LokalenGrid("Bhv2", u).Value = True Then Bhv2 = True
                        If Config.LokalenGrid("Bhv3", u).Value = True Then Bhv3 = True
                    End If
                End If
            Next
            ' The dialog is modal, and its Tag carries the user's choice into the branches below.
            AlarmChoice.ShowDialog()

            ' A running call is ended through CallButton_Click, which sees CallOn True and takes
            ' its stop branch. The busy-wait then keeps the UI pumping for about 2 seconds, so a
            ' click at 10:00:00.000 loops until 10:00:02.000.
            If CallOn = True And AlarmChoice.Tag <> "Exit" Then
                CallButton_Click(sender, Nothing)
                Dim DTT As DateTime = Now.AddMilliseconds(2000)
                While DTT > Now
                    Application.DoEvents()
                End While
            End If

            If AlarmChoice.Tag = "Ontruiming" Then
                ' The lesson-time worker is asked to stop and polled up to 200 times with 50 ms
                ' sleeps, which is at least about 10 seconds. The flag is set again on every pass
                ' and cleared afterwards so later runs of the worker are not cancelled.
                If Config.LestijdenBackgroundWorker.IsBusy = True Then
                    LestijdCancel = True
                    Dim Teller As Integer = 0
                    While Config.LestijdenBackgroundWorker.IsBusy = True And Teller < 200
                        Teller += 1
                        Application.DoEvents()
                        Thread.Sleep(50)
                        LestijdCancel = True
                    End While
                    LestijdCancel = False
                End If
                ' DoEvents in the waits above lets other handlers run, so AlarmOn is read again
                ' here before starting.
                If AlarmOn = False Then
                    If MessageboxShow("Wilt u het ontruimings alarm starten?", True, False, True) = "Ja" Then
                        BusyLabel.Text = "Een ogenblik geduld A.U.B."
                        ' An active calamity is switched off through its own handler, followed by
                        ' a 2.5 second pumped wait before the alarm relays are sent.
                        If CalamiteitenOn = True Then
                            CalamiteitenButton_Click(sender, Nothing)
                            Dim DT As DateTime = Now.AddMilliseconds(2500)
                            While DT > Now
                                Application.DoEvents()
                            End While
                        End If
                        ' Music is marked off only in state and image; no radio reset string is
                        ' sent here. With ResetMusic checked, MusicOn stays True.
                        If Config.ResetMusic.Checked = False And MusicOn = True Then
                            MusicOn = False
                            MusicButton.Image = My.Resources.SHP8B2_Yellow
                        End If
                        ' The flag is set before sending, so a click during the send already takes
                        ' the stop path at the top.
                        AlarmOn = True
                        AlarmButton.Image = My.Resources.SHP8B1_red_on
                        Config.SendSetAlarm(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysCalamiteitRS232_1() + "HAGO" + SetRelaysCalamiteitRS232_2())
                    End If
                End If
            ElseIf AlarmChoice.Tag = "Bhv1" Then
                ' If no active room has Bhv1 outputs, the user can still go on after the warning.
                ' Answering "Nee" leaves everything unchanged.
                If Bhv1 = False Then
                    If MessageboxShow("Er zijn geen uitgangen geprogrammeerd" & vbCrLf & "Wilt u doorgaan", True, False, True) = "Nee" Then Exit Sub
                End If
                If MessageboxShow("Wilt u BHV 1 alarm starten?", True, False, True) = "Ja" Then
                    BusyLabel.Text = "Een ogenblik geduld A.U.B."
                    If CalamiteitenOn = True Then
                        CalamiteitenButton_Click(sender, Nothing)
                        Dim DT As DateTime = Now.AddMilliseconds(2500)
                        While DT > Now
                            Application.DoEvents()
                        End While
                    End If
                    BhvOn = True
                    ' CurrentBhv records which of the three BHV variants is running; the same
                    ' index is passed to both relay builders.
                    CurrentBhv = 1
                    AlarmButton.Image = My.Resources.SHP8B1_red_on
                    Config.SendSetBhv(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysBhvRS232_1(1) + "HAGO" + SetRelaysBhvRS232_2(1))
                Else
                    Exit Sub
                End If
            ElseIf AlarmChoice.Tag = "Bhv2" Then
                ' Same flow as Bhv1, with index 2 passed to CurrentBhv and the builders.
                If Bhv2 = False Then
                    If MessageboxShow("Er zijn geen uitgangen geprogrammeerd" & vbCrLf & "Wilt u doorgaan", True, False, True) = "Nee" Then Exit Sub
                End If
                If MessageboxShow("Wilt u BHV 2 alarm starten?", True, False, True) = "Ja" Then
                    BusyLabel.Text = "Een ogenblik geduld A.U.B."
                    If CalamiteitenOn = True Then
                        CalamiteitenButton_Click(sender, Nothing)
                        Dim DT As DateTime = Now.AddMilliseconds(2500)
                        While DT > Now
                            Application.DoEvents()
                        End While
                    End If
                    BhvOn = True
                    CurrentBhv = 2
                    AlarmButton.Image = My.Resources.SHP8B1_red_on
                    Config.SendSetBhv(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysBhvRS232_1(2) + "HAGO" + SetRelaysBhvRS232_2(2))
                Else
                    Exit Sub
                End If
            ElseIf AlarmChoice.Tag = "Bhv3" Then
                ' Same flow as Bhv1, with index 3 passed to CurrentBhv and the builders.
                If Bhv3 = False Then
                    If MessageboxShow("Er zijn geen uitgangen geprogrammeerd" & vbCrLf & "Wilt u doorgaan", True, False, True) = "Nee" Then Exit Sub
                End If
                If MessageboxShow("Wilt u BHV 3 alarm starten?", True, False, True) = "Ja" Then
                    BusyLabel.Text = "Een ogenblik geduld A.U.B."
                    If CalamiteitenOn = True Then
                        CalamiteitenButton_Click(sender, Nothing)
                        Dim DT As DateTime = Now.AddMilliseconds(2500)
                        While DT > Now
                            Application.DoEvents()
                        End While
                    End If
                    BhvOn = True
                    CurrentBhv = 3
                    AlarmButton.Image = My.Resources.SHP8B1_red_on
                    Config.SendSetBhv(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysBhvRS232_1(3) + "HAGO" + SetRelaysBhvRS232_2(3))
                Else
                    Exit Sub
                End If
            ElseIf AlarmChoice.Tag = "Exit" Then
                Exit Sub
            Else
                ' Any Tag value not matched above is cleared and nothing is started.
                AlarmChoice.Tag = ""
            End If
        End If
        Exit Sub
    End Sub

    Public Sub MusicButton_Click(sender As Object, e As EventArgs) Handles MusicButton.Click
        If Int1Active = False And Int2Active = False Then
        Else
            ' Music cannot be toggled while a calamity, alarm or call is on, while lesson times
            ' run, or while BusyLabel contains "alarm". InStr returns 0 when the text is absent.
            If CalamiteitenOn = True Or AlarmOn = True Or CallOn = True Then Exit Sub
            If Config.LestijdenBackgroundWorker.IsBusy = True Or LestijdOn = True Then Exit Sub
            If InStr(BusyLabel.Text, "alarm") <> 0 Then Exit Sub
            ' The Try ignores failures of the late-bound name and size access. When
            ' CallButton_Click calls this handler, sender is the call button, so nothing is
            ' resized.
            Try
                If sender.name = "MusicButton" Then
                    With sender
                        .width = MusicButtonLocatie(0)
                        .height = MusicButtonLocatie(1)
                        .left = MusicButtonLocatie(2)
                        .top = MusicButtonLocatie(3)
                    End With
                End If
            Catch ex As Exception

            End Try
            Dim SelectMusicGroup As Boolean = False
            Dim MusicRow As DataGridViewBand = Nothing
            ' Only visible rows with GroupRadioCol checked count as a music group.
            For u = 0 To Config.LokalenGrid.RowCount - 1
                MusicRow = Config.LokalenGrid.Rows(u)
                If MusicRow.Visible And Config.LokalenGrid("GroupRadioCol", u).Value = True Then SelectMusicGroup = True
            Next
            ' With no group selected, music can still be switched off but not on.
            If SelectMusicGroup = False And MusicOn = False Then
                MessageboxShow("Er is geen muziekgroep geselecteerd.", False, True, False)
                Exit Sub
            End If

            If MusicOn = False Then
                MusicOn = True
                MusicButton.Image = My.Resources.SHP8B2_on
                ' The set string is sent only after the flag and image change; stopping sends the
                ' matching reset string.
                Config.SendSetRadio(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysRadioRS232_1() + "HAGO" + SetRelaysRadioRS232_2())
            Else
                MusicOn = False
                MusicButton.Image = My.Resources.SHP8B2_Yellow
                Config.SendSetRadio(Config.MainServerIP.Text, Config.MainServerPort.Text, ResetRelaysRadioRS232_1() & "HAGO" & ResetRelaysRadioRS232_2())
            End If
        End If
        Exit Sub
    End Sub

    Public Sub CallButton_Click(sender As Object, e As EventArgs) Handles CallButton.Click
        If Int1Active = False And Int2Active = False Then
        Else
            ' LestijdOn blocks a call, but a busy lesson-time worker alone does not, unlike the
            ' music handler.
            If CalamiteitenOn = True Or AlarmOn = True Or LestijdOn = True Then Exit Sub
            If InStr(BusyLabel.Text, "alarm") <> 0 Then Exit Sub
            ' A call is also refused while BusyLabel reports an active microphone announcement.
            If InStr(BusyLabel.Text, "Omroep actief (Mic") <> 0 Then Exit Sub
            Try
                If sender.name = "CallButton" Then
                    With sender
                        .width = CallButtonLocatie(0)
                        .height = CallButtonLocatie(1)
                        .left = CallButtonLocatie(2)
                        .top = CallButtonLocatie(3)
                    End With
                End If
            Catch ex As Exception
            End Try
            Dim SelectCallGroup As Boolean = False
            ' Hidden rows count here too, and either SelectGroupCol or SelectCol marks a row as
            ' selected.
            For u = 0 To Config.LokalenGrid.RowCount - 1
                If Config.LokalenGrid("SelectGroupCol", u).Value = True Or Config.LokalenGrid("SelectCol", u).Value = True Then SelectCallGroup = True
            Next
            If SelectCallGroup = False And CallOn = False Then
                MessageboxShow("Er is geen omroepgroep geselecteerd.", False, True, False)
                Exit Sub
            End If
            If CallOn = False Then
                CallOn = True
                CallButton.Image = My.Resources.SHP8O2_Green_on
                Config.SendSetCall(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysOmroepRS232_1() + "HAGO" + SetRelaysOmroepRS232_2())
                ' RunWorkerAsync throws if the worker is already running, hence the IsBusy check.
                If Config.CallBackgroundWorker.IsBusy <> True Then Config.CallBackgroundWorker.RunWorkerAsync()
                If Config.AutoDisconCheck.Checked Then
                    ' AutoDisconTime is in seconds and Interval in milliseconds, so a value of 30
                    ' gives 30000 ms before the disconnect timer fires.
                    Config.CallDisconTimer.Interval = Config.AutoDisconTime.Value * 1000
                    Config.CallDisconTimer.Enabled = True
                End If
            Else
                ' The auto-disconnect timer is disabled first so it cannot fire while the call is
                ' being torn down.
                Config.CallDisconTimer.Enabled = False
                CallOn = False
                CallCancel = True
                CallButton.Image = My.Resources.SHP8O2_Green
                If Config.NetwerkRadio.Checked Then
                    Config.StopAudioClient()
                End If
                Config.SendSetCall(Config.MainServerIP.Text, Config.MainServerPort.Text, ResetRelaysOmroepRS232_1() & "HAGO" & ResetRelaysOmroepRS232_2())
                ' After the call relays are reset, the call selection is cleared through
                ' DeselectButton_Click.
                DeselectButton_Click(sender, Nothing)
                ' Forcing MusicOn to False makes MusicButton_Click take its start branch and send
                ' the music relays again after the call reset. If no music group is selected, it
                ' shows its message and music stays off.
                If MusicOn = True Then
                    MusicOn = False
                    MusicButton_Click(sender, Nothing)
                End If
            End If
        End If
        Exit Sub
    End Sub

#End Region

End Class
