' Runs the alarm side of the configuration form. Two background workers play an MP3 for a calamity
' alarm or a BHV alarm after a start delay and then stay busy until their cancel flag is set. A
' third worker updates the serial port DTR/RTS lines every 300 ms from shared flags. BHVAlarm
' switches the BHV state on or off, sends relay strings to the server and starts
' CallBackgroundWorker. The lesson-time grid is copied to and from the LTGrp array for the
' selected group. On closing, the form commits all grid edits, then calls Main's save routines in
' a fixed order with pauses between them.
Imports System.ComponentModel
Imports VCProX
Imports System.IO.Ports

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calamity alarm worker; it only finishes once CalamiteitenCancel becomes True, so its IsBusy
    ''' stays True for the whole alarm.
    ''' </summary>
    Private Sub CalamiteitenBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CalamiteitenBackgroundWorker.DoWork

        'Calamiteit alarm

        Dim VolumeN As Integer
        ' Receives the OtherSoundVolume cell of the matching row and is passed as PlayerMP3's
        ' third argument.
        Dim AlarmTime As Single
        Dim DateActionStart As Date

        ' Counts 50 ms passes; the limit of 1800 caps the wait on the player at about 90 seconds
        ' (1800 × 50 ms), plus the time spent in DoEventsOnUi.
        Dim Cancel As Integer = 0

        ' Cleared first so a cancel left over from an earlier alarm does not end this run at once.
        CalamiteitenCancel = False
        If CalVoorToonCheck.Checked = True Then
            ' The system play volume is saved here and restored after playback, whether the sound
            ' ended, timed out or was cancelled.
            VolumeN = VolumeControl.GetPlayVolume(vcPlayDest.PLAYSYS)
            ' Plays the first OtherSoundsGrid row whose first cell equals the pre-tone combo text;
            ' Exit For stops after that match, and if no row matches nothing plays.
            For Sn1 As Integer = 0 To OtherSoundsGrid.RowCount - 1
                If CalVoortoonCombo.Text = OtherSoundsGrid.Rows(Sn1).Cells(0).Value Then
                    Try


                        ' Start delay depends on the transport: 3 s in network mode, 2 s in serial
                        ' mode, with DoEventsOnUi called in a busy loop until the deadline passes.
                        If NetwerkRadio.Checked = True Then
                            DateActionStart = Now.AddMilliseconds(3000)
                            Do While DateActionStart > Now
                                DoEventsOnUi()
                            Loop
                        End If
                        If SerieleRadio.Checked = True Then
                            DateActionStart = Now.AddMilliseconds(2000)
                            Do While DateActionStart > Now
                                DoEventsOnUi()
                            Loop
                        End If
                        AlarmTime = OtherSoundsGrid.Item("OtherSoundVolume", Sn1).Value
                        ' Path is the startup folder, the Geluiden subfolder, the row's
                        ' OtherSoundCombo value and ".mp3"; the sound card is the selected
                        ' ClientSoundCardsCombo index.
                        PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Sn1).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, AlarmTime, False)

                    Catch ex As Exception
                    End Try
                    ' Any exception in the delay or in starting playback is ignored, and the
                    ' worker still goes on to the wait loops below.
                    Exit For
                End If
            Next


            ' Ends as soon as the player worker is no longer busy, the alarm is cancelled, or the
            ' 1800-pass cap is reached.
            Do While CalamiteitenCancel <> True And Cancel < 1800 And PlayMP3.MP3BackgroundWorker.IsBusy = True
                Cancel = Cancel + 1
                DoEventsOnUi()
                System.Threading.Thread.Sleep(50)
            Loop
            PlayerMP3Stop()
            VolumeControl.SetPlayVolume(vcPlayDest.PLAYSYS, VolumeN)
        End If
        ' Runs whether or not the pre-tone check is set, holding the worker until the cancel flag
        ' arrives.
        Do While CalamiteitenCancel <> True
            Cancel = Cancel + 1
            DoEventsOnUi()
            System.Threading.Thread.Sleep(50)
        Loop

    End Sub
    ''' <summary>
    ''' Endless loop, one pass every 300 ms; does nothing while the serial port is closed.
    ''' </summary>
    Private Sub MicLedBackground_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles MicLedBackground.DoWork
        'Microfoon check led en PTT check 
        Do
            If SerialPort1.IsOpen = True Then
                ' While SystemBusy is set, RTS is forced low before any other rule is applied.
                If SystemBusy = True Then SerialPort1.RtsEnable = False
                ' During a pre-tone, DTR flips on each pass, giving a 300 ms on, 300 ms off
                ' pattern.
                If PreToneActive = True Then
                    If SerialPort1.DtrEnable = True Then
                        SerialPort1.DtrEnable = False
                    Else
                        SerialPort1.DtrEnable = True
                    End If
                Else

                    ' During a call DTR is held low.
                    If CallOn = True Then
                        SerialPort1.DtrEnable = False
                    Else

                        ' While the system is busy, the lines are not synchronised to the
                        ' microphone flags.
                        If SystemBusy Then GoTo Endsub

                        ' Each line is only written when it differs from
                        ' MicDtrEnabled/MicRtsEnabled, so the port is not touched on passes where
                        ' nothing changed.
                        If MicDtrEnabled = False And SerialPort1.DtrEnable = True Then SerialPort1.DtrEnable = False
                        If MicRtsEnabled = False And SerialPort1.RtsEnable = True Then SerialPort1.RtsEnable = False
                        If MicDtrEnabled = True And SerialPort1.DtrEnable = False Then SerialPort1.DtrEnable = True
                        If MicRtsEnabled = True And SerialPort1.RtsEnable = False Then SerialPort1.RtsEnable = True
                    End If
                End If
            End If
Endsub:
            System.Threading.Thread.Sleep(300)
        Loop
    End Sub
    ''' <summary>
    ''' BHV alarm worker; same delay, play, wait and hold sequence as the calamity worker, but with
    ''' no pre-tone check and a fixed grid row.
    ''' </summary>
    Private Sub BhvBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BhvBackgroundWorker.DoWork


        'BHV alarm


        Dim AlarmTime As Single
        Dim DateActionStart As Date

        Dim Cancel As Integer = 0

        BhvCancel = False
        Dim VolumeN As Integer = VolumeControl.GetPlayVolume(vcPlayDest.PLAYSYS)

        Try


            If NetwerkRadio.Checked = True Then
                DateActionStart = Now.AddMilliseconds(3000)
                Do While DateActionStart > Now
                    DoEventsOnUi()
                Loop
            End If
            If SerieleRadio.Checked = True Then
                DateActionStart = Now.AddMilliseconds(2000)
                Do While DateActionStart > Now
                    DoEventsOnUi()
                Loop
            End If
            ' The sound row is CurrentBhv + 4; for example, CurrentBhv 1 uses row 5.
            AlarmTime = OtherSoundsGrid.Item("OtherSoundVolume", CurrentBhv + 4).Value

            PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", CurrentBhv + 4).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, AlarmTime, False)

        Catch ex As Exception
        End Try

        ' Cleared again after the start delay, so a cancel set during the delay is discarded and
        ' only a later cancel ends the waits below.
        BhvCancel = False
        Do While BhvCancel <> True And Cancel < 1800 And PlayMP3.MP3BackgroundWorker.IsBusy = True
            Cancel = Cancel + 1
            DoEventsOnUi()
            System.Threading.Thread.Sleep(50)
        Loop
        PlayerMP3Stop()
        VolumeControl.SetPlayVolume(vcPlayDest.PLAYSYS, VolumeN)
        Do While BhvCancel <> True
            Cancel = Cancel + 1
            DoEventsOnUi()
            System.Threading.Thread.Sleep(50)
        Loop

    End Sub

    ''' <summary>
    ''' Toggles BHV: when BhvOn is False it starts the alarm, otherwise it stops it.
    ''' </summary>
    Public Sub BHVAlarm(ByVal Status As Boolean, ByVal Bhv123 As Integer)
        'Bhv123 afhankelijk
        If Int1Active = False And Int2Active = False Then Exit Sub
        ' Ignored while a calamity or general alarm is on, or when the busy label contains
        ' "alarm"; InStr gives a position, so any nonzero result counts as True.
        If CalamiteitenOn = True Or AlarmOn = True Then Exit Sub
        If InStr(Main.BusyLabel.Text, "alarm") Then Exit Sub
        ' Start: records which BHV is active and sends the relay-set string, built from two RS232
        ' parts joined by "HAGO".
        If BhvOn = False Then
            BhvOn = True
            CurrentBhv = Bhv123
            Main.AlarmButton.Image = My.Resources.SHP8O2_Green_on
            'Send Setrelay aan de Server
            SendSetBhv(MainServerIP.Text, MainServerPort.Text, Main.SetRelaysBhvRS232_1(Bhv123) + "HAGO" + Main.SetRelaysBhvRS232_2(Bhv123))
            ' CallBackgroundWorker is only started if it is idle, so a running worker is not
            ' restarted.
            If CallBackgroundWorker.IsBusy = False Then CallBackgroundWorker.RunWorkerAsync()


        Else
            ' Stop: BhvCancel ends BhvBackgroundWorker's wait loops, and CurrentBhv returns to 0.
            BhvOn = False
            BhvCancel = True
            CurrentBhv = 0
            Main.AlarmButton.Image = My.Resources.SHP8O2_Green

            ' In network mode the audio client is stopped before the relays are reset.
            If NetwerkRadio.Checked = True Then StopAudioClient()

            'Send Setrelay uit aan de Server(de relay is getoggled)

            SendSetBhv(MainServerIP.Text, MainServerPort.Text, Main.ResetRelaysBhvRS232_1() + "HAGO" + Main.ResetRelaysBhvRS232_2())
            ' If music had been on, the flag is cleared and Main's music button handler is called.
            If MusicOn = True Then
                MusicOn = False
                Main.MusicButton_Click(Nothing, Nothing)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Copies the lesson-time grid into LTGrp for the group whose radio button is checked.
    ''' </summary>
    Sub SaveLTGridToArray()
        ' If several radio buttons were checked, the last one tested wins; if none is checked,
        ' group 0 is used.
        Dim SelectedLektGRP As Integer = 0

        Dim ii As Integer
        Dim jj As Integer

        If LRGrp1.Checked = True Then SelectedLektGRP = 1
        If LRGrp2.Checked = True Then SelectedLektGRP = 2
        If LRGrp3.Checked = True Then SelectedLektGRP = 3
        If LRGrp4.Checked = True Then SelectedLektGRP = 4
        If LRGrp5.Checked = True Then SelectedLektGRP = 5
        If LRGrp6.Checked = True Then SelectedLektGRP = 6
        If LRGrp7.Checked = True Then SelectedLektGRP = 7
        If LRGrp8.Checked = True Then SelectedLektGRP = 8
        'Grid to Array
        LTGrp(SelectedLektGRP, 0, 101) = LestijdGrid.RowCount
        ' Cell (row ii, column jj) goes to LTGrp(group, jj, ii) for columns 0 to 6; the row count
        ' is kept in the column 0, index 101 slot.
        For ii = 0 To LestijdGrid.RowCount - 1
            For jj = 0 To 6
                LTGrp(SelectedLektGRP, jj, ii) = LestijdGrid.Rows(ii).Cells(jj).Value
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reverse of SaveLTGridToArray, using the same group selection and the same array layout.
    ''' </summary>
    Sub LoadArrayToLTGrid()
        Dim SelectedLektGRP As Integer = 0

        Dim ii As Integer
        Dim jj As Integer
        If LRGrp1.Checked = True Then SelectedLektGRP = 1
        If LRGrp2.Checked = True Then SelectedLektGRP = 2
        If LRGrp3.Checked = True Then SelectedLektGRP = 3
        If LRGrp4.Checked = True Then SelectedLektGRP = 4
        If LRGrp5.Checked = True Then SelectedLektGRP = 5
        If LRGrp6.Checked = True Then SelectedLektGRP = 6
        If LRGrp7.Checked = True Then SelectedLektGRP = 7
        If LRGrp8.Checked = True Then SelectedLektGRP = 8
        ' A stored count that is zero or not numeric becomes 1, so the grid always gets at least
        ' one row.
        If Val(LTGrp(SelectedLektGRP, 0, 101)) = 0 Then LTGrp(SelectedLektGRP, 0, 101) = 1

        LestijdGrid.RowCount = LTGrp(SelectedLektGRP, 0, 101)
        For ii = 0 To LestijdGrid.RowCount - 1
            For jj = 0 To 6
                LestijdGrid.Rows(ii).Cells(jj).Value = LTGrp(SelectedLektGRP, jj, ii)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Change flags start False on each load, so only edits made after loading trigger the
    ''' conditional sends on closing.
    ''' </summary>
    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LTChanged = False
        ABChanged = False
        ClientChanged = False
        UsersChanged = False
        GroupsChanged = False
    End Sub

    Private Sub Config_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim DateActionStart As Date

        e.Cancel = False
        Try
            SyncForm.Show()

            If Tijdpakker.Visible = True Then Tijdpakker.Visible = False
            ' The edit mode is switched around EndEdit and then set back, so pending cell edits
            ' are committed before the save routines read the grids.
            LTTableGrid.EditMode = DataGridViewEditMode.EditOnF2
            LTTableGrid.EndEdit()
            LTTableGrid.EditMode = DataGridViewEditMode.EditOnEnter

            LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
            LokalenGrid.EndEdit()
            LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter

            RS232Grid.EndEdit()
            LestijdGrid.EndEdit()
            GrpDescrpGrid.EndEdit()
            OtherSoundsGrid.EndEdit()
            SoundsGrid.EndEdit()
            AudioStreamingGrid.EndEdit()
            ClientGrid.EndEdit()
            UserGrid.EditMode = DataGridViewEditMode.EditOnF2
            UserGrid.EndEdit()
            UserGrid.EditMode = DataGridViewEditMode.EditOnEnter
            Int1InputsGrid.EndEdit()
            Int2InputsGrid.EndEdit()


            LestijdGrid.Focus()
            ' If this client's LED on Main is hidden, or in demo mode, all sending is skipped and
            ' control goes straight to hiding the form.
            If MeClient = 1 And Main.CLLedOn1.Visible = False Then GoTo Endsub
            If MeClient = 2 And Main.CLLedOn2.Visible = False Then GoTo Endsub
            If MeClient = 3 And Main.CLLedOn3.Visible = False Then GoTo Endsub
            If MeClient = 4 And Main.CLLedOn4.Visible = False Then GoTo Endsub
            If DemoMode = True Then GoTo Endsub
            ' The seconds timer is paused and StillSending is set for the whole save sequence.
            Main.SecondsTimer.Enabled = False
            StillSending = True
            Main.SetLokDisplay()

            ' Rooms, groups, lesson times and users are only sent when their change flags are set;
            ' configuration, clients, local settings, audio streaming and inputs are sent on every
            ' close.
            If ABChanged = True Then
                SyncForm.Label2.Text = "Lokalen verzenden"
                SyncForm.Label2.Refresh()
                Main.SaveABGrid(False) 'Lokalen 
                DateActionStart = Now.AddMilliseconds(1500)
                Do While DateActionStart > Now
                    Application.DoEvents()
                Loop
            End If
            SyncForm.Label2.Text = "Groepen verzenden"
            SyncForm.Label2.Refresh()
            If GroupsChanged = True Then
                Main.SaveGroups()
                DateActionStart = Now.AddMilliseconds(1500)
                Do While DateActionStart > Now
                    Application.DoEvents()
                Loop
            End If

            SyncForm.Label2.Text = "Configuratie verzenden"
            SyncForm.Label2.Refresh()
            ' Followed by the longest pause (2.5 s); Application.DoEvents keeps SyncForm
            ' repainting during each wait.
            Main.SaveConfig() 'Timeserver, Zendprioriteit                           
            DateActionStart = Now.AddMilliseconds(2500)
            Do While DateActionStart > Now
                Application.DoEvents()
            Loop
            SyncForm.Label2.Text = "Clients verzenden"
            SyncForm.Label2.Refresh()
            Main.SaveClients() 'Friendlynames
            DateActionStart = Now.AddMilliseconds(500)
            Do While DateActionStart > Now
                Application.DoEvents()
            Loop

            If LTChanged = True Then
                SyncForm.Label2.Text = "Lestijden verzenden"
                SyncForm.Label2.Refresh()
                Main.SaveLestijden()
                DateActionStart = Now.AddMilliseconds(1000)
                Do While DateActionStart > Now
                    Application.DoEvents()
                Loop
            End If

            SyncForm.Label2.Text = "Lokale instellingen verzenden"
            SyncForm.Label2.Refresh()
            Main.SaveLocalSettings()
            SyncForm.Label2.Text = "Audio/Data verzenden"
            SyncForm.Label2.Refresh()
            Main.SaveAudioStreaming()
            If UsersChanged = True Then
                SyncForm.Label2.Text = "Save Users"
                SyncForm.Label2.Refresh()
                Main.SaveUsers()
            End If
            SyncForm.Label2.Text = "Inputs verzenden"
            SyncForm.Label2.Refresh()
            Main.SaveInputs()
            Main.SetOrganisatie()
            StillSending = False
            Main.ShowABRows()
            Main.SetLokDisplay()
            ' Only without a send fault is there an extra 0.5 s pause and statusTimerVariable set
            ' to 2.
            If SendFault = False Then
                DateActionStart = Now.AddMilliseconds(500)
                Do While DateActionStart > Now
                    Application.DoEvents()
                Loop

                statusTimerVariable = 2
            End If

            'Set Groups disable picture and reset text if group name is empty---+

            For tel As Integer = 1 To 15
                ' Groups above MaxGrp get the disabled picture and are cleared in GrpDescrpGrid;
                ' for example, with MaxGrp 10, groups 11 to 15 are disabled. A non-numeric MaxGrp
                ' gives 0 and disables all 15.
                If tel > Val(MaxGrp.Text) Then
                    Main.Controls("GroupPic" + Trim(Str(tel))).BackgroundImage = My.Resources.LSGroupsDisabled
                    Main.Controls("GroupPic" + tel.ToString).BackColor = Color.White
                    GrpDescrpGrid.Item("GroupSelected", tel - 1).Value = False
                    GrpDescrpGrid.Item("GroupRadio", tel - 1).Value = False
                Else
                    Main.Controls("GroupPic" + Trim(Str(tel))).BackgroundImage = My.Resources.LSGroups
                End If
            Next

            DateActionStart = Now.AddMilliseconds(500)
            Do While DateActionStart > Now
                Application.DoEvents()
            Loop

            'Haalt de Holidays/Profiles op bij gebruik
            If Main.NextLTBackground.IsBusy = False Then Main.NextLTBackground.RunWorkerAsync()


            'Activate DCF picture if DCF checked is set----------------------------+
            If DCFActive.Checked = True Then
                ' The timeserver block below runs later, so when both options are checked its
                ' image replaces the DCF one.
                Main.SyncStatusPicture.Visible = True
                If LastDCFSynch.Text = "N/A" Then
                    Main.SyncStatusPicture.Image = My.Resources.DCFiconInActive
                Else
                    Main.SyncStatusPicture.Image = My.Resources.DCFiconActive
                End If

            End If

            'Activate Sync picture if Timeserver checked is set
            If TimeserverActive.Checked = True Then
                Main.SyncStatusPicture.Visible = True
                ' Shown as bad when no sync has happened yet ("N/A") or the timeserver field is
                ' blank.
                If LastSync.Text = "N/A" Or Trim(TimeserverTxt.Text) = "" Then
                    Main.SyncStatusPicture.Image = My.Resources.TimeSyncBad
                Else
                    Main.SyncStatusPicture.Image = My.Resources.TimeSyncOK
                End If

            End If
            'If no timesync option is selected then dont show the sync picture----------------+
            If DCFActive.Checked = False And TimeserverActive.Checked = False Then Main.SyncStatusPicture.Visible = False

            ' The config-open message is only sent when no send fault occurred.
            If SendFault = False Then SendConfigOpen(MainServerIP.Text, MainServerPort.Text, False, "")
