' Filters the local-numbers grid in Config to the active interfaces and slave checkboxes, and
' collects the visible numbers into VisibleRows and VisibleRowIndex. Reacts to BusyLabel status
' text by starting or stopping looped alarm sounds on the second MP3 player and resetting alarm
' buttons and flags. PlayaudioLoopFile holds the current looped sound path. The file also restores
' the window from the tray icon, fills the sound-card combo through the VCProX volume control,
' starts the NextLTBackground worker on a timer tick, and converts WAV files to MP3 with an
' external encoder.
Imports VCProX 'Load VCProX libary

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in passes over Config.LokalenGrid. It picks a mode from the active interfaces, sets
    ''' each row's visibility from the first four characters of column 0, then shows the extra rows
    ''' of checked slave checkboxes. Last, it gathers the visible rows into the two lists.
    ''' </summary>
    Public Sub ShowABRows()
        'Only used when > 1 client is used
        'Filter treeview on chosen client
        VisibleRows.Clear() 'Clear visible rows
        ' Both lists are rebuilt in step, so VisibleRows(i) is always the column-0 value of grid
        ' row VisibleRowIndex(i).
        VisibleRowIndex.Clear() 'Clear visible rows index

        ' 0 = no interface active, 1 = first only, 2 = second only, 3 = both. It stays 0 if
        ' neither radio button is checked.
        Dim ShowRowsValue As Integer = 0
        'Aan
        If Config.NetwerkRadio.Checked = True Then
            ' In network mode the value comes from AudioIntActive in grid rows 0 and 1. If both
            ' are False, none of these lines match and the value stays 0.
            If Config.AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And Config.AudioStreamingGrid.Item("AudioIntActive", 1).Value = False Then ShowRowsValue = 1 'Only show first interface
            If Config.AudioStreamingGrid.Item("AudioIntActive", 1).Value = True And Config.AudioStreamingGrid.Item("AudioIntActive", 0).Value = False Then ShowRowsValue = 2 'Only show second interface
            If Config.AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And Config.AudioStreamingGrid.Item("AudioIntActive", 1).Value = True Then ShowRowsValue = 3 'Show both interfaces
        End If
        If Config.SerieleRadio.Checked = True Then
            ' Set before the grid is read, so serial mode ends with at least 1 even when both
            ' interfaces are inactive or reading RS232Grid throws.
            ShowRowsValue = 1 'Serial use always interface 1
            ' Any exception while reading RS232Grid keeps whatever value was already set.
            Try
                If Config.RS232Grid.Item("RS232Active", 0).Value = True And Config.RS232Grid.Item("RS232Active", 1).Value = False Then ShowRowsValue = 1 'Only show first interface
                If Config.RS232Grid.Item("RS232Active", 1).Value = True And Config.RS232Grid.Item("RS232Active", 0).Value = False Then ShowRowsValue = 2 'Only show second interface
                If Config.RS232Grid.Item("RS232Active", 0).Value = True And Config.RS232Grid.Item("RS232Active", 1).Value = True Then ShowRowsValue = 3 'Show both interfaces
            Catch ex As Exception

            End Try
        End If


        ' With no active interface, every row is hidden, and the mode is then forced to 1 so the
        ' passes below still run for interface 1.
        If ShowRowsValue = 0 Then
            'Hide all rows
            For ShowRows As Integer = 0 To (Config.LokalenGrid.RowCount - 1)
                Dim row As DataGridViewBand = Config.LokalenGrid.Rows(ShowRows)
                row.Visible = False 'Set all rows invisible
            Next

            ShowRowsValue = 1
        End If

        ' Base pass that sets every row on or off. Example: in mode 1, a number "1_0012" is shown
        ' and "2_0012" is hidden. In mode 3 both are shown.
        For ShowRows As Integer = 0 To (Config.LokalenGrid.RowCount - 1)
            Dim row As DataGridViewBand = Config.LokalenGrid.Rows(ShowRows)
            'Falter clients
            If ShowRowsValue = 1 Then If Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) = "1_00" Then row.Visible = True Else row.Visible = False
            If ShowRowsValue = 2 Then If Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) = "2_00" Then row.Visible = True Else row.Visible = False
            If ShowRowsValue = 3 Then If Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) = "1_00" Or Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) = "2_00" Then row.Visible = True Else row.Visible = False
        Next

        ' This pass only turns rows on, never off. For each checked control named "CheckBoxInt…",
        ' rows whose first four characters match the last four of the checkbox name become
        ' visible. For example, a checkbox ending in "1_03" shows every "1_03…" number.
        If ShowRowsValue = 1 Or ShowRowsValue = 3 Then
            For Each p In Config.SlavesInt1GroupBox.Controls
                'Interface 1
                If Microsoft.VisualBasic.Left(p.Name, 11) = "CheckBoxInt" Then
                    ' TryCast gives Nothing for a non-CheckBox control with a matching name. The
                    ' ?. then yields Nothing, which If treats as not checked.
                    Dim OneMoreChb As CheckBox = TryCast(p, CheckBox)
                    If OneMoreChb?.Checked Then
                        'Then show alle the correct numbers
                        For ShowRows As Integer = 0 To (Config.LokalenGrid.RowCount - 1)
                            Dim row As DataGridViewBand = Config.LokalenGrid.Rows(ShowRows)
                            'Show numbers known in selected interface/slave
                            If Microsoft.VisualBasic.Right(OneMoreChb.Name, 4) = Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) Then row.Visible = True 'Only visible when checkbox true 
                        Next

                    End If
                End If
            Next
        End If

        ' Same as the interface 1 pass, but over the second interface's group box.
        If ShowRowsValue = 2 Or ShowRowsValue = 3 Then
            For Each p In Config.SlavesInt2GroupBox.Controls
                'Interface 2
                If Microsoft.VisualBasic.Left(p.Name, 11) = "CheckBoxInt" Then
                    Dim OneMoreChb As CheckBox = TryCast(p, CheckBox)
                    If OneMoreChb?.Checked Then
                        'Then show alle the correct numbers
                        For ShowRows As Integer = 0 To (Config.LokalenGrid.RowCount - 1)
                            Dim row As DataGridViewBand = Config.LokalenGrid.Rows(ShowRows)
                            'Show numbers known in selected interface/slave
                            If Microsoft.VisualBasic.Right(OneMoreChb.Name, 4) = Microsoft.VisualBasic.Left(Config.LokalenGrid.Item(0, ShowRows).Value, 4) Then row.Visible = True 'Only visible when checkbox true 
                        Next

                    End If
                End If
            Next
        End If

        'Save local numbersto VisibleRows
        For ShowRows As Integer = 0 To (Config.LokalenGrid.RowCount - 1)
            Dim row As DataGridViewBand = Config.LokalenGrid.Rows(ShowRows)
            ' Visible numbers ending in "9" are left out of the lists.
            If row.Visible = True And Not Microsoft.VisualBasic.Right(Config.LokalenGrid.Item(0, ShowRows).Value, 1) = "9" Then
                VisibleRows.Add(Config.LokalenGrid.Item(0, ShowRows).Value)
                VisibleRowIndex.Add(ShowRows)
            End If
            'Numbers behind z
            If row.Visible = True And Microsoft.VisualBasic.Right(Config.LokalenGrid.Item(0, ShowRows).Value, 1) = "9" Then
                ' For a visible number ending in "9", column 6 is replaced by "VTR" when it still
                ' equals the number itself. Example: "1_0019" with column 6 "1_0019" becomes
                ' "VTR".
                If Config.LokalenGrid.Item(0, ShowRows).Value = Config.LokalenGrid.Item(6, ShowRows).Value Then Config.LokalenGrid.Item(6, ShowRows).Value = "VTR"
            End If

        Next

    End Sub

    ''' <summary>
    ''' Order matters: startup exits first, LestijdOn is set, and the wait message exits before any
    ''' sound changes. Empty text stops both players and, at the end, clears all alarm flags. Alarm
    ''' texts choose an OtherSoundsGrid row: 3 evacuation, 4 "Stil", 5–7 BHV 1–3. That row's sound
    ''' is played looped on PlayerMP3_2.
    ''' </summary>
    Private Sub BusyLabel_TextChanged(sender As Object, e As System.EventArgs) Handles BusyLabel.TextChanged

        ' BusyLabel changed, check label text for actions. (busy, network problems, etc.)

        'Do nothing when program is starting up.
        If StartupFlag = True Then Exit Sub

        'Lestijd knipperen als Busylabel lestijd bevat
        If Not InStr(BusyLabel.Text, "Lestijd") = 0 Then LestijdOn = True Else LestijdOn = False

        'Stap 2. Wacht tijdens ontvangen of versturen van gegevens
        If Not InStr(BusyLabel.Text, "Een ogenblik geduld A.U.B.") = 0 Then Exit Sub

        ' Check for normal condition
        If BusyLabel.Text = "" Then

            'Stop background music.
            If PlayMP3.MP3BackgroundWorker.IsBusy Then
                ' Empty text means the normal state, so any background music on either player is
                ' stopped.
                PlayerMP3Stop()
            End If

            If PlayMP3_2.MP3BackgroundWorker_2.IsBusy Then
                PlayerMP3Stop_2()
            End If

        Else
            ' Ontruimingsalarm
            If Not InStr(BusyLabel.Text, "Ontruimings alarm actief") = 0 Then
                'Do nothing, yet. (Service will handle citofucntion)

            Else
                ' BHV alarm
                If Not InStr(BusyLabel.Text, "BHV") = 0 Then
                    'BHV alarms are handled below
                ElseIf InStr(BusyLabel.Text, "Stil") = 0 Then
                    ' Reached for non-empty text that holds neither "BHV" nor "Stil".
                    ' PlayaudioLoopFile is cleared so no loop is resumed later.
                    PlayerMP3Stop_2() 'Stop the background sound
                    PlayaudioLoopFile = "" 'Forget about saved sound, no need to repeat sound after alarm draw
                Else
                    If Config.StilAlarmInput < 9 Then
                        'Voor aanwijzing (Diff bestand)
                        Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 4).Value
                        ' The path is the startup folder plus Geluiden plus the combo value plus
                        ' ".mp3". For example, the value "Bel" gives StartupPath\Geluiden\Bel.mp3.
                        PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 4).Value + ".mp3"
                        Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                    Else
                        'Voor aanwijzing (diff bestand)
                        Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 4).Value
                        PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 4).Value + ".mp3"
                        Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                    End If
                End If


                ' InStr returns the match position, and any non-zero value counts as True. In
                ' network mode it waits about 1.8 s while pumping messages. The label can change
                ' during that wait, so the text is checked again before playing.
                If InStr(BusyLabel.Text, "BHV 1 alarm actief") Then
                    If Config.NetwerkRadio.Checked Then
                        Dim tstart As DateTime = Now
                        Dim tstop As DateTime = tstart.AddMilliseconds(1800)
                        While (tstop > Now)
                            Application.DoEvents()
                        End While
                    End If

                    ' Re-check after the wait, so a BHV alarm cancelled meanwhile starts no sound.
                    If InStr(BusyLabel.Text, "BHV 1 alarm actief") Then
                        'Audio file info 
                        Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 5).Value
                        PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 5).Value + ".mp3"
                        Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                    End If
                End If

                If InStr(BusyLabel.Text, "BHV 2 alarm actief") Then
                    If Config.NetwerkRadio.Checked Then
                        Dim tstart As DateTime = Now
                        Dim tstop As DateTime = tstart.AddMilliseconds(1800)
                        While (tstop > Now)
                            Application.DoEvents()
                        End While
                    End If

                    If InStr(BusyLabel.Text, "BHV 2 alarm actief") Then
                        'Audio file info 
                        Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 6).Value
                        PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 6).Value + ".mp3"
                        Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                    End If
                End If

                If InStr(BusyLabel.Text, "BHV 3 alarm actief") Then
                    If Config.NetwerkRadio.Checked Then
                        Dim tstart As DateTime = Now
                        Dim tstop As DateTime = tstart.AddMilliseconds(1800)
                        While (tstop > Now)
                            Application.DoEvents()
                        End While
                    End If
                    If InStr(BusyLabel.Text, "BHV 3 alarm actief") Then
                        'Audio file info 
                        Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 7).Value
                        PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 7).Value + ".mp3"
                        Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                    End If
                End If


            End If
            ' Checked outside the branch above for every non-empty text. The evacuation branch
            ' above does nothing, so the evacuation sound (row 3) is started only here.
            If Not InStr(BusyLabel.Text, "Ontruimings alarm actief") = 0 Then
                If Config.NetwerkRadio.Checked Then
                    Dim tstart As DateTime = Now
                    Dim tstop As DateTime = tstart.AddMilliseconds(1800)
                    While (tstop > Now)
                        Application.DoEvents()
                    End While
                End If

                If Not InStr(BusyLabel.Text, "Ontruimings alarm actief") = 0 Then
                    'Alarm file info 
                    Dim VolumeControlValue As Single = Config.OtherSoundsGrid.Item("OtherSoundVolume", 3).Value
                    PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + Config.OtherSoundsGrid.Item("OtherSoundCombo", 3).Value + ".mp3"
                    Call PlayerMP3_2(PlayaudioLoopFile, Config.ClientSoundCardsCombo.SelectedIndex, VolumeControlValue, True)
                End If
            End If
        End If

        ' All alarms are cancelled.
        If BusyLabel.Text = "" Then
            ' Reset calamiteiten button
            If CalamiteitenOn Then
                ' Each reset sets the matching Cancel flag, clears the On flag and restores the
                ' button image.
                CalamiteitenCancel = True
                CalamiteitenOn = False
                CalamiteitenButton.Image = My.Resources.SHP8O1_Amber
            End If

            ' Reset albooth call
            If CallOn Then
                CallCancel = True
                CallOn = False
                CallButton.Image = My.Resources.SHP8O2_Green
                ' Called directly with Nothing as the event arguments.
                DeselectButton_Click(sender, Nothing)
            End If

            ' Reset Alarm and BHV.
            If AlarmOn Or BhvOn Then
                ' Cancel flags are set only for the alarms that were on, before both On flags are
                ' cleared. The looped alarm sound is then stopped.
                If AlarmOn Then AlarmCancel = True
                If BhvOn Then BhvCancel = True
                AlarmOn = False
                BhvOn = False
                AlarmButton.Image = My.Resources.SHP8B1_red
                PlayerMP3Stop_2()
            End If
        End If

    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        'Normalize window
        Visible = True
        WindowState = FormWindowState.Normal
        ' Setting TopMost on then off brings the window to the front without leaving it always on
        ' top.
        TopMost = True
        TopMost = False
    End Sub

    ''' <summary>
    ''' Rebuilds ClientSoundCardsCombo from the VCProX mixers. The combo's SelectedIndex is what
    ''' later calls pass to PlayerMP3_2.
    ''' </summary>
    Public Sub GetAllSoundcards()
        ' Soundcards for hardware addressing.
        Dim SelectLineIndex As Short = 0

        'Get sound card info
        ' List all PC sound cards that have a playback line
        Dim vc As IvcproVolumeControl2X = CType(Config.VolumeControl.GetOcx(), IvcproVolumeControl2X)

        'List a PC sound card that have a playback line
        ' Where -1 = error or no lines found
        '       >= 0 the line index
        Config.ClientSoundCardsCombo.Items.Clear()

        For i As Integer = 0 To vc.GetMixerCount() - 1
            vc.SelectMixer(i) 'Next soundcard
            SelectLineIndex = vc.GetLineIndex(True)
            ' Only mixers whose playback line index is exactly 0 are added. Error results (-1) and
            ' any other index are left out.
            If SelectLineIndex = 0 Then
                Config.ClientSoundCardsCombo.Items.Add(vc.GetMixerName())
            End If
        Next

    End Sub

    Sub NewTime(sender As Object, e As EventArgs)
        ' While the worker is busy the tick does nothing, and the agenda test is skipped too.
        If NextLTBackground.IsBusy Then 'If busy then do nothing. (Multiple threads can make problems)
        Else
            NextLTBackground.RunWorkerAsync() 'Start background work

            ' Runs on the calling thread right after the worker is started, not inside the worker.
            YearCalender.TestBlocked() 'test agenda
        End If
    End Sub

    ''' <summary>
    ''' Runs the LAME encoder with the medium preset on one WAV file and blocks until it exits.
    ''' Lame.exe is found by its bare name.
    ''' </summary>
    Private Sub ConvertWavToMP3(WavFile As String)

        Dim myProcess As New Process()
        Dim OutputTextString As String = Nothing
        myProcess.StartInfo.FileName = "Lame.exe"
        ' Quotes inside the path are removed and the path is wrapped in quotes, so paths with
        ' spaces pass as one argument.
        myProcess.StartInfo.Arguments = " --nohist --preset medium " + Chr(34) + Replace(WavFile, Chr(34), "") + Chr(34) ' Chr(34) = "
        myProcess.StartInfo.CreateNoWindow = True
        myProcess.StartInfo.UseShellExecute = False
        'Redirect output to VB.NET form
        myProcess.StartInfo.RedirectStandardOutput = True
        myProcess.StartInfo.RedirectStandardError = True
        ' Status output is read from standard error line by line until the stream ends. DoEvents
        ' keeps the form responsive during the wait.
        myProcess.Start()

        'Collect status output
        Do Until myProcess.StandardError.EndOfStream()

            OutputTextString = OutputTextString + myProcess.StandardError.ReadLine() + Environment.NewLine
            Application.DoEvents()

        Loop
        ' Called only after standard error is fully read, so the process cannot stall on a full
        ' error pipe before exiting.
        myProcess.WaitForExit()
        myProcess.Dispose()

    End Sub

End Class
