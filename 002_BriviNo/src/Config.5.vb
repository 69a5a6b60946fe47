' Lets the user edit the time column of LestijdGrid on the Config form. A double-click, Enter or a
' digit key opens the Tijdpakker picker over the current cell. When the picker loses focus, its
' handler refuses duplicates, stores the time and calls SorteerLT, which sorts the column, trims
' trailing blank rows and calls SaveLTGridToArray. Cut, copy and paste work on one cell through
' the system clipboard, or on a whole column through LTDagClipbord. The eight LRGrp buttons choose
' the group that LoadArrayToLTGrid shows, and the GroupCopy items copy one group's block of LTGrp
' onto another. EscFlag carries an Escape from the picker's KeyPress to its LostFocus, LTChanged
' marks unsaved edits, and StartupFlag silences change handlers while values are being loaded.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caps the width of the edited text. The text is measured in the font of Main.Groupnm1 before
    ''' the pending character is added, so a key is refused only once the existing text is already
    ''' wider than 45 pixels, and the text can end one character past that width. Control characters
    ''' are never blocked.
    ''' </summary>
    Private Sub TextBox_KeyPress2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Text As String = Nothing

        If Not Char.IsControl(e.KeyChar) Then
            Text = sender.text
            Dim s As Size = TextRenderer.MeasureText(Text, Main.Groupnm1.Font)

            If s.Width > 45 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the column select and deselect items only when the current cell is in a checkbox
    ''' column. The column type is matched by its exact class name, so a column of a derived class
    ''' leaves both items disabled. A RowIndex of -1 closes the menu at once.
    ''' </summary>
    Private Sub RMLokalen_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RMLokalen.Opening
        Dim RowIndex As Integer
        Dim TypeColumn As Type
        RowIndex = Me.LokalenGrid.CurrentCell.RowIndex
        If RowIndex = -1 Then
            RMLokalen.Close()
            Exit Sub
        End If
        TypeColumn = Me.LokalenGrid.Columns(LokalenGrid.CurrentCell.ColumnIndex).GetType()
        If TypeColumn.Name = "DataGridViewCheckBoxColumn" Then
            SelecteerKolomToolStripMenuItem.Enabled = True
            DeselecteerKolomToolStripMenuItem.Enabled = True
        Else
            SelecteerKolomToolStripMenuItem.Enabled = False
            DeselecteerKolomToolStripMenuItem.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enter and Escape both end picking by moving focus to the grid and hiding the picker, and
    ''' e.Handled keeps the picker from acting on the key itself.
    ''' </summary>
    Private Sub Tijdpakker_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tijdpakker.KeyPress
        ' The focus moves to the grid before the picker is hidden, so Enter stores the time through
        ' Tijdpakker_LostFocus (Mono raises no LostFocus when the focused picker is hidden).
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            LestijdGrid.Focus()
            Tijdpakker.Visible = False
        End If
        If e.KeyChar = ChrW(27) Then
            e.Handled = True
            ' EscFlag makes the Tijdpakker_LostFocus raised by the focus move below throw the
            ' picked time away instead of storing it.
            EscFlag = True
            LestijdGrid.Focus()
            Tijdpakker.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Sorts the current column of LestijdGrid, packs its times to the top, trims blank rows at the
    ''' end and then saves.
    ''' </summary>
    Private Sub SorteerLT()
        Dim Sortarray() As String
        ' ReDim with RowCount as the upper bound gives RowCount + 1 slots, and the last slot stays
        ' Nothing. This spare slot keeps Sortarray(i + j) below in range for every i + j up to
        ' RowCount.
        ReDim Sortarray(LestijdGrid.RowCount)
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            Sortarray(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
        Next
        ' Nothing sorts before "", and both sort before any time, so blanks gather at the front.
        ' Zero-padded times of the same form, such as "08:30" and "09:20", then fall in time
        ' order.
        Array.Sort(Sortarray)
        Dim j As Integer
        ' j becomes the index of the first non-blank entry, or the last index when every entry is
        ' blank. Example: 4 rows holding "09:20", "08:30", "", "" sort to Nothing, "", "",
        ' "08:30", "09:20", so j = 3.
        For j = 0 To Sortarray.Length - 1
            If j = Sortarray.Length - 1 Then Exit For
            ' In VB a String that is Nothing compares equal to "", so either test matches both
            ' kinds of blank.
            If Sortarray(j) = "" Or Sortarray(j) = Nothing Then Continue For
            Exit For
        Next
        ' Row i takes Sortarray(i + j), and past the end it gets "". Continuing the example: row 0
        ' gets "08:30", row 1 gets "09:20", and rows 2 and 3 get "" because 5 and 6 exceed
        ' RowCount 4.
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            If (i + j) <= LestijdGrid.RowCount Then LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = Sortarray(i + j) Else LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = ""
        Next
        ' Drops the last row while the row above it is blank in every column. A run of blank rows
        ' at the end shrinks to just the last row, and the grid never goes below one row.
        Do While LestijdGrid.RowCount > 1
            For k As Integer = 0 To LestijdGrid.Columns.Count - 1
                If LestijdGrid.RowCount < 2 Or LestijdGrid.Item(k, LestijdGrid.RowCount - 2).Value <> "" Then
                    Exit Do
                End If
            Next
            Me.LestijdGrid.RowCount -= 1
        Loop
        ' Runs last so that the stored copy receives the sorted, trimmed column.
        SaveLTGridToArray()
    End Sub

    ''' <summary>
    ''' A right-click on a cell attaches RMLestijd and makes that cell current, so the cut, copy and
    ''' paste handlers, which all read CurrentCell, act on the clicked cell. A right-click on the
    ''' column header row attaches no menu.
    ''' </summary>
    Private Sub LestijdGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LestijdGrid.CellMouseDown
        If e.Button = MouseButtons.Right Then
            LestijdGrid.ContextMenuStrip = Nothing
            If e.RowIndex < 0 Then Exit Sub
            Me.LestijdGrid.ContextMenuStrip = RMLestijd
            ' A click on the row header has ColumnIndex -1, so the cell lookup throws. The empty
            ' Catch then keeps the previous current cell, and the menu still opens.
            Try
                Me.LestijdGrid.CurrentCell = Me.LestijdGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the Tijdpakker picker over the current cell. It reads only CurrentCell and never e,
    ''' which is why KeyDown, KeyPress and LTWijzigen_Click can call it with Nothing. Once the grid
    ''' has 100 rows, the picker does not open at all, even for a filled cell.
    ''' </summary>
    Private Sub LestijdGrid_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles LestijdGrid.CellMouseDoubleClick
        If LestijdGrid.RowCount = 100 Then Exit Sub
        Dim NextRecord As DateTime = DateTime.Now
        Dim Cellamount As Rectangle = LestijdGrid.GetCellDisplayRectangle(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex, False)
        Tijdpakker.Left = Cellamount.Left + 15
        Tijdpakker.Top = Cellamount.Top + 30
        Tijdpakker.Text = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value
        Tijdpakker.Visible = True
        ' An empty cell below a filled one is prefilled with the previous time plus the minutes in
        ' LTIntervalCombo, and Val gives 0 for non-numeric text. Example: previous "08:30" with
        ' interval 50 gives 09:20. The time is added to today's date, which reads the same in any
        ' culture.
        If LestijdGrid.CurrentCell.RowIndex > 0 And LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = "" Then
            'When this Lestijd is empty make the following lestijd + lesinterval
            NextRecord = DateTime.Today.Add(TimeSpan.Parse(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value))
            NextRecord = NextRecord.AddMinutes(Val(LTIntervalCombo.Text))
            Tijdpakker.Value = NextRecord
        End If
        Tijdpakker.Focus()
        ' The Left key goes to the now focused picker. LestijdGrid_KeyPress sends its digit only
        ' after this method returns, so the digit follows the Left key.
        My.Computer.Keyboard.SendKeys("{LEFT}")
    End Sub

    ''' <summary>
    ''' Stores the picked time when the picker loses focus, which happens when Enter or Escape moves
    ''' focus to the grid or the user clicks elsewhere. After an Escape, the flag is cleared and
    ''' nothing is stored.
    ''' </summary>
    Private Sub Tijdpakker_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tijdpakker.LostFocus
        If EscFlag = True Then
            EscFlag = False
            Tijdpakker.Visible = False
            Exit Sub
        End If
        Dim FilledCell As Boolean

        ' A time already present in another row of the column is refused with a warning. A match
        ' on the cell's own row is allowed, so re-picking an unchanged time still goes through.
        For i = 0 To LestijdGrid.RowCount - 1
            If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = Tijdpakker.Text Then
                If LestijdGrid.CurrentCell.RowIndex = i Then Continue For
                MsgBox("De ingevoerde lestijd bestaat al.", , "waarschuwing")
                Tijdpakker.Visible = False
                Exit Sub
            End If
        Next
        ' FilledCell ends up True when the cell already held a time; only filling a blank cell
        ' advances the current cell to the next row.
        If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value <> "" Then FilledCell = True
        ' When the picker was on the last row, a row is appended before the value is written, so
        ' the grid grows as times are entered at the bottom.
        If LestijdGrid.CurrentCell.RowIndex = LestijdGrid.RowCount - 1 Then
            LestijdGrid.RowCount += 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value = Tijdpakker.Text
        Else
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = Tijdpakker.Text
            ' Only a blank cell that has just been filled moves CurrentCell one row down, ready
            ' for the next entry. The row below always exists in this branch, because the current
            ' row is not the last one.
            If FilledCell = False Then LestijdGrid.CurrentCell = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex + 1)
        End If
        Tijdpakker.Visible = False
        LTChanged = True
        ' SorteerLT re-sorts and saves, so a time entered out of order moves to its place straight
        ' away.
        SorteerLT()
    End Sub

    ''' <summary>
    ''' Delete cuts the current cell through LTKnippen_Click. Enter is suppressed so that the grid's
    ''' own Enter handling does not change the current cell before the picker opens on it.
    ''' </summary>
    Private Sub LestijdGrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LestijdGrid.KeyDown
        If e.KeyCode = Keys.Delete Then
            LTKnippen_Click(sender, Nothing)
        ElseIf e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            LestijdGrid_CellMouseDoubleClick(sender, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Only digits pass, and any other character, control characters included, is swallowed. When
    ''' the picker is closed, the first digit opens it and is then sent again with SendKeys, so it
    ''' lands in the now focused picker instead of being lost.
    ''' </summary>
    Private Sub LestijdGrid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LestijdGrid.KeyPress
        If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
            e.Handled = True
            Exit Sub
        End If
        '-- In char 0 to 9 --
        If Not Tijdpakker.Visible = True Then
            Me.LestijdGrid_CellMouseDoubleClick(sender, Nothing)
            My.Computer.Keyboard.SendKeys(e.KeyChar)
        End If
    End Sub
    ''' <summary>
    ''' Changes made while the form is hidden, such as values loaded before it is shown, do not mark
    ''' the times as changed.
    ''' </summary>
    Private Sub LestijdGrid_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LestijdGrid.CellValueChanged
        If Me.Visible = True Then LTChanged = True
    End Sub

    ''' <summary>
    ''' Copies the current cell's time to the clipboard and blanks the cell. An empty cell only
    ''' clears the clipboard, so SetText below always gets a non-empty value. SorteerLT then closes
    ''' the gap left by the blanked cell.
    ''' </summary>
    Private Sub LTKnippen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTKnippen.Click
        Dim RowInUse As Boolean
        If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = "" Then
            My.Computer.Clipboard.Clear()
            Exit Sub
        End If
        My.Computer.Clipboard.SetText(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value)
        LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = ""
        ' The second-to-last row is removed only when it is blank in every column, because the
        ' other columns share the same rows.
        If LestijdGrid.RowCount > 1 Then
            RowInUse = False
            For i As Integer = 0 To LestijdGrid.ColumnCount - 1
                If LestijdGrid.Item(i, LestijdGrid.RowCount - 2).Value <> "" Then RowInUse = True
            Next
            If RowInUse = False And LestijdGrid.RowCount > 1 Then
                LestijdGrid.RowCount -= 1
            End If
        End If

        SorteerLT()
    End Sub

    Private Sub LTKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTKopieren.Click
        Dim Tmpstring As String
        Try
            ' For a cell with no value, ToString throws, and the Catch turns that into the warning
            ' that an empty cell cannot be copied.
            Tmpstring = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value.ToString
            My.Computer.Clipboard.SetText(Tmpstring)
        Catch expLT As Exception
            MsgBox("Een lege cel kan niet gekopieerd worden.")
        End Try
    End Sub

    Private Sub LTPlakken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTPlakken.Click

        ' Only text of exactly five characters whose third character is a colon (Mid is 1-based)
        ' is pasted, as in "08:30". Text such as "8:30" is ignored without a message.
        If Len(My.Computer.Clipboard.GetText) <> 5 Then Exit Sub
        If Not Mid(My.Computer.Clipboard.GetText, 3, 1) = ":" Then Exit Sub
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = My.Computer.Clipboard.GetText Then
                MsgBox("De ingevoerde lestijd bestaat al.", , "waarschuwing")
                Exit Sub
            End If
        Next i
        ' Placement works as in Tijdpakker_LostFocus: pasting onto the last row appends a row
        ' first. The clipboard text is read again at each use.
        If My.Computer.Clipboard.GetText <> "" And LestijdGrid.CurrentCell.RowIndex = LestijdGrid.RowCount - 1 Then
            LestijdGrid.RowCount += 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value = My.Computer.Clipboard.GetText
        Else
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = My.Computer.Clipboard.GetText
        End If
        SorteerLT()
    End Sub

    ''' <summary>
    ''' Closes the context menu, then opens the picker on the current cell as a double-click would.
    ''' </summary>
    Private Sub LTWijzigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTWijzigen.Click
        RMLestijd.Hide()
        LestijdGrid_CellMouseDoubleClick(sender, Nothing)
    End Sub
    ''' <summary>
    ''' Moves the whole current column into LTDagClipbord and blanks it. The upper bound RowCount
    ''' leaves one spare slot, so DagPlakken_Click reads the copied row count back from UBound. No
    ''' rows are trimmed here.
    ''' </summary>
    Private Sub DagKnippen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DagKnippen.Click
        ReDim LTDagClipbord(LestijdGrid.RowCount)
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            LTDagClipbord(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = ""
        Next
        SaveLTGridToArray()
    End Sub

    ''' <summary>
    ''' Refuses to copy a column in which every cell is blank after Trim. Otherwise it fills
    ''' LTDagClipbord the way DagKnippen_Click does, but leaves the column in place.
    ''' </summary>
    Private Sub DagKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DagKopieren.Click
        Dim AllCellEmpty As Boolean
        AllCellEmpty = True
        ' Trim gives "" for a cell without a value, such as the grid's new row.
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            If Trim(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value) <> "" Then
                AllCellEmpty = False
            End If
        Next
        If AllCellEmpty Then
            MsgBox("Een lege dag kan niet gekopieerd worden", , "waarschuwing")
            Exit Sub
        End If
        ReDim LTDagClipbord(LestijdGrid.RowCount)
        For i = 0 To LestijdGrid.RowCount - 1
            LTDagClipbord(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
        Next
    End Sub

    Private Sub DagPlakken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DagPlakken.Click
        ' UBound(LTDagClipbord) equals the row count of the copied column, so the grid grows only
        ' when the copy is taller. Example: a copied column of 5 rows gives UBound 5. Pasting it
        ' into a column of 3 rows sets RowCount to 5 and fills rows 0 to 4. Pasting it into a
        ' column of 7 rows leaves rows 5 and 6 as they were.
        If UBound(LTDagClipbord) > LestijdGrid.RowCount Then LestijdGrid.RowCount = UBound(LTDagClipbord)
        For i As Integer = 0 To UBound(LTDagClipbord) - 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = LTDagClipbord(i)
        Next
        ' No SorteerLT here, so the pasted column keeps the order it had when it was copied.
        SaveLTGridToArray()
    End Sub

    ''' <summary>
    ''' Hides the copy item for each checked group and shows the rest, so the group being shown is
    ''' not offered as a copy target onto itself.
    ''' </summary>
    Private Sub RMGrpCopy_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RMGrpCopy.Opening

        If LRGrp1.Checked = True Then
            GroupCopy1.Visible = False
        Else
            GroupCopy1.Visible = True
        End If
        If LRGrp2.Checked = True Then
            GroupCopy2.Visible = False
        Else
            GroupCopy2.Visible = True
        End If
        If LRGrp3.Checked = True Then
            GroupCopy3.Visible = False
        Else
            GroupCopy3.Visible = True
        End If
        If LRGrp4.Checked = True Then
            GroupCopy4.Visible = False
        Else
            GroupCopy4.Visible = True
        End If
        If LRGrp5.Checked = True Then
            GroupCopy5.Visible = False
        Else
            GroupCopy5.Visible = True
        End If
        If LRGrp6.Checked = True Then
            GroupCopy6.Visible = False
        Else
            GroupCopy6.Visible = True
        End If
        If LRGrp7.Checked = True Then
            GroupCopy7.Visible = False
        Else
            GroupCopy7.Visible = True
        End If
        If LRGrp8.Checked = True Then
            GroupCopy8.Visible = False
        Else
            GroupCopy8.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Checking the button on MouseDown makes the group current before LoadArrayToLTGrid runs, so
    ''' the grid shows the pressed group's times straight away. The seven handlers below work the
    ''' same way for their own group.
    ''' </summary>
    Private Sub LRGrp1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp1.MouseDown
        LRGrp1.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp2.MouseDown
        LRGrp2.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp3.MouseDown
        LRGrp3.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp4.MouseDown
        LRGrp4.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp5.MouseDown
        LRGrp5.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp6.MouseDown
        LRGrp6.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp7_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp7.MouseDown
        LRGrp7.Checked = True
        LoadArrayToLTGrid()
    End Sub

    Private Sub LRGrp8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LRGrp8.MouseDown
        LRGrp8.Checked = True
        LoadArrayToLTGrid()
    End Sub

    ''' <summary>
    ''' A mouse-up in column 1 commits the edit at once with EndEdit. StartupFlag is forced to True
    ''' around the call so that the CellValueChanged it raises skips SetButtonText, and the earlier
    ''' value of the flag is then restored.
    ''' </summary>
    Private Sub LTTableGrid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LTTableGrid.CellMouseUp
        Dim Tmpflag As Boolean = StartupFlag
        StartupFlag = True
        If e.ColumnIndex = 1 Then LTTableGrid.EndEdit()
        StartupFlag = Tmpflag
    End Sub
    ''' <summary>
    ''' While StartupFlag is set, such as when values are loaded, changes do not reach
    ''' SetButtonText.
    ''' </summary>
    Private Sub LTTableGrid_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LTTableGrid.CellValueChanged
        If StartupFlag = True Then Exit Sub
        SetButtonText()
    End Sub

    ''' <summary>
    ''' For the LTTableDiscryption column only, the editing control is cast to TextBox, given the
    ''' column's font and hooked to TextBox_KeyPress3 to cap its width. The cast expects that column
    ''' to edit through a TextBox.
    ''' </summary>
    Private Sub LTTableGrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles LTTableGrid.EditingControlShowing
        If Me.LTTableGrid.Columns(LTTableGrid.CurrentCell.ColumnIndex).Name = "LTTableDiscryption" Then

            Dim tb As TextBox = CType(e.Control, TextBox)
            tb.Font = LTTableDiscryption.DefaultCellStyle.Font
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress3
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress3
        End If
    End Sub

    ''' <summary>
    ''' Same width cap as TextBox_KeyPress2, but with a limit of 120 pixels measured in an 11-point
    ''' bold Microsoft Sans Serif font that is created and disposed on each key. The text is again
    ''' measured before the new character, so it can end one character past the limit.
    ''' </summary>
    Private Sub TextBox_KeyPress3(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        If Not Char.IsControl(e.KeyChar) Then
            Dim s As Size
            Using measureFont As New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                s = TextRenderer.MeasureText(sender.Text, measureFont)
            End Using

            If s.Width > 120 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all eight description boxes. Text set during startup or while the form is
    ''' hidden does not count as a change.
    ''' </summary>
    Private Sub LTDescr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTDescr1.TextChanged, LTDescr6.TextChanged, LTDescr5.TextChanged, LTDescr4.TextChanged, LTDescr3.TextChanged, LTDescr2.TextChanged, LTDescr8.TextChanged, LTDescr7.TextChanged
        If StartupFlag = True Then Exit Sub
        If Me.Visible = True Then LTChanged = True
    End Sub

    ''' <summary>
    ''' Copies the checked group's block of LTGrp onto group 1, overwriting every entry for indices
    ''' 0 to 7 and 0 to 101, which is 8 × 102 = 816 entries. The source is the highest-numbered
    ''' checked LRGrp button. If none is checked, SourceGroup stays 0 and the entries at group index
    ''' 0 are copied.
    ''' </summary>
    Private Sub GroupCopy1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy1.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(1, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 2 as the target.
    ''' </summary>
    Private Sub GroupCopy2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy2.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(2, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 3 as the target.
    ''' </summary>
    Private Sub GroupCopy3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy3.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(3, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 4 as the target.
    ''' </summary>
    Private Sub GroupCopy4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy4.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(4, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub
    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 5 as the target.
    ''' </summary>
    Private Sub GroupCopy5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy5.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(5, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub
    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 6 as the target.
    ''' </summary>
    Private Sub GroupCopy6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy6.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(6, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 7 as the target.
    ''' </summary>
    Private Sub GroupCopy7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy7.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(7, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

    ''' <summary>
    ''' Same as GroupCopy1_Click, with group 8 as the target. A group that is checked as source and
    ''' is also the target copies onto itself and stays unchanged.
    ''' </summary>
    Private Sub GroupCopy8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupCopy8.Click
        Dim SourceGroup As Integer = 0
        If LRGrp1.Checked = True Then SourceGroup = 1
        If LRGrp2.Checked = True Then SourceGroup = 2
        If LRGrp3.Checked = True Then SourceGroup = 3
        If LRGrp4.Checked = True Then SourceGroup = 4
        If LRGrp5.Checked = True Then SourceGroup = 5
        If LRGrp6.Checked = True Then SourceGroup = 6
        If LRGrp7.Checked = True Then SourceGroup = 7
        If LRGrp8.Checked = True Then SourceGroup = 8
        For ii As Integer = 0 To 7
            For jj As Integer = 0 To 101
                LTGrp(8, ii, jj) = LTGrp(SourceGroup, ii, jj)
            Next jj
        Next ii
    End Sub

End Class