' Reached both by the early skips and at the end of a normal save sequence.
Endsub:
            Me.Visible = False
            Main.SecondsTimer.Enabled = True
            SendFault = False
        Catch ex As Exception
            ' On an error, the same cleanup as the normal path runs, and the message is shown.
            StillSending = False
            Me.Visible = False
            Main.SecondsTimer.Enabled = True
            SendFault = False
            MsgBox(ex.Message)
        End Try
        ' Runs on every path: clears the busy state and label, and disposes SyncForm.
        SystemBusy = False
        Main.BusyLabel.Text = ""
        SyncForm.Dispose()

    End Sub

    ''' <summary>
    ''' Sets each LTGroupButton caption on Main from LTTableGrid; skipped while StartupFlag is set.
    ''' </summary>
    Sub SetButtonText()
        If StartupFlag = True Then Exit Sub
        Try
            Dim N As Integer = 0

            For Each sender As Control In Main.Controls
                If InStr(sender.Name, "LTGroupButton") Then
                    ' Only the last character of the name is read as the number; for example,
                    ' LTGroupButton3 takes its text from row 2.
                    N = Val(Microsoft.VisualBasic.Right(sender.Name(), 1))
                    If sender.Enabled = True Then
                        sender.Text = LTTableGrid.Rows(N - 1).Cells("LTTableDiscryption").Value
                    Else
                        ' Disabled buttons get an empty caption.
                        sender.Text = ""
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
        ' Runs even if an exception was swallowed above.
        Main.Refresh()
    End Sub

End Class
