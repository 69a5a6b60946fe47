' Reads three sequential text files from DataDir with the Visual Basic FileOpen/Input functions
' and pushes their values into the Config form's grids, checkboxes, combos and shared arrays. Each
' loader reads fields strictly in sequence, so a missing or extra field shifts every value after
' it. Stored text has Chr(129) turned back into a double quote on read. LoadConfig also reopens
' the serial ports and starts their background readers. LoadLestijden fills LTGrp and the holiday
' table, then calls LoadArrayToLTGrid.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports

Partial Public Class Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads Config.Dat in a fixed field order: the LT table, the RS232 grid, the sounds grid, two
    ''' flags, the other sounds grid, 28 slave checkboxes, the pre-tone settings, the maximum fields
    ''' and the sound card. If the file does not exist, nothing on the form changes.
    ''' </summary>
    Public Sub LoadConfig()
        Dim Line As String = ""
        Dim filenumber As Integer 'Needed to open a file
        ' FreeFile returns a file number not in use, so this handle cannot clash with another open
        ' file.
        filenumber = FreeFile()

        ' Laad de algemene configuratie
        If My.Computer.FileSystem.FileExists(DataDir & "Config.Dat") = True Then
            ' The file is opened for shared input, so other readers can hold it at the same time.
            FileOpen(filenumber, (DataDir & "Config.Dat"), OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
            Try

                'Load the LTTable era
                Input(filenumber, Line)
                ' The first field is the row count. Val reads its leading number, so "8" gives
                ' eight rows, and text with no number gives 0.
                LTTableGrid.RowCount = Val(Line)
                For T = 0 To LTTableGrid.RowCount - 1
                    Input(filenumber, Line)
                    ' Any field containing FALSE, in any case, becomes False; everything else,
                    ' including an empty field or "0", becomes True. The same rule is repeated for
                    ' each flag below.
                    If InStr(UCase(Line), "FALSE") <> 0 Then
                        Line = "False"
                    Else
                        Line = "True"
                    End If

                    LTTableGrid.Item("LTTableActive", T).Value = CBool(Line)
                    Input(filenumber, Line)
                    ' Chr(129) is turned back into a double quote before the text is shown.
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTTableGrid.Item("LTTableDiscryption", T).Value = Line
                Next
                ' GroupsActive mirrors the Active flags of the first eight rows. Fewer than eight
                ' rows makes this throw, and the outer catch then ends loading.
                For GRP = 0 To 7
                    GroupsActive(GRP) = LTTableGrid.Item("LTTableActive", GRP).Value
                Next
                'load the RS232 grid
                Input(filenumber, Line)
                RS232Grid.RowCount = Val(Line)
                For T = 0 To RS232Grid.RowCount - 1
                    Input(filenumber, Line)
                    If InStr(UCase(Line), "FALSE") <> 0 Then
                        Line = "False"
                    Else
                        Line = "True"
                    End If
                    RS232Grid.Item("RS232Active", T).Value = CBool(Line)
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    RS232Grid.Item("RS232Discryption", T).Value = Line
                    Input(filenumber, Line)
                    ' StartupFlag is forced True only while the port cell is assigned, then
                    ' restored, so an outer caller's value survives.
                    Dim A As Boolean = StartupFlag ' Prevent the procedure to start reloading 
                    StartupFlag = True
                    ' Only a name already in RSPort's item list is kept. Any other value, such as
                    ' a port that is no longer present, leaves the cell empty.
                    If RSPort.Items.Contains(Line) = True Then
                        RS232Grid.Item("RSPort", T).Value = Line
                    Else
                        RS232Grid.Item("RSPort", T).Value = ""
                    End If
                    StartupFlag = A
                Next

                ' Ports are reopened only in serial mode. The code expects at least two RS232
                ' rows, one for each port.
                If SerieleRadio.Checked = True Then
                    Try
                        ' The port is closed first because PortName cannot be changed while a
                        ' SerialPort is open.
                        If SerialPort1.IsOpen = True Then
                            SerialPort1.Close()
                        End If
                        ' Only the first six characters of the chosen entry, trimmed, become the
                        ' port name. Row 0 drives SerialPort1 and row 1 SerialPort2. Any failure
                        ' in this block is logged and leaves this port unopened without
                        ' stopping the second port.
                        SerialPort1.PortName = Trim(Strings.Left(RS232Grid.Item("RSPort", 0).Value, 6))
                        ' An inactive row still gets its PortName but stays closed.
                        If RS232Grid.Item("RS232Active", 0).Value = True Then
                            SerialPort1.Open()
                            ' The reader is started only if idle, because RunWorkerAsync throws on
                            ' a busy BackgroundWorker.
                            If Serial1InBackground.IsBusy <> True Then
                                Serial1InBackground.RunWorkerAsync()
                            End If
                        End If
                    Catch ex As Exception
                        ' Errors are logged only for an active row. New messages are put before
                        ' the old text, so the newest is on top.
                        If RS232Grid.Item("RS232Active", 0).Value = True Then DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + SerialPort1.PortName + ": " + ex.Message + vbNewLine + DataRecieveTxt.Text
                    End Try
                    Try
                        If SerialPort2.IsOpen = True Then
                            SerialPort2.Close()
                        End If
                        SerialPort2.PortName = Trim(Strings.Left(RS232Grid.Item("RSPort", 1).Value, 6))
                        If RS232Grid.Item("RS232Active", 1).Value = True Then
                            SerialPort2.Open()
                            If Serial2InBackground.IsBusy <> True Then
                                Serial2InBackground.RunWorkerAsync()
                            End If
                        End If
                    Catch ex As Exception
                        If RS232Grid.Item("RS232Active", 1).Value = True Then DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + SerialPort2.PortName + ": " + ex.Message + vbNewLine + DataRecieveTxt.Text
                    End Try
                End If

                'load the SoundsGrid
                Input(filenumber, Line)
                ' Columns 4 and 5 take no field from the file. With seven columns, each row reads
                ' five fields: columns 0 to 3 and column 6.
                SoundsGrid.RowCount = Val(Line)
                For T = 0 To SoundsGrid.RowCount - 1
                    For C = 0 To SoundsGrid.ColumnCount - 1
                        If C = 4 Or C = 5 Then
                            'Load the change soundcard combo by code

                        Else
                            Input(filenumber, Line)
                            Line = Replace(Line, Chr(129), Chr(34))
                            If C = 6 Then
                                ' Column 6 is parsed with CDbl under the current culture. A
                                ' non-numeric field throws and ends loading.
                                SoundsGrid.Item(C, T).Value = CDbl(Line)
                            Else
                                SoundsGrid.Item(C, T).Value = Line
                            End If
                        End If
                    Next

                Next
                ' load Reset music on changing priority
                Input(filenumber, Line)
                If InStr(UCase(Line), "FALSE") <> 0 Then
                    Line = "False"
                Else
                    Line = "True"
                End If
                ResetMusic.Checked = CBool(Line)

                ' Load time server active
                Input(filenumber, Line)
                If InStr(UCase(Line), "FALSE") <> 0 Then
                    Line = "False"
                Else
                    Line = "True"
                End If
                TimeserverActive.Checked = CBool(Line)


                'load the other Sounds Grid
                Input(filenumber, Line)
                OtherSoundsGrid.RowCount = Val(Line)

                ' Both pre-tone combos are rebuilt from column 0 of this grid, so they are cleared
                ' before the rows are read.
                VoortoonCombo.Items.Clear()
                CalVoortoonCombo.Items.Clear()
                For T = 0 To OtherSoundsGrid.RowCount - 1
                    For C = 0 To OtherSoundsGrid.ColumnCount - 1
                        ' Columns 3 and 4 take no field from the file. Column 5 is numeric and the
                        ' others are text.
                        If C = 3 Or C = 4 Then

                        Else
                            Input(filenumber, Line)
                            Line = Replace(Line, Chr(129), Chr(34))
                            If C = 5 Then
                                OtherSoundsGrid.Item(C, T).Value = CDbl(Line)
                            Else
                                OtherSoundsGrid.Item(C, T).Value = Line
                                ' In Visual Basic, a string compared with Nothing equals the empty
                                ' string, so rows with an empty name are not added to the combos.
                                If C = 0 And Line <> Nothing Then
                                    VoortoonCombo.Items.Add(Line)
                                    CalVoortoonCombo.Items.Add(Line)
                                End If
                            End If
                        End If
                    Next
                Next
                ' If no named row was added, the combo is empty and setting index 0 throws. The
                ' outer catch then stops loading.
                VoortoonCombo.SelectedIndex = 0

                'Load the MultiSelectCheckboxes
                For A = 1 To 14
                    ' The file order follows the two-digit suffix 01 to 14, not the order of the
                    ' controls. For A = 3, only a control named CheckBoxInt…03 reads a field. A
                    ' suffix with no control reads nothing, and two controls with the same suffix
                    ' read two fields.
                    For Each C1 In SlavesInt1GroupBox.Controls
                        If Strings.Left(C1.Name, 11) = "CheckBoxInt" Then
                            ' TryCast gives Nothing when the control named CheckBoxInt… is not a
                            ' CheckBox.
                            Dim B As System.Windows.Forms.CheckBox = TryCast(C1, System.Windows.Forms.CheckBox)
                            If Strings.Right(C1.name, 2) = Format(A, "00") Then
                                Input(filenumber, Line)
                                If InStr(UCase(Line), "FALSE") <> 0 Then
                                    Line = "False"
                                Else
                                    Line = "True"
                                End If
                                B.Checked = CBool(Line)
                            End If
                        End If
                    Next
                Next
                For A = 1 To 14
                    ' The second group box is read the same way, after all 14 fields of the first.
                    For Each C1 In SlavesInt2GroupBox.Controls
                        If Strings.Left(C1.Name, 11) = "CheckBoxInt" Then
                            Dim B As System.Windows.Forms.CheckBox = TryCast(C1, System.Windows.Forms.CheckBox)
                            If Strings.Right(C1.name, 2) = Format(A, "00") Then
                                Input(filenumber, Line)
                                If InStr(UCase(Line), "FALSE") <> 0 Then
                                    Line = "False"
                                Else
                                    Line = "True"
                                End If
                                B.Checked = CBool(Line)
                            End If
                        End If
                    Next
                Next

                'load Voortoon DCF and Voortoon
                Input(filenumber, Line)
                If InStr(UCase(Line), "FALSE") <> 0 Then
                    Line = "False"
                Else
                    Line = "True"
                End If
                DCFActive.Checked = CBool(Line)

                Input(filenumber, Line)
                If InStr(UCase(Line), "FALSE") <> 0 Then
                    Line = "False"
                Else
                    Line = "True"
                End If
                VoorToonActive.Checked = CBool(Line)

                Input(filenumber, Line)
                ' Setting Text replaces the index-0 selection made above with the stored sound
                ' name.
                VoortoonCombo.Text = Line

                Input(filenumber, Line)
                If InStr(UCase(Line), "FALSE") <> 0 Then
                    Line = "False"
                Else
                    Line = "True"
                End If
                CalVoorToonCheck.Checked = CBool(Line)

                Input(filenumber, Line)
                CalVoortoonCombo.Text = Line

                Input(filenumber, Line)
                MaxGrp.Text = Line

                Input(filenumber, Line)
                MaxLT.Text = Line

                'Get Sound Qualety card
                Input(filenumber, Line)
                ' An empty field selects the first sound card. Otherwise the stored name is
                ' applied as text.
                SoundCardsCombo.Text = Line
                If Line = "" Then
                    SoundCardsCombo.SelectedIndex = 0
                Else
                    SoundCardsCombo.Text = Line
                End If


                ' The file is closed on success here and on failure in the catch, so the file
                ' number is always released.
                FileClose(filenumber)
            Catch ex As Exception
                ' Any error closes the file and leaves the controls not yet reached with their
                ' earlier values. The error is logged.
                FileClose(filenumber)
                DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Config.Dat: " + ex.Message + vbNewLine + DataRecieveTxt.Text

            End Try

        End If
    End Sub


    ''' <summary>
    ''' Reads Lestijden.Dat: 7344 LT entries into LTGrp, then eight descriptions, then the holiday
    ''' rows. Afterwards it rebuilds the year calendar grid and refreshes the LT grid from the
    ''' array.
    ''' </summary>
    Public Sub LoadLestijden()
        Dim Line As String = ""
        Dim filenumber As Integer 'Needed to open a file
        filenumber = FreeFile()
        ' The outer Try logs errors from opening the file and from LoadArrayToLTGrid. Read errors
        ' are caught by the inner Try without a log.
        Try
            'load LT table 
            If My.Computer.FileSystem.FileExists(DataDir & "Lestijden.Dat") = True Then
                FileOpen(filenumber, DataDir & "Lestijden.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
                Try
                    ' The file holds 9 × 8 × 102 = 7344 entries. C varies fastest, then B, then A,
                    ' and each value is trimmed.
                    For A = 0 To 8
                        For B = 0 To 7
                            For C = 0 To 101
                                Input(filenumber, Line)
                                Line = Replace(Line, Chr(129), Chr(34))
                                LTGrp(A, B, C) = Trim(Line)
                            Next
                        Next
                    Next
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    ' The eight description fields follow the array in order, from LTDescr1 to
                    ' LTDescr8.
                    LTDescr1.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr2.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr3.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr4.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr5.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr6.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr7.Text = Line
                    Input(filenumber, Line)
                    Line = Replace(Line, Chr(129), Chr(34))
                    LTDescr8.Text = Line

                    Dim Myrow As DataRow
                    ' The table is cleared first so that reloading does not duplicate holidays.
                    HolydayTable.Clear()
                    Input(filenumber, Line)
                    ' The count field sets the number of rows. "3" gives T = 0 to 2. An empty
                    ' field gives Val 0, so the loop runs 0 to -1 and adds no rows.
                    For T = 0 To CInt(Val(Line) - 1)
                        Myrow = HolydayTable.NewRow
                        Input(filenumber, Line)
                        Line = Replace(Line, Chr(129), Chr(34))
                        Myrow("Omschrijving") = Line
                        Input(filenumber, Line)
                        Line = Replace(Line, Chr(129), Chr(34))
                        ' Van and Tot are stored as the text read, with no date parsing here.
                        Myrow("Van") = Line
                        Input(filenumber, Line)
                        Line = Replace(Line, Chr(129), Chr(34))
                        Myrow("Tot") = Line
                        HolydayTable.Rows.Add(Myrow)
                    Next
                    ' Binding the table makes the grid create its columns, so columns 0 to 2 exist
                    ' for the width settings below.
                    YearCalender.YearDateGrid.DataSource = HolydayTable

                    ' Each load adds the trash can column again, so the one before goes first.
                    If YearCalender.YearDateGrid.Columns.Contains("StatPic") Then YearCalender.YearDateGrid.Columns.Remove("StatPic")
                    Dim iNewColumn As New DataGridViewImageColumn
                    iNewColumn.Image = My.Resources.Trashcan
                    iNewColumn.HeaderText = ""
                    iNewColumn.Name = "StatPic"
                    iNewColumn.ReadOnly = True
                    iNewColumn.Resizable = DataGridViewTriState.[False]
                    iNewColumn.Width = 25
                    iNewColumn.ImageLayout = DataGridViewImageCellLayout.NotSet
                    YearCalender.YearDateGrid.Columns.Add(iNewColumn)
                    ' The description column fills the remaining width. The two date columns are
                    ' fixed at 85 pixels.
                    YearCalender.YearDateGrid.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                    YearCalender.YearDateGrid.Columns(1).Width = 85
                    YearCalender.YearDateGrid.Columns(2).Width = 85
                    ' TestBlocked runs only after the data and columns are in place.
                    YearCalender.TestBlocked()
                    FileClose(filenumber)
                Catch ex As Exception
                    ' A read error closes the file silently, leaving LTGrp and the descriptions
                    ' partly updated.
                    FileClose(filenumber)
                End Try
                ' This runs even when reading stopped partway, so the LT grid shows whatever
                ' reached LTGrp.
                LoadArrayToLTGrid()
            End If
        Catch ex As Exception
            DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "Lestijden.Dat: " + ex.Message + vbNewLine + DataRecieveTxt.Text
        End Try
    End Sub

    ''' <summary>
    ''' Loads AudioStreaming.Dat into a two-row grid, reading one field per cell, row by row and
    ''' column by column.
    ''' </summary>
    Public Sub LoadAudioStreaming()
        Dim Line As String = ""
        Dim filenumber As Integer 'Needed to open a file
        filenumber = FreeFile()
        'AudioStreaming

        If My.Computer.FileSystem.FileExists(DataDir & "AudioStreaming.Dat") = True Then
            FileOpen(filenumber, DataDir & "AudioStreaming.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)

            Try
                ' The first field is read but not used. The grid is always set to two rows.
                Input(filenumber, Line)
                AudioStreamingGrid.RowCount = 2
                Dim mytabletype As System.Type
                For R = 0 To AudioStreamingGrid.RowCount - 1
                    For C = 0 To AudioStreamingGrid.ColumnCount - 1
                        mytabletype = AudioStreamingGrid.Columns(C).GetType
                        ' Checkbox columns are recognised by the name of their column type. Every
                        ' other column takes text.
                        If mytabletype.Name = "DataGridViewCheckBoxColumn" Then
                            Input(filenumber, Line)
                            ' Unlike the other flags in this form, an empty field here gives
                            ' False. Any field containing FALSE also gives False.
                            If InStr(UCase(Line), "FALSE") <> 0 Or Line = "" Then
                                Line = "False"
                            Else
                                Line = "True"
                            End If
                            AudioStreamingGrid.Item(C, R).Value = CType(Line, Boolean)
                        Else
                            Input(filenumber, Line)
                            Line = Replace(Line, Chr(129), Chr(34))
                            AudioStreamingGrid.Item(C, R).Value = Line
                        End If
                    Next
                Next

                FileClose(filenumber)
            Catch ex As Exception
                ' Errors close the file without logging, leaving the cells not yet reached
                ' unchanged.
                FileClose(filenumber)
            End Try
        End If
    End Sub
End Class
