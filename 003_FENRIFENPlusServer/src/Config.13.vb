' Event handlers on the configuration form for a lesson-time grid, two sound grids and a watchdog
' thread. LestijdGrid shows the data of the group whose LRGrp radio button is checked. The current
' column can be cut, copied or pasted through the LTDagClipbord array. A whole group can be copied
' inside the LTGrp array, and cut and paste hand the grid to SaveLTGridToArray, while choosing a
' group calls LoadArrayToLTGrid. The sound grids turn a left click or drag in a volume column into
' a value from 0 to 1 and start or stop an MP3 preview. A background loop ends the program when
' any of three shared counters stays zero for too long.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

#Region "Menu Copy"
    'ListenTimes Dagkopieren etc.
    Private Sub DagKnippen_Click(sender As System.Object, e As System.EventArgs) Handles DagKnippen.Click
        ' ReDim sets the upper bound, not the length, so a grid of 10 rows gives 11 slots (0 to
        ' 10) and UBound equals the row count, which DagPlakken relies on.
        ReDim LTDagClipbord(LestijdGrid.RowCount)
        For i As Int32 = 0 To LestijdGrid.RowCount - 1
            ' Only the column of the current cell is taken, so the user picks the column by
            ' selecting any cell in it.
            LTDagClipbord(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
            ' Each cell is read before it is cleared, so the clipboard keeps the old values.
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = ""
        Next
        ' The grid changed, so it is passed to SaveLTGridToArray. DagKopieren changes nothing and
        ' skips this call.
        SaveLTGridToArray()
    End Sub

    Private Sub DagKopieren_Click(sender As System.Object, e As System.EventArgs) Handles DagKopieren.Click
        ' Same sizing and column choice as DagKnippen, but the grid is left untouched.
        ReDim LTDagClipbord(LestijdGrid.RowCount)
        For i As Int32 = 0 To LestijdGrid.RowCount - 1
            LTDagClipbord(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
        Next
    End Sub

    Private Sub DagPlakken_Click(sender As System.Object, e As System.EventArgs) Handles DagPlakken.Click
        ' Example: a clipboard taken from a 10-row grid has UBound 10. Pasting into an 8-row grid
        ' grows it to 10 rows, while pasting into a 12-row grid leaves rows 10 and 11 as they
        ' were.
        If UBound(LTDagClipbord) > LestijdGrid.RowCount Then LestijdGrid.RowCount = UBound(LTDagClipbord)
        ' The loop stops at UBound - 1 because the last slot from the ReDim is never filled, so
        ' exactly the copied row count is written. The target is the current cell's column, which
        ' may differ from the column it was taken from.
        For i As Int32 = 0 To UBound(LTDagClipbord) - 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = LTDagClipbord(i)
        Next
        ' Pasting changed the grid, so it is handed to SaveLTGridToArray just as after a cut.
        SaveLTGridToArray()
    End Sub

#Region "Individueel uitzetten van de actieve Groep"

    Private Sub RMGrpCopy_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RMGrpCopy.Opening

        ' Hides the entry for the checked group so a group cannot be copied onto itself. Every
        ' other entry is made visible again, since visibility set by the previous opening would
        ' otherwise persist.
        If LRGrp1.Checked = True Then GroupCopy1.Visible = False Else GroupCopy1.Visible = True
        If LRGrp2.Checked = True Then GroupCopy2.Visible = False Else GroupCopy2.Visible = True
        If LRGrp3.Checked = True Then GroupCopy3.Visible = False Else GroupCopy3.Visible = True
        If LRGrp4.Checked = True Then GroupCopy4.Visible = False Else GroupCopy4.Visible = True
        If LRGrp5.Checked = True Then GroupCopy5.Visible = False Else GroupCopy5.Visible = True
        If LRGrp6.Checked = True Then GroupCopy6.Visible = False Else GroupCopy6.Visible = True
        If LRGrp7.Checked = True Then GroupCopy7.Visible = False Else GroupCopy7.Visible = True
        If LRGrp8.Checked = True Then GroupCopy8.Visible = False Else GroupCopy8.Visible = True

    End Sub

    Private Sub LRGrp1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp1.MouseDown
        ' Checked is set on mouse down, before LoadArrayToLTGrid runs, so any read of the radio
        ' buttons during the reload already sees this group.
        LRGrp1.Checked = True
        LoadArrayToLTGrid()
    End Sub

    ''' <summary>
    ''' Same as LRGrp1_MouseDown for group 2; the eight handlers differ only in the button.
    ''' </summary>
    Private Sub LRGrp2_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp2.MouseDown
        LRGrp2.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp3_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp3.MouseDown
        LRGrp3.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp4_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp4.MouseDown
        LRGrp4.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp5_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp5.MouseDown
        LRGrp5.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp6_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp6.MouseDown
        LRGrp6.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp7_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp7.MouseDown
        LRGrp7.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp8_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRGrp8.MouseDown
        LRGrp8.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub GroupCopy1_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy1.Click

        ' DestGrp ends as the number of the checked group; the last true test wins. With none
        ' checked it stays 0 and LTGrp group 0 is read.
        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        ' DestGrp is the group read from and group 1 is the one overwritten. The loops cover Dag 0
        ' to 7 and rows 0 to 101, so 8 × 102 = 816 cells. Data comes from LTGrp, not the grid, and
        ' the grid is not reloaded. RMGrpCopy hides this entry while group 1 is checked, so the
        ' group on screen is never the one changed.
        For Dag As Integer = 0 To 7
            For row As Integer = 0 To 101

                LTGrp(1, Dag, row) = LTGrp(DestGrp, Dag, row)
            Next
        Next
    End Sub

    Private Sub GroupCopy2_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy2.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Same scheme as GroupCopy1_Click, with group 2 overwritten by the checked group's
                ' data.
                LTGrp(2, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next

    End Sub

    Private Sub GroupCopy3_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy3.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 3 is overwritten with the checked group's data.
                LTGrp(3, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next
    End Sub

    Private Sub GroupCopy4_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy4.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 4 is overwritten with the checked group's data.
                LTGrp(4, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next
    End Sub

    Private Sub GroupCopy5_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy5.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 5 is overwritten with the checked group's data.
                LTGrp(5, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next
    End Sub

    Private Sub GroupCopy6_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy6.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 6 is overwritten with the checked group's data.
                LTGrp(6, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next
    End Sub

    Private Sub GroupCopy7_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy7.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 7 is overwritten with the checked group's data.
                LTGrp(7, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next
    End Sub

    Private Sub GroupCopy8_Click(sender As System.Object, e As System.EventArgs) Handles GroupCopy8.Click

        Dim DestGrp As Integer = 0
        If LRGrp1.Checked = True Then DestGrp = 1
        If LRGrp2.Checked = True Then DestGrp = 2
        If LRGrp3.Checked = True Then DestGrp = 3
        If LRGrp4.Checked = True Then DestGrp = 4
        If LRGrp5.Checked = True Then DestGrp = 5
        If LRGrp6.Checked = True Then DestGrp = 6
        If LRGrp7.Checked = True Then DestGrp = 7
        If LRGrp8.Checked = True Then DestGrp = 8

        For Dag As Integer = 0 To 7
            For Row As Integer = 0 To 101

                ' Group 8 is overwritten with the checked group's data; like the others, the grid
                ' on screen is not refreshed.
                LTGrp(8, Dag, Row) = LTGrp(DestGrp, Dag, Row)

            Next
        Next

    End Sub

#End Region

#End Region

    Private Sub SoundsGrid_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SoundsGrid.CellMouseDown
        ' Clicks on the header row are ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The row is remembered so CellMouseMove keeps writing to the pressed row during a drag,
        ' even if the pointer drifts onto another row.
        VolumeCurRow = e.RowIndex
        If e.Button = MouseButtons.Left And SoundsGrid.Columns.Item(e.ColumnIndex).Name = "RS232Volume" Then 'clicked on Volumecheck or SerieleVolume
            ' Width / 100 is pixels per percent, and e.X is relative to the cell. Example: width
            ' 200 and X = 150 give 200 / 100 = 2, then 150 / 2 = 75, then 75 / 100 = 0.75.
            Dim VolumeValue As Double = SoundsGrid.Columns.Item(e.ColumnIndex).Width
            VolumeValue = VolumeValue / 100
            VolumeValue = (e.X / VolumeValue) / 100
            ' Values from 0.99 up snap to 1, so the full volume can be reached without hitting the
            ' last pixel.
            If VolumeValue >= 0.99 Then VolumeValue = 1
            SoundsGrid.Item(e.ColumnIndex, VolumeCurRow).Value = VolumeValue
        End If

        If e.Button = MouseButtons.Left And SoundsGrid.Columns.Item(e.ColumnIndex).Name = "PrePlay" Then
            ' EndEdit commits a pending cell edit, so the sound name and volume read below are
            ' current.
            SoundsGrid.EndEdit()
            ' While the MP3 worker is busy, a click on PrePlay only stops playback, so the cell
            ' acts as a play/stop toggle.
            If MP3BackgroundWorker.IsBusy = True Then
                PlayerMP3Stop()
            Else
                ' Val gives 0 for an empty or non-numeric cell, so such a row previews at volume
                ' 0.
                Dim mVolume As Single = Val(SoundsGrid.Item("RS232Volume", e.RowIndex).Value)
                ' The preview plays only when SerieleRadio is checked; otherwise the click does
                ' nothing.
                If SerieleRadio.Checked = True Then
                    Try
                        ' The file is StartupPath\Geluiden\ plus the combo value plus .mp3, played
                        ' on the selected sound card index. Any exception is caught and dropped,
                        ' so a failed preview shows nothing.
                        PlayerMP3((Application.StartupPath & "\Geluiden\") + SoundsGrid.Item("SoundsCombo", e.RowIndex).Value + ".mp3", SoundCardsCombo.SelectedIndex, mVolume, False)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

    End Sub
    Private Sub SoundsGrid_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles SoundsGrid.CellMouseMove
        ' Only the column is checked here; the target row comes from VolumeCurRow, set in
        ' CellMouseDown.
        If e.ColumnIndex < 0 Then Exit Sub
        ' During a move, e.Button is the held button, so the value follows the pointer only while
        ' dragging with the left button. The formula is the same as in CellMouseDown.
        If e.Button = MouseButtons.Left And SoundsGrid.Columns.Item(e.ColumnIndex).Name = "RS232Volume" Then 'clicked on Volumecheck or SerieleVolume
            Dim VolumeValue As Double = SoundsGrid.Columns.Item(e.ColumnIndex).Width
            VolumeValue = VolumeValue / 100
            VolumeValue = (e.X / VolumeValue) / 100
            If VolumeValue >= 0.99 Then VolumeValue = 1
            SoundsGrid.Item(e.ColumnIndex, VolumeCurRow).Value = VolumeValue
        End If
    End Sub

    Private Sub OtherSoundsGrid_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles OtherSoundsGrid.CellMouseDown
        If e.RowIndex < 0 Then Exit Sub
        ' Uses its own row field, VolumeOtherCurRow, so drags in the two grids do not disturb each
        ' other.
        VolumeOtherCurRow = e.RowIndex
        If e.Button = MouseButtons.Left And OtherSoundsGrid.Columns.Item(e.ColumnIndex).Name = "OtherSoundVolume" Then 'clicked on Volumecheck or SerieleVolume
            ' Same pixel-to-fraction mapping and 0.99 snap as in SoundsGrid.
            Dim VolumeValue As Double = OtherSoundsGrid.Columns.Item(e.ColumnIndex).Width
            VolumeValue = VolumeValue / 100
            VolumeValue = (e.X / VolumeValue) / 100
            If VolumeValue >= 0.99 Then VolumeValue = 1
            OtherSoundsGrid.Item(e.ColumnIndex, VolumeOtherCurRow).Value = VolumeValue
        End If

        ' Same play/stop toggle as PrePlay, reading this grid's volume and sound columns.
        If e.Button = MouseButtons.Left And OtherSoundsGrid.Columns.Item(e.ColumnIndex).Name = "OtherSoundPlay" Then
            OtherSoundsGrid.EndEdit()
            If MP3BackgroundWorker.IsBusy = True Then
                PlayerMP3Stop()
            Else
                Dim mVolume As Single = Val(OtherSoundsGrid.Item("OtherSoundVolume", e.RowIndex).Value)
                If SerieleRadio.Checked = True Then
                    Try
                        PlayerMP3((Application.StartupPath & "\Geluiden\") + OtherSoundsGrid.Item("OtherSoundCombo", e.RowIndex).Value + ".mp3", SoundCardsCombo.SelectedIndex, mVolume, False)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub

    Private Sub OtherSoundsGrid_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles OtherSoundsGrid.CellMouseMove
        ' Like SoundsGrid_CellMouseMove, this writes to the row pressed in
        ' OtherSoundsGrid_CellMouseDown.
        If e.ColumnIndex < 0 Then Exit Sub
        If e.Button = MouseButtons.Left And OtherSoundsGrid.Columns.Item(e.ColumnIndex).Name = "OtherSoundVolume" Then 'clicked on Volumecheck or SerieleVolume
            Dim VolumeValue As Double = OtherSoundsGrid.Columns.Item(e.ColumnIndex).Width
            VolumeValue = VolumeValue / 100
            VolumeValue = (e.X / VolumeValue) / 100
            If VolumeValue >= 0.99 Then VolumeValue = 1
            OtherSoundsGrid.Item(e.ColumnIndex, VolumeOtherCurRow).Value = VolumeValue
        End If
    End Sub

    Private Sub WatchdogBackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles WatchdogBackgroundWorker.DoWork
        ' Runs for the life of the worker. A counter found nonzero is zeroed, so code elsewhere
        ' must raise it again before the next pass, about 15 s later, or the 2 s grace check ends
        ' the program.
        Do
            Try
                If WatchdogCounter1 = 0 Then
                    WatchdogBlock = True
                    ' BeginInvoke runs the update on the UI thread, since this worker must not
                    ' touch the control. The timestamped line is put in front, so the newest text
                    ' stays on top.
                    If StartSelftestPeriod = False Then Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") & vbTab & "Communicatie test periode gestart" & vbCrLf & DataRecieveTxt.Text))
                    ' A non-numeric port makes Convert.ToInt32 throw. The Catch then ends this
                    ' pass, and the loop goes on.
                    SendSelfTest(MyIPCombo.Text, Convert.ToInt32(DataServerPort.Text))
                    ' The 2 s window gives the self test a chance to raise WatchdogCounter1 before
                    ' it is checked again.
                    Dim dt1 As DateTime = Now()
                    Dim dt2 As DateTime = dt1.AddMilliseconds(2000)
                    ' Busy-waits 2 s instead of sleeping (no messages pumped on this worker thread).
                    Do While dt2 > Now()
                        DoEventsOnUi()
                    Loop
                    If WatchdogCounter1 = 0 Then
                        ' After appending to Log.txt under DataDir, End stops the whole
                        ' application at once, and no further pass runs.
                        My.Computer.FileSystem.WriteAllText(DataDir + "Log.txt", (Format(Now, "dd-MM-yy  HH:mm:ss") & "      WatchdogCounter1 reset" & vbCrLf), True)
                        End
                    End If
                Else
                    WatchdogCounter1 = 0
                End If
                ' Counters 2 and 3 get the same 2 s grace, but nothing is sent first, so they
                ' depend only on activity elsewhere.
                If WatchdogCounter2 = 0 Then
                    Dim dt1 As DateTime = Now()
                    Dim dt2 As DateTime = dt1.AddMilliseconds(2000)
                    Do While dt2 > Now()
                        DoEventsOnUi()
                    Loop
                    If WatchdogCounter2 = 0 Then
                        My.Computer.FileSystem.WriteAllText(DataDir + "Log.txt", (Format(Now, "dd-MM-yy  HH:mm:ss") & "      WatchdogCounter 2 reset" & vbCrLf), True)
                        End
                    End If
                Else
                    WatchdogCounter2 = 0
                End If
                ' Same check for the third counter. A pass where all three are zero and raised in
                ' time takes about 6 s of waiting before the sleep.
                If WatchdogCounter3 = 0 Then
                    Dim dt1 As DateTime = Now()
                    Dim dt2 As DateTime = dt1.AddMilliseconds(2000)
                    Do While dt2 > Now()
                        DoEventsOnUi()
                    Loop
                    If WatchdogCounter3 = 0 Then
                        My.Computer.FileSystem.WriteAllText(DataDir + "Log.txt", (Format(Now, "dd-MM-yy  HH:mm:ss") & "      WatchdogCounter 3 reset" & vbCrLf), True)
                        End
                    End If
                Else
                    WatchdogCounter3 = 0
                End If
            Catch oEX As Exception
            End Try
            ' An exception anywhere in the pass skips the rest of it, but this 15 s sleep still
            ' runs and the loop continues.
            System.Threading.Thread.Sleep(15000)
        Loop

    End Sub

End Class
