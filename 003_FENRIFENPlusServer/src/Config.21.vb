Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start-up of the server: data folder, licence, room-grid columns, data files, serial ports,
    ''' sound cards and players, the address list, then the data server, timers and watchdog.
    ''' </summary>
    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The server's code names no data folder setting, so its data files sit beside the program.
        DataDir = My.Application.Info.DirectoryPath & "\"
        ' The service removal watch looks for the program file in the program folder.
        FileSystemWatcher1.Path = My.Application.Info.DirectoryPath

        ' Without a valid Reg.cob this leaves DemoMode set.
        CheckRegistration()

        ' The columns are built as the client builds them, in the same order, so the fields of
        ' ABData2.Dat land in the same columns on both sides.
        For Faderbalk As Integer = 1 To Val(MaxLT.Text)
            AddLokalenColumn("LT" & Faderbalk.ToString, "LT " & ((Faderbalk - 1) Mod 8 + 1).ToString, Color.LightGreen, 40)
        Next
        For Faderbalk As Integer = 1 To Val(MaxGrp.Text)
            AddLokalenColumn("Group" & Faderbalk.ToString, "GRP " & Faderbalk.ToString, Color.Yellow, 40)
        Next
        For Faderbalk As Integer = 1 To 16
            AddLokalenColumn("Input" & Faderbalk.ToString, "INP " & Faderbalk.ToString, Color.LightBlue, 40)
        Next
        For Faderbalk As Integer = 1 To 4
            AddLokalenColumn("Mic" & Faderbalk.ToString, "MIC " & Faderbalk.ToString, Color.LightCoral, 40)
        Next
        For Faderbalk As Integer = 1 To 3
            AddLokalenColumn("Bhv" & Faderbalk.ToString, "BHV " & Faderbalk.ToString, Color.Orange, 45)
        Next

        ' LoadLestijden fills HolydayTable, which needs its columns first.
        SetupHolydayData()

        ' LoadConfig only accepts a saved port that RSPort lists. AllComPorts is the list the
        ' clients get in ComPorts: each port followed by a tab. A change in the port count ends
        ' the program (SecondTimer).
        RSPort.Items.Add("")
        AllComPorts = ""
        For Each PortName As String In My.Computer.Ports.SerialPortNames
            RSPort.Items.Add(PortName)
            AllComPorts &= PortName & vbTab
        Next
        ComportCount = My.Computer.Ports.SerialPortNames.Count

        ' LoadConfig chooses from the sound card list.
        GetAllSoundcards()
        PlayMP3.InitializeBackgroundWorker()
        PlayMP3_2.InitializeBackgroundWorker_2()
        ' The end of the tone that the lesson-time worker plays ends its wait.
        AddHandler PlayMP3.MP3BackgroundWorker.RunWorkerCompleted, AddressOf PlayAudio_DonePlayEvent

        ' The tone lists, filled as the client fills them (Toon 1-10, Voortoon, Alarm 1-3;
        ' OtherSoundCombo starts with an empty entry), before LoadConfig reads the saved names. The
        ' "S" commands send a tone's position in these lists.
        OtherSoundCombo.Items.Add("")
        For Toon As Integer = 0 To 13
            If Toon < 10 Then
                SoundsCombo.Items.Add("Toon " & (Toon + 1).ToString)
            ElseIf Toon = 10 Then
                SoundsCombo.Items.Add("Voortoon")
            Else
                SoundsCombo.Items.Add("Alarm " & (Toon - 10).ToString)
            End If
            OtherSoundCombo.Items.Add(SoundsCombo.Items(Toon))
        Next
        ToonDescription.AddRange({"440Hz 2sec", "440Hz 3sec", "440Hz 4sec", "440Hz 5sec", "Gong 2 tone HL", "Gong 4 tone HL", "Gong 4 tone LH", "Gong 2 toons", "Gong 4 toons", "Gong 4 LH", "NS", "SlowWhoop", "BHV alarm", "Cis Gis Alarm"})

        ' Rows the code reads whether or not a data file was loaded; the loaders set them again
        ' from their files. LoadInputs sets one mask character per input, which Mid cannot add to
        ' a shorter mask.
        LTTableGrid.RowCount = 8
        RS232Grid.RowCount = 2
        AudioStreamingGrid.RowCount = 2
        ClientGrid.RowCount = 4
        Int1InputsGrid.RowCount = 8
        Int2InputsGrid.RowCount = 8
        InputsInt1_NO_NC_Mask = "00000000"
        InputsInt2_NO_NC_Mask = "00000000"

        LoadAudioStreaming()
        LoadConfig()
        LoadUsers()
        LoadInputs()
        LoadClients()
        ' Under Mono the check box in cell (0,0) of this EditOnEnter grid is in edit mode since the
        ' rows were made, holding False; the first click elsewhere would commit it over the loaded
        ' value. The stale edit is dropped, as the client does before its settings open.
        ClientGrid.CancelEdit()
        LoadABGrid()
        LoadGroups()
        LoadLestijden()

        ' The time servers GetNTPTime asks, one host per line.
        If My.Computer.FileSystem.FileExists(DataDir & "NTPServers.txt") Then
            NTPListBox.Items.AddRange(IO.File.ReadAllLines(DataDir & "NTPServers.txt"))
        End If

        FillAddressCombo()
        DataServerStart_Click(Nothing, Nothing)

        ReceiveTimer.Enabled = True
        SecondTimer.Enabled = True
        WatchdogBackgroundWorker.RunWorkerAsync()

        StartupFlag = False

        ' These were skipped while StartupFlag was set: without ABData2.Dat the rooms are numbered
        ' for the loaded MaxAB as the client numbers them (so that the room table the server saves
        ' and sends on holds them; a loaded file keeps its own numbers and names, as on the
        ' client), and the rows shown follow the active interfaces and the loaded MaxGrp and MaxLT.
        If Not My.Computer.FileSystem.FileExists(DataDir & "ABData2.Dat") Then MaxAB_SelectedIndexChanged(Nothing, Nothing)
        ShowABRows()
        MaxGrp_SelectedIndexChanged(Nothing, Nothing)
        MaxLT_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub AddLokalenColumn(ByVal Name As String, ByVal HeaderText As String, ByVal BackColor As Color, ByVal Width As Integer)
        Dim column As New DataGridViewCheckBoxColumn
        column.HeaderText = HeaderText
        column.Name = Name
        column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        column.SortMode = DataGridViewColumnSortMode.NotSortable
        column.Resizable = DataGridViewTriState.NotSet
        column.Width = Width
        column.DefaultCellStyle.BackColor = BackColor
        LokalenGrid.Columns.Add(column)
    End Sub

    Private Sub LokalenGrid_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LokalenGrid.CellMouseUp
        If e.ColumnIndex = -1 Then Exit Sub
        Dim DataType As Type = LokalenGrid.Columns(e.ColumnIndex).GetType()
        If DataType.Name = "DataGridViewCheckBoxColumn" Then
            ' Commits the checkbox value at once, without leaving the cell.
            LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
            LokalenGrid.EndEdit()
            LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter
            LokalenGrid.Select()
        End If
    End Sub

    Private Sub LokalenGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LokalenGrid.CellMouseDown
        If e.RowIndex = -1 Then Exit Sub
        ' A right click moves the current cell, so the context menu acts on the clicked column.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            LokalenGrid.CurrentCell = LokalenGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    Private Sub LokalenGrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles LokalenGrid.EditingControlShowing
        If LokalenGrid.Columns(LokalenGrid.CurrentCell.ColumnIndex).Name = "DescriptionCol" Then
            Dim tBox As TextBox = e.Control
            e.Control.Font = LokalenGrid.DefaultCellStyle.Font
            RemoveHandler tBox.KeyPress, AddressOf TextBox_KeyPress
            AddHandler tBox.KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' Limits a room name to 200 pixels in the font of the client's room tiles.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            Dim MySize As Size
            Using measureFont As New Font("Microsoft Sans Serif", 8.25!)
                MySize = TextRenderer.MeasureText(sender.text, measureFont)
            End Using
            If MySize.Width > 200 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub RMLokalen_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles RMLokalen.Opening
        If LokalenGrid.CurrentCell.RowIndex = -1 Then
            RMLokalen.Close()
            Exit Sub
        End If
        ' Select and deselect column only apply to check box columns.
        Dim Enable As Boolean = LokalenGrid.Columns(LokalenGrid.CurrentCell.ColumnIndex).GetType().Name = "DataGridViewCheckBoxColumn"
        SelecteerKolomToolStripMenuItem.Enabled = Enable
        DeselecteerKolomToolStripMenuItem.Enabled = Enable
    End Sub

    Private Sub SelecteerKolomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelecteerKolomToolStripMenuItem.Click
        SetLokalenColumn(True)
    End Sub

    Private Sub DeselecteerKolomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeselecteerKolomToolStripMenuItem.Click
        SetLokalenColumn(False)
    End Sub

    ''' <summary>
    ''' Sets every row of the current column, hidden rows included, and commits the edit.
    ''' </summary>
    Private Sub SetLokalenColumn(ByVal Value As Boolean)
        For i As Integer = 0 To LokalenGrid.RowCount - 1
            LokalenGrid.Item(LokalenGrid.CurrentCell.ColumnIndex, i).Value = Value
        Next
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
        LokalenGrid.EndEdit()
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter
    End Sub

    Private Sub GrpDescrpGrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GrpDescrpGrid.EditingControlShowing
        If GrpDescrpGrid.Columns(GrpDescrpGrid.CurrentCell.ColumnIndex).Name = "GrpDescr" Then
            Dim tBox As TextBox = e.Control
            e.Control.Font = GrpDescrpGrid.DefaultCellStyle.Font
            RemoveHandler tBox.KeyPress, AddressOf TextBox_KeyPress2
            AddHandler tBox.KeyPress, AddressOf TextBox_KeyPress2
        End If
    End Sub

    ''' <summary>
    ''' Limits a group name to 45 pixels in the font of the client's group tiles.
    ''' </summary>
    Private Sub TextBox_KeyPress2(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Not Char.IsControl(e.KeyChar) Then
            Dim s As Size
            Using measureFont As New Font("Arial Narrow", 9.0!)
                s = TextRenderer.MeasureText(sender.text, measureFont)
            End Using
            If s.Width > 45 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sorts the times of the current column upward, keeps one empty row at the end and writes
    ''' the grid back to LTGrp.
    ''' </summary>
    Private Sub SorteerLT()
        Dim Sortarray() As String
        ReDim Sortarray(LestijdGrid.RowCount)
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            Sortarray(i) = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value
        Next
        Array.Sort(Sortarray)
        Dim j As Integer
        For j = 0 To Sortarray.Length - 1
            If j = Sortarray.Length - 1 Then Exit For
            If Sortarray(j) = "" Or Sortarray(j) = Nothing Then Continue For
            Exit For
        Next
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            If (i + j) <= LestijdGrid.RowCount Then LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = Sortarray(i + j) Else LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = ""
        Next
        Do While LestijdGrid.RowCount > 1
            For k As Integer = 0 To LestijdGrid.Columns.Count - 1
                If LestijdGrid.RowCount < 2 Or LestijdGrid.Item(k, LestijdGrid.RowCount - 2).Value <> "" Then
                    Exit Do
                End If
            Next
            LestijdGrid.RowCount -= 1
        Loop
        SaveLTGridToArray()
    End Sub

    Private Sub LestijdGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LestijdGrid.CellMouseDown
        If e.Button = MouseButtons.Right Then
            LestijdGrid.ContextMenuStrip = Nothing
            If e.RowIndex < 0 Then Exit Sub
            LestijdGrid.ContextMenuStrip = RMLestijd
            Try
                LestijdGrid.CurrentCell = LestijdGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the time picker on the current cell; an empty cell below a time gets that time plus
    ''' the interval. Also called with e = Nothing from the key handler and the edit menu item.
    ''' </summary>
    Private Sub LestijdGrid_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles LestijdGrid.CellMouseDoubleClick
        If LestijdGrid.RowCount = 100 Then Exit Sub
        Dim NextRecord As DateTime = DateTime.Now
        Dim Cellamount As Rectangle = LestijdGrid.GetCellDisplayRectangle(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex, False)
        Tijdpakker.Left = Cellamount.Left + 15
        Tijdpakker.Top = Cellamount.Top + 30
        Tijdpakker.Text = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value
        Tijdpakker.Visible = True
        If LestijdGrid.CurrentCell.RowIndex > 0 And LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = "" Then
            NextRecord = DateTime.Today.Add(TimeSpan.Parse(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value))
            NextRecord = NextRecord.AddMinutes(Val(LTIntervalCombo.Text))
            Tijdpakker.Value = NextRecord
        End If
        Tijdpakker.Focus()
        My.Computer.Keyboard.SendKeys("{LEFT}")
    End Sub

    ''' <summary>
    ''' Leaving the picker stores its time in the current cell, unless Escape closed it (EscFlag)
    ''' or the day already has that time.
    ''' </summary>
    Private Sub Tijdpakker_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tijdpakker.LostFocus
        If EscFlag = True Then
            EscFlag = False
            Tijdpakker.Visible = False
            Exit Sub
        End If
        Dim FilledCell As Boolean
        For i = 0 To LestijdGrid.RowCount - 1
            If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = Tijdpakker.Text Then
                If LestijdGrid.CurrentCell.RowIndex = i Then Continue For
                MsgBox("De ingevoerde lestijd bestaat al.", , "waarschuwing")
                Tijdpakker.Visible = False
                Exit Sub
            End If
        Next
        If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value <> "" Then FilledCell = True
        If LestijdGrid.CurrentCell.RowIndex = LestijdGrid.RowCount - 1 Then
            LestijdGrid.RowCount += 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value = Tijdpakker.Text
        Else
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = Tijdpakker.Text
            If FilledCell = False Then LestijdGrid.CurrentCell = LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex + 1)
        End If
        Tijdpakker.Visible = False
        SorteerLT()
    End Sub

    Private Sub Tijdpakker_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Tijdpakker.KeyPress
        ' Enter closes the picker and Tijdpakker_LostFocus stores its time; Escape drops it. The
        ' focus is moved first, as Mono raises no LostFocus when the focused picker is hidden.
        If e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(27) Then
            e.Handled = True
            EscFlag = (e.KeyChar = ChrW(27))
            LestijdGrid.Focus()
            Tijdpakker.Visible = False
        End If
    End Sub

    Private Sub LestijdGrid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LestijdGrid.KeyPress
        ' A digit opens the picker and becomes its first typed character; other keys are dropped.
        If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
            e.Handled = True
            Exit Sub
        End If
        If Not Tijdpakker.Visible = True Then
            LestijdGrid_CellMouseDoubleClick(sender, Nothing)
            My.Computer.Keyboard.SendKeys(e.KeyChar)
        End If
    End Sub

    Private Sub LTKnippen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTKnippen.Click
        If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = "" Then
            My.Computer.Clipboard.Clear()
            Exit Sub
        End If
        My.Computer.Clipboard.SetText(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value)
        LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = ""
        ' SorteerLT drops the empty rows at the end.
        SorteerLT()
    End Sub

    Private Sub LTKopieren_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTKopieren.Click
        Try
            My.Computer.Clipboard.SetText(LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value.ToString)
        Catch expLT As Exception
            MsgBox("Een lege cel kan niet gekopieerd worden.")
        End Try
    End Sub

    Private Sub LTPlakken_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTPlakken.Click
        ' Only text shaped like "HH:mm" is pasted.
        If Len(My.Computer.Clipboard.GetText) <> 5 Then Exit Sub
        If Not Mid(My.Computer.Clipboard.GetText, 3, 1) = ":" Then Exit Sub
        For i As Integer = 0 To LestijdGrid.RowCount - 1
            If LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, i).Value = My.Computer.Clipboard.GetText Then
                MsgBox("De ingevoerde lestijd bestaat al.", , "waarschuwing")
                Exit Sub
            End If
        Next i
        If LestijdGrid.CurrentCell.RowIndex = LestijdGrid.RowCount - 1 Then
            LestijdGrid.RowCount += 1
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex - 1).Value = My.Computer.Clipboard.GetText
        Else
            LestijdGrid.Item(LestijdGrid.CurrentCell.ColumnIndex, LestijdGrid.CurrentCell.RowIndex).Value = My.Computer.Clipboard.GetText
        End If
        SorteerLT()
    End Sub

    Private Sub LTWijzigen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTWijzigen.Click
        RMLestijd.Hide()
        LestijdGrid_CellMouseDoubleClick(sender, Nothing)
    End Sub
End Class
