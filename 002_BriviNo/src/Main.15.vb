' Handles three kinds of main-window buttons: the calamity toggle, the close button, and the
' lesson-time group buttons. The calamity toggle first ends an active call and stops the
' lesson-time worker, then sends set or reset relay strings to the main server. Closing turns off
' call, alarm and calamity through their own click handlers before it stops timers and closes.
' Group buttons shrink on left mouse down and grow back on mouse up, then flip the group's active
' flag, save the config and start the next-lesson-time worker.
Imports System.Threading

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub CalamiteitenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalamiteitenButton.Click
        Dim tmrTimeOut As Date
        Dim i As Integer
        ' With neither interface active the button does nothing.
        If (Int1Active = False) And (Int2Active = False) Then Exit Sub
        ' The call handler toggles, so calling it while CallOn switches the call off; the loop
        ' then keeps the UI pumping for 2.5 seconds before going on.
        If CallOn Then
            CallButton_Click(sender, Nothing)
            tmrTimeOut = Now.AddMilliseconds(2500)
            Do While (tmrTimeOut > Now)
                Application.DoEvents()
            Loop
        End If
        ' InStr gives a position or 0, so the Or is nonzero, and the sub exits, when BusyLabel
        ' contains either "Stil" or "alarm".
        If InStr(BusyLabel.Text, "Stil") Or InStr(BusyLabel.Text, "alarm") Then Exit Sub
        If Config.LestijdenBackgroundWorker.IsBusy Then
            LestijdCancel = True
            i = 0
            ' Polls at most 200 times with 50 ms sleeps, roughly 10 seconds plus DoEvents time,
            ' and sets the cancel flag again on each pass. The flag is cleared afterwards whether
            ' the worker stopped or the limit ran out.
            Do While (Config.LestijdenBackgroundWorker.IsBusy) And i < 200
                i = i + 1
                Application.DoEvents()
                Thread.Sleep(50)
                LestijdCancel = True

            Loop
            LestijdCancel = False

        End If


        If CalamiteitenOn = False Then
            ' Music is only switched off here when ResetMusic is unchecked.
            If Not Config.ResetMusic.Checked Then
                If MusicOn = True Then
                    MusicOn = False
                    MusicButton.Image = My.Resources.SHP8B2_Yellow
                End If
            End If
            CalamiteitenOn = True
            CalamiteitenButton.Image = My.Resources.SHP8O1_Amber_on
            ' The message is the first set string, then "HAGO", then the second set string.
            Config.SendSetCalamiTeiten(Config.MainServerIP.Text, Config.MainServerPort.Text, SetRelaysCalamiteitRS232_1() + "HAGO" + SetRelaysCalamiteitRS232_2())

            ' RunWorkerAsync on a busy BackgroundWorker throws, so it is only started when idle.
            If Not Config.CalamiteitenBackgroundWorker.IsBusy Then
                Config.CalamiteitenBackgroundWorker.RunWorkerAsync()
            End If

        Else
            CalamiteitenOn = False
            ' The worker is only signalled to cancel and is not waited for.
            CalamiteitenCancel = True

            CalamiteitenButton.Image = My.Resources.SHP8O1_Amber
            PlayMP3.PlayerMP3Stop()
            If Config.NetwerkRadio.Checked Then Config.StopAudioClient()
            ' Mirrors the send at switch-on, with the reset strings in place of the set strings.
            Config.SendSetCalamiTeiten(Config.MainServerIP.Text, Config.MainServerPort.Text, ResetRelaysCalamiteitRS232_1() & "HAGO" & ResetRelaysCalamiteitRS232_2())
        End If


    End Sub

    Private Sub CloseButon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButon.Click
        ' Not handled inside a timer's tick: under Mono the DoEvents that the tick goes on with
        ' takes the quit message that closing this window posts, and the program never ends.
        If ClickedInTick(AddressOf CloseButon_Click, sender, e) Then Exit Sub

        ' "Ja" is the Tag that MessBox sets from its Ja button.
        If MessageboxShow("Wilt u het cliënt programma FENRIFEN Plus beeindigen?", True, False, True) = "Ja" Then
            If CalamiteitenOn Or CallOn Or AlarmOn Or LestijdOn Then


                ' Each handler toggles, so each is called only while its mode is on. Call goes
                ' first, so the calamity handler then skips its own 2.5 second wait.
                If CallOn Then CallButton_Click(sender, Nothing)
                If AlarmOn Then AlarmButton_Click(sender, Nothing)
                If CalamiteitenOn Then CalamiteitenButton_Click(sender, Nothing)
                Dim tmrTimeOut = Now.AddMilliseconds(2500)
                Do While (tmrTimeOut > Now)
                    Application.DoEvents()
                Loop
            End If
            DeselectButton_Click(sender, Nothing)

            SecondsTimer.Enabled = False
            LedTimer.Enabled = False

            ' DemoMode is set only when none of the four CL LEDs is visible.
            If (CLLedOn1.Visible = 0) And (CLLedOn2.Visible = 0) And (CLLedOn3.Visible = 0) And (CLLedOn4.Visible = 0) Then DemoMode = True
            Int1Active = False
            Int2Active = False
            StatusTimer1 = -1
            StatusTimer2 = -1
            Me.InterfaceLed1.Visible = False
            Me.InterfaceLed2.Visible = False
            NotifyIcon1.Visible = False
            NotifyIcon1.Dispose()

            Close()

        End If

    End Sub

    Private Sub Loknm_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Groupnm15.MouseUp, Groupnm14.MouseUp, Groupnm13.MouseUp, Groupnm12.MouseUp, Groupnm11.MouseUp, Groupnm10.MouseUp, Groupnm9.MouseUp, Groupnm1.MouseUp, Groupnm2.MouseUp, Groupnm3.MouseUp, Groupnm4.MouseUp, Groupnm5.MouseUp, Groupnm6.MouseUp, Groupnm7.MouseUp, Groupnm8.MouseUp, Loknm16.MouseUp, Loknm17.MouseUp, Loknm21.MouseUp, Loknm18.MouseUp, Loknm19.MouseUp, Loknm20.MouseUp, Loknm22.MouseUp, Loknm23.MouseUp, Loknm24.MouseUp, Loknm25.MouseUp, Loknm28.MouseUp, Loknm26.MouseUp, Loknm29.MouseUp, Loknm27.MouseUp, Loknm1.MouseUp, Loknm2.MouseUp, Loknm3.MouseUp, Loknm30.MouseUp, Loknm5.MouseUp, Loknm4.MouseUp, Loknm6.MouseUp, Loknm7.MouseUp, Loknm8.MouseUp, Loknm9.MouseUp, Loknm10.MouseUp, Loknm12.MouseUp, Loknm13.MouseUp, Loknm14.MouseUp, Loknm11.MouseUp, Loknm15.MouseUp
        ' Any mouse up on these labels and groups moves focus to OrganisatiePic.
        OrganisatiePic.Focus()
    End Sub

    Private Sub LTGroupButtons_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LTGroupButton1.MouseDown, LTGroupButton2.MouseDown, LTGroupButton3.MouseDown, LTGroupButton4.MouseDown, LTGroupButton5.MouseDown, LTGroupButton6.MouseDown, LTGroupButton7.MouseDown, LTGroupButton8.MouseDown

        If e.Button = MouseButtons.Left Then

            ' The press effect moves the button 4 down and 4 right and shrinks it by 4 high and 8
            ' wide. The mouse up handler undoes exactly this, so each left down needs a matching
            ' left up to restore the size.
            sender.Top = sender.Top + 4
            sender.left = sender.left + 4
            sender.height = sender.height - 4
            sender.width = sender.width - 8
        End If
    End Sub

    Private Sub LTGroupButtons_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LTGroupButton1.MouseUp, LTGroupButton2.MouseUp, LTGroupButton3.MouseUp, LTGroupButton4.MouseUp, LTGroupButton5.MouseUp, LTGroupButton6.MouseUp, LTGroupButton7.MouseUp, LTGroupButton8.MouseUp

        If e.Button = MouseButtons.Left Then

            sender.height = sender.height + 4
            sender.width = sender.width + 8
            sender.Top = sender.Top - 4
            sender.left = sender.left - 4
        End If

        ' Refresh redraws the restored button before the config work below.
        Me.Refresh()
        If Config.LTGroupsSwitch.Checked = False Then Exit Sub

        ' The index comes from the last character of the control name: LTGroupButton3 gives "3",
        ' then 3 - 1 = 2. This works only for names ending in 1 to 8.
        Dim Index As Integer = CInt(Val(Strings.Right(sender.name, 1)) - 1)
        ' StartupFlag is held True only while the grid cell and GroupsActive are written, and is
        ' lowered before SaveConfig.
        StartupFlag = True

        If Config.LTTableGrid("LTTableActive", Index).Value = True Then
            Config.LTTableGrid("LTTableActive", Index).Value = False
            GroupsActive(Index) = False
        Else
            Config.LTTableGrid("LTTableActive", Index).Value = True
            GroupsActive(Index) = True
        End If
        StartupFlag = False
        SaveConfig()

        ' The same busy guard as for the calamity worker.
        If Not NextLTBackground.IsBusy Then
            NextLTBackground.RunWorkerAsync()
        End If

    End Sub
End Class
