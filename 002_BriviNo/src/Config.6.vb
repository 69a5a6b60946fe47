' Handles the mouse, editing and value-change events of the configuration form's grids, and runs
' two background playback jobs. A press or drag in a volume column turns the pointer's position
' into a value from 0 to 1. That value goes to the row where the press began, held in VolumeCurRow
' or VolumeOtherCurRow. Preview cells play "<name>.mp3" from the Geluiden folder through PlayMP3,
' and a press while a player is busy stops it instead. The user grid masks column 2 and limits
' what can be typed, and the two input grids switch which Input columns of LokalenGrid are shown.
' Both DoWork handlers save the mixer's source volume, wait a fixed delay for the transport mode,
' play a sound, wait for it to end, then restore the volume.
Imports System.Threading
Imports System.ComponentModel
Imports System.IO
Imports NAudio

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on left presses by column name: volume cells get a value, ChangeDirectory opens a file
    ''' picker, and PrePlay toggles a preview; header rows are ignored.
    ''' </summary>
    Private Sub SoundsGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SoundsGrid.CellMouseDown
        If e.RowIndex < 0 Then Exit Sub

        Dim Volume As Double
        Dim Volume2 As Single
        ' The row is kept so that CellMouseMove keeps writing to this row while the button stays
        ' down, even if the pointer moves onto another row.
        VolumeCurRow = e.RowIndex

        If e.Button = Windows.Forms.MouseButtons.Left And SoundsGrid.Columns(e.ColumnIndex).Name = "RS232Volume" Then
            ' Volume ends up as e.X divided by the column width: with a 200-pixel column and a
            ' press at x = 150, 200/100 = 2, 150/2 = 75 and 75/100 = 0.75. Values from 0.99 up
            ' snap to 1, so the right edge gives full volume.
            Volume = SoundsGrid.Columns(e.ColumnIndex).Width
            Volume = Volume / 100
            Volume = e.X / Volume / 100
            If Volume >= 0.99 Then Volume = 1
            SoundsGrid.Item(e.ColumnIndex, VolumeCurRow).Value = Volume
        End If

        If e.Button = Windows.Forms.MouseButtons.Left And SoundsGrid.Columns(e.ColumnIndex).Name = "ChangeDirectory" Then
            'Geluiden file openen
            OpenFileDialog.Filter = "Audio files (*.mp3)|*.mp3"
            OpenFileDialog.FileName = ""
            OpenFileDialog.InitialDirectory = Application.StartupPath & "\Geluiden\"
            ' Cancelling leaves SoundDirectory unchanged; otherwise the full chosen path is
            ' stored, not just the file name.
            If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            SoundsGrid.Item("SoundDirectory", e.RowIndex).Value = OpenFileDialog.FileName
        End If

        ' EndEdit runs first to commit any pending edit, so the volume and sound name read below
        ' are the current ones.
        If e.Button = Windows.Forms.MouseButtons.Left And SoundsGrid.Columns(e.ColumnIndex).Name = "PrePlay" Then
            'Preplay starten

            SoundsGrid.EndEdit()

            ' A press while either player is running only stops it, so the same cell works as play
            ' and stop; nothing new starts until the next press.
            If PlayMP3.MP3BackgroundWorker.IsBusy Then
                PlayMP3.PlayerMP3Stop()
                Exit Sub
            End If
            If PlayMP3_2.MP3BackgroundWorker_2.IsBusy Then
                PlayMP3_2.PlayerMP3Stop_2()
                Exit Sub
            End If

            ' The cell value is converted to Single implicitly. The path is built from the row's
            ' SoundsCombo text plus ".mp3", so the name must match a file in the Geluiden folder.
            ' Output goes to the card chosen in ClientSoundCardsCombo, and any exception from the
            ' player is swallowed.
            Volume2 = SoundsGrid.Item("RS232Volume", e.RowIndex).Value
            Try
                PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + SoundsGrid.Item("SoundsCombo", e.RowIndex).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, Volume2, False)
            Catch ex As Exception

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Drag handler: while the left button is held over the volume column, it recomputes the value
    ''' with the same x-to-width formula as CellMouseDown. It writes to the row saved at the press,
    ''' not the row under the pointer.
    ''' </summary>
    Private Sub SoundsGrid_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SoundsGrid.CellMouseMove
        If e.ColumnIndex < 0 Then Exit Sub
        Dim Volume As Double
        If e.Button = Windows.Forms.MouseButtons.Left And SoundsGrid.Columns(e.ColumnIndex).Name = "RS232Volume" Then
            Volume = SoundsGrid.Columns(e.ColumnIndex).Width
            Volume = Volume / 100
            Volume = e.X / Volume / 100
            If Volume >= 0.99 Then Volume = 1
            SoundsGrid.Item(e.ColumnIndex, VolumeCurRow).Value = Volume
        End If
    End Sub

    Private Sub SoundsGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles SoundsGrid.EditingControlShowing
        ' The editing control is reused between edits, so the handler is removed before it is
        ' added; removing one that was never attached does nothing, and this keeps a single
        ' subscription.
        If (TypeOf e.Control Is ComboBox) Then
            Dim cb As ComboBox = DirectCast(e.Control, ComboBox)
            RemoveHandler cb.SelectedIndexChanged, AddressOf c_SelectedIndexChanged
            AddHandler cb.SelectedIndexChanged, AddressOf c_SelectedIndexChanged
        End If
    End Sub

    Private Sub SoundsGrid_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SoundsGrid.CellMouseEnter
        Dim cel As DataGridViewCell
        Dim i As Integer

        Try
            cel = SoundsGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' Builds a tooltip of the first fourteen SoundsCombo items, one per line, each with
            ' the ToonDescription at the same index; "Voortoon" gets one tab, the others two.
            ' Entering a header cell gives an index of -1, and the exception that follows is
            ' caught and ignored.
            If SoundsGrid.Columns(e.ColumnIndex).Name = "SoundsCombo" Then
                cel.ToolTipText = ""
                For i = 0 To 13
                    If SoundsCombo.Items(i) = "Voortoon" Then
                        cel.ToolTipText += SoundsCombo.Items(i) + vbTab + ToonDescription(i)
                    Else
                        cel.ToolTipText += SoundsCombo.Items(i) + vbTab + vbTab + ToonDescription(i)
                    End If
                    cel.ToolTipText += vbNewLine
                Next
            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same as the SoundsGrid press handler but for the other-sounds grid, with no file picker.
    ''' Only the first player is checked for the stop toggle.
    ''' </summary>
    Private Sub OtherSoundsGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles OtherSoundsGrid.CellMouseDown
        If e.RowIndex < 0 Then Exit Sub

        Dim Volume As Double
        Dim Volume2 As Single
        VolumeOtherCurRow = e.RowIndex

        If e.Button = Windows.Forms.MouseButtons.Left And OtherSoundsGrid.Columns(e.ColumnIndex).Name = "OtherSoundVolume" Then
            Volume = OtherSoundsGrid.Columns(e.ColumnIndex).Width
            Volume = Volume / 100
            Volume = e.X / Volume / 100
            If Volume >= 0.99 Then Volume = 1
            OtherSoundsGrid.Item(e.ColumnIndex, VolumeOtherCurRow).Value = Volume
        End If

        If e.Button = Windows.Forms.MouseButtons.Left And OtherSoundsGrid.Columns(e.ColumnIndex).Name = "OtherSoundPlay" Then
            'Preplay starten

            OtherSoundsGrid.EndEdit()

            If PlayMP3.MP3BackgroundWorker.IsBusy Then
                PlayMP3.PlayerMP3Stop()
                Exit Sub
            End If


            Volume2 = OtherSoundsGrid.Item("OtherSoundVolume", e.RowIndex).Value
            Try
                PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", e.RowIndex).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, Volume2, False)
            Catch ex As Exception

            End Try

        End If


    End Sub
    ''' <summary>
    ''' Drag counterpart for OtherSoundVolume, writing to VolumeOtherCurRow.
    ''' </summary>
    Private Sub OtherSoundsGrid_CellMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles OtherSoundsGrid.CellMouseMove
        If e.ColumnIndex < 0 Then Exit Sub
        Dim Volume As Double
        If e.Button = Windows.Forms.MouseButtons.Left And OtherSoundsGrid.Columns(e.ColumnIndex).Name = "OtherSoundVolume" Then
            Volume = OtherSoundsGrid.Columns(e.ColumnIndex).Width
            Volume = Volume / 100
            Volume = e.X / Volume / 100
            If Volume >= 0.99 Then Volume = 1
            OtherSoundsGrid.Item(e.ColumnIndex, VolumeOtherCurRow).Value = Volume
        End If
    End Sub
    Private Sub OtherSoundsGrid_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles OtherSoundsGrid.CellMouseEnter
        Dim cel As DataGridViewCell
        Dim i As Integer

        Try
            cel = OtherSoundsGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            If OtherSoundsGrid.Columns(e.ColumnIndex).Name = "OtherSoundCombo" Then
                cel.ToolTipText = ""
                ' Items start at index 1 here and pair with ToonDescription(i - 1), so combo item
                ' 1 gets description 0 and item 14 gets description 13; item 0 is left out.
                For i = 1 To 14
                    If OtherSoundCombo.Items(i) = "Voortoon" Then
                        cel.ToolTipText += OtherSoundCombo.Items(i) + vbTab + ToonDescription(i - 1)
                    Else
                        cel.ToolTipText += OtherSoundCombo.Items(i) + vbTab + vbTab + ToonDescription(i - 1)
                    End If
                    cel.ToolTipText += vbNewLine
                Next
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Attached to the grid's combo editors. Only edits in the SoundsCombo column act: the
    ''' description at the new selected index is copied into the SoundDescryption cell of the
    ''' current row.
    ''' </summary>
    Private Sub c_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        If SoundsGrid.Columns(SoundsGrid.CurrentCell.ColumnIndex).Name = "SoundsCombo" Then
            Dim cb As ComboBox = DirectCast(sender, ComboBox)
            SoundsGrid.Item("SoundDescryption", SoundsGrid.CurrentCell.RowIndex).Value = ToonDescription(cb.SelectedIndex)
        End If

    End Sub

    Private Sub UserGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UserGrid.CellValueChanged
        ' Changes made while StartupFlag is set or while the form is hidden don't mark the users
        ' as changed, so filling the grid in code doesn't count as an edit.
        If StartupFlag Then Exit Sub
        If Me.Visible = True Then UsersChanged = True
    End Sub
    Private Sub UserGrid_CellMouseUp(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles UserGrid.CellMouseUp
        ' Committing on mouse up in the Password column puts the value into the cell straight
        ' away.
        If sender.columns(e.ColumnIndex).name = "Password" Then UserGrid.EndEdit()
    End Sub

    Private Sub UserGrid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles UserGrid.CellFormatting
        ' Any value in column 2 other than Nothing is shown as exactly ten copies of Chr(151),
        ' whatever its length, so neither the digits nor their count appear in the grid.
        If (e.ColumnIndex = 2) And (e.Value <> Nothing) Then e.Value = New String(Chr(151), 10)

    End Sub

    Private Sub UserGrid_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles UserGrid.EditingControlShowing
        ' The cast expects every editable UserGrid column to use a text box editor.
        Dim tb As TextBox = CType(e.Control, TextBox)

        If (DirectCast(sender, DataGridView).CurrentCell.ColumnIndex = 2) Then
            tb.PasswordChar = Chr(151)
            ' The editor starts with the PIN itself, not the mask shown in the cell: Mono commits an
            ' edit in which nothing was typed, and the PIN then stays as it was.
            tb.Text = DirectCast(sender, DataGridView).CurrentCell.Value
        Else
            ' The same text box is reused for other columns, so the mask must be cleared here or
            ' it would stay on after editing column 2.
            tb.PasswordChar = Char.MinValue
        End If

        ' Same remove-then-add pattern as SoundsGrid, so each key press is filtered once.
        RemoveHandler tb.KeyPress, AddressOf UserTextBox_KeyPress
        AddHandler tb.KeyPress, AddressOf UserTextBox_KeyPress
    End Sub

    Private Sub UserTextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' "^" is refused in every column.
        If CType(e.KeyChar, String) = "^" Then
            e.Handled = True
            Exit Sub
        End If


        Dim cur As String = CType(sender.text, String)
        ' Control keys such as Backspace always pass. Other characters are refused once the box
        ' holds 10 characters, and in column 2 only the digits 0 to 9 are accepted.
        If (Not Char.IsControl(e.KeyChar)) Then
            If cur.Length >= 10 Then
                e.Handled = True
                Exit Sub
            End If
            If ((UserGrid.CurrentCell.ColumnIndex = 2) And (e.KeyChar < "0"c Or e.KeyChar > "9"c)) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub Int1InputsGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Int1InputsGrid.CellValueChanged
        If StartupFlag Then Exit Sub

        Dim i, k As Integer
        Dim LokalenGridActive As String

        Try
            LokalenGridActive = Nothing


            ' With network transport, Input1 to Input8 are shown only when row 0 of AudioIntActive
            ' is on and input row k is active; for example, k = 3 sets column Input4. Serial
            ' transport checks RS232Active row 0 instead, and with neither radio checked no column
            ' changes.
            If NetwerkRadio.Checked Then
                For k = 0 To 7
                    If AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And Int1InputsGrid.Item("Int1InputActive", k).Value = True Then
                        LokalenGrid.Columns("Input" & (k + 1).ToString).Visible = True
                    Else
                        LokalenGrid.Columns("Input" & (k + 1).ToString).Visible = False
                    End If
                Next
            End If

            If SerieleRadio.Checked Then
                For k = 0 To 7
                    If RS232Grid.Item("RS232Active", 0).Value = True And Int1InputsGrid.Item("Int1InputActive", k).Value = True Then
                        LokalenGrid.Columns("Input" & (k + 1).ToString).Visible = True
                    Else
                        LokalenGrid.Columns("Input" & (k + 1).ToString).Visible = False
                    End If
                Next
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub Int2InputsGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Int2InputsGrid.CellValueChanged
        If StartupFlag Then Exit Sub

        Dim i, k As Integer


        Try

            ' Same rule using row 1 of the streaming or RS232 grid: input row k maps to column
            ' Input(k + 9), so k = 0 sets Input9 and k = 7 sets Input16.
            If NetwerkRadio.Checked Then
                For k = 0 To 7
                    If AudioStreamingGrid.Item("AudioIntActive", 1).Value = True And Int2InputsGrid.Item("Int2InputActive", k).Value = True Then
                        LokalenGrid.Columns("Input" & (k + 9).ToString).Visible = True
                    Else
                        LokalenGrid.Columns("Input" & (k + 9).ToString).Visible = False
                    End If
                Next
            End If

            If SerieleRadio.Checked Then
                For k = 0 To 7
                    If RS232Grid.Item("RS232Active", 1).Value = True And Int2InputsGrid.Item("Int2InputActive", k).Value = True Then
                        LokalenGrid.Columns("Input" & (k + 9).ToString).Visible = True
                    Else
                        LokalenGrid.Columns("Input" & (k + 9).ToString).Visible = False
                    End If
                Next
            End If


        Catch ex As Exception

        End Try

    End Sub

    Private Sub CallBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CallBackgroundWorker.DoWork

        Dim i As Integer
        Dim Sourcechannel As Integer
        Dim Volume As Single


        i = 0
        ' CallCancel is cleared at the start, so a cancel set before this run doesn't end it
        ' early.
        CallCancel = False
        If VoorToonActive.Checked Then
            ' The mixer's source volume is saved here and set back once the pre-tone has been
            ' stopped.
            Sourcechannel = VolumeControl.GetPlayVolume(VCProX.vcPlayDest.Source)
            For k = 0 To OtherSoundsGrid.RowCount - 1
                ' Only the first row whose column 0 text equals VoortoonCombo.Text is used; Exit
                ' For ends the search even when playback throws.
                If VoortoonCombo.Text = OtherSoundsGrid.Item(0, k).Value Then
                    Try
                        ' Before playing, the loop spins on DoEventsOnUi without sleeping: 3000 ms
                        ' with network streaming, 2000 ms with serial transport.
                        If NetwerkRadio.Checked Then
                            'Bij streaming moeten we een HOUTJE vooraf denken 
                            Dim startTime As DateTime = Now
                            Dim endTime As DateTime = startTime.AddMilliseconds(3000)
                            While endTime > Now
                                DoEventsOnUi()
                            End While
                        End If

                        If SerieleRadio.Checked Then
                            'Bij seriele even 2 seconden voordat we door darfen
                            Dim startTime As DateTime = Now
                            Dim endTime As DateTime = startTime.AddMilliseconds(2000)
                            While endTime > Now
                                DoEventsOnUi()
                            End While
                        End If

                        Volume = OtherSoundsGrid.Item("OtherSoundVolume", k).Value
                        PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", k).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, Volume, False)
                    Catch ex As Exception

                    End Try
                    Exit For
                End If
            Next

            ' Waits until the pre-tone ends, a cancel arrives, or 1800 passes of at least 50 ms
            ' each (about 90 seconds) have run. The player is then stopped in every case.
            While Not CallCancel And i < 1800 And PlayMP3.MP3BackgroundWorker.IsBusy
                i += 1
                DoEventsOnUi()
                Thread.Sleep(50)
            End While
            PlayMP3.PlayerMP3Stop()
            VolumeControl.SetPlayVolume(VCProX.vcPlayDest.Source, Sourcechannel)

        End If

        ' After the pre-tone, or at once when it is off, the worker stays busy until CallCancel
        ' becomes True; i keeps counting here with no limit.
        While Not CallCancel
            i += 1
            DoEventsOnUi()
            Thread.Sleep(50)
        End While
    End Sub

    Public Sub LestijdenBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LestijdenBackgroundWorker.DoWork
        Dim Sourcechannel, i, j, LokaleTijd, CountDown As Integer
        Dim Volume As Single

        ' In demo mode nothing plays, the mixer isn't touched, and CountDownTime keeps its value.
        If DemoMode Then Exit Sub

        'Mixer aanpassen naar source
        Sourcechannel = VolumeControl.GetPlayVolume(VCProX.vcPlayDest.Source)

        ' Slots 1 to 8 of LTPlayList play one after another in order, and each slot is cleared
        ' afterwards, so a queued sound plays once.
        For i = 1 To 8
            If LTPlayList(i) <> "" Then
                ' Converts Weekday's Sunday-first numbering to Monday = 1 through Sunday = 7:
                ' Sunday gives 1 and becomes 7, and Wednesday gives 4 and becomes 3.
                LokaleTijd = Weekday(Now, FirstDayOfWeek.Sunday)
                If LokaleTijd = 1 Then
                    LokaleTijd = 7
                Else
                    LokaleTijd -= 1
                End If

                For j = 0 To SoundsGrid.RowCount - 1
                    ' The slot text must equal a SoundsCombo value in SoundsGrid; with no match,
                    ' nothing is started for that slot.
                    If LTPlayList(i) = SoundsGrid.Item("SoundsCombo", j).Value Then
                        Try

                            ' Both transports wait 1800 ms here, calling DoEventsOnUi, before
                            ' playback starts.
                            If NetwerkRadio.Checked Then
                                'Bij streaming moeten we een HOUTJE vooraf denken 
                                Dim startTime As DateTime = Now
                                Dim endTime As DateTime = startTime.AddMilliseconds(1800)
                                While endTime > Now
                                    DoEventsOnUi()
                                End While
                            End If

                            If SerieleRadio.Checked Then
                                'Bij seriele even 2 seconden voordat we doordraaien
                                Dim startTime As DateTime = Now
                                Dim endTime As DateTime = startTime.AddMilliseconds(1800)
                                While endTime > Now
                                    DoEventsOnUi()
                                End While
                            End If

                            Volume = SoundsGrid.Item("RS232Volume", j).Value
                            PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + SoundsGrid.Item("SoundsCombo", j).Value + ".mp3", ClientSoundCardsCombo.SelectedIndex, Volume, False)

                        Catch ex As Exception

                        End Try
                        Exit For
                    End If
                Next

                CountDown = 0
                ' LestijdCancel is reset for each slot, so a cancel only ends the current sound's
                ' wait (at most 1800 × 50 ms, about 90 s); later slots still play.
                LestijdCancel = False
                While Not LestijdCancel And PlayMP3.MP3BackgroundWorker.IsBusy And CountDown < 1800
                    CountDown += 1
                    DoEventsOnUi()
                    Thread.Sleep(50)
                End While
                PlayMP3.PlayerMP3Stop()
            End If


            ' Cleared even for slots that were empty or whose sound failed to play.
            LTPlayList(i) = ""
        Next

        ' The volume is restored once after all slots, not between them.
        VolumeControl.SetPlayVolume(VCProX.vcPlayDest.Source, Sourcechannel)


        ' Set at the end of every run outside demo mode.
        CountDownTime = -5
    End Sub

End Class
