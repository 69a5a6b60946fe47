' Builds relay command strings with an XOR checksum, copies LestijdGrid to and from the LTGrp
' array under the group picked by the LRGrp radio buttons, filters LokalenGrid rows by the active
' interfaces and checked slave boxes, lists sound cards and runs Lame.exe on WAV files.
' SaveLTGridToArray and LoadArrayToLTGrid read the group selection at call time, so the current
' grid must be saved before the radio choice changes if it is to be kept. ShowABRows fills
' VisibleRows and VisibleRowIndex in step, and neither it nor the checkbox handler does any work
' while StartupFlag is True. Sound cards are counted two ways: mixers through the VolumeControl
' ActiveX control and devices through a WMI query.
Imports System.Management

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "I06" + address + "030A00" + low data byte + flag + checksum + "O", each byte as two
    ''' hex digits. The checksum XORs the seven byte pairs after the leading "I". Example: Adres 1
    ''' and Databyte 300 give "I0601030A002C01", then 06^01^03^0A^00^2C^01 = &amp;H23, so the result
    ''' is "I0601030A002C0123O".
    ''' </summary>
    Public Function SetRelais(ByVal Adres As Integer, ByVal Databyte As Integer) As String
        Dim Hex As String
        Dim Hex2 As String
        Dim CheckSum As Integer
        Dim Tmp As String
        Dim Var1 As Integer
        Dim BigChar As String
        CheckSum = 0
        Hex = Conversion.Hex(Adres)
        Hex = Hex.PadLeft(2, "0")
        ' Any value above 255 sets the flag byte to "01"; only the low eight bits go into the data
        ' byte.
        If Databyte > 255 Then
            BigChar = "01"
        Else
            BigChar = "00"
        End If
        Hex2 = Conversion.Hex(Databyte And 255)
        Hex2 = Hex2.PadLeft(2, "0")
        CheckSum = 0
        Tmp = "I06" + Hex + "030A00" + Hex2 + BigChar
        ' Mid is 1-based, so starting at 2 skips the "I". With a two-digit address the string is
        ' 15 characters and the loop reads positions 2 to 14, seven pairs, so Adres must stay
        ' within 0 to 255 for the pairs to line up.
        For Var1 = 2 To Tmp.Length - 1 Step 2
            CheckSum = CheckSum Xor Conversion.Val("&H" & (Mid(Tmp, Var1, 2)))
        Next
        ' PadLeft keeps a checksum below 16 two characters wide, e.g. 5 becomes "05".
        Tmp = Tmp + Conversion.Hex(CheckSum).PadLeft(2, "0") + "O"
        Return Tmp
    End Function

    ''' <summary>
    ''' Copies the seven columns of every LestijdGrid row into LTGrp(group, column, row) for the
    ''' selected group.
    ''' </summary>
    Public Sub SaveLTGridToArray()
        Dim ArrayRow As Integer
        Dim i As Integer
        Dim qq As Integer

        ' The last checked LRGrp button in this order wins; with none checked, group 0 is used.
        ArrayRow = 0
        If LRGrp1.Checked = True Then ArrayRow = 1
        If LRGrp2.Checked = True Then ArrayRow = 2
        If LRGrp3.Checked = True Then ArrayRow = 3
        If LRGrp4.Checked = True Then ArrayRow = 4
        If LRGrp5.Checked = True Then ArrayRow = 5
        If LRGrp6.Checked = True Then ArrayRow = 6
        If LRGrp7.Checked = True Then ArrayRow = 7
        If LRGrp8.Checked = True Then ArrayRow = 8

        ' Slot (group, 0, 101) holds the row count that LoadArrayToLTGrid reads back to size the
        ' grid, so grid rows must stay below index 101 to leave it intact.
        LTGrp(ArrayRow, 0, 101) = LestijdGrid.RowCount

        For i = 0 To LestijdGrid.RowCount - 1
            For qq = 0 To 6
                LTGrp(ArrayRow, qq, i) = LestijdGrid.Item(qq, i).Value
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reverse of SaveLTGridToArray, using the same group selection.
    ''' </summary>
    Public Sub LoadArrayToLTGrid()
        Dim ArrayRow As Integer
        Dim i As Integer
        Dim qq As Integer

        ArrayRow = 0
        If LRGrp1.Checked = True Then ArrayRow = 1
        If LRGrp2.Checked = True Then ArrayRow = 2
        If LRGrp3.Checked = True Then ArrayRow = 3
        If LRGrp4.Checked = True Then ArrayRow = 4
        If LRGrp5.Checked = True Then ArrayRow = 5
        If LRGrp6.Checked = True Then ArrayRow = 6
        If LRGrp7.Checked = True Then ArrayRow = 7
        If LRGrp8.Checked = True Then ArrayRow = 8

        ' A stored count of zero is raised to one, so the grid always gets at least one row before
        ' the copy loop.
        If Val(LTGrp(ArrayRow, 0, 101)) = 0 Then
            LTGrp(ArrayRow, 0, 101) = 1
        End If

        ' Setting RowCount adds or removes grid rows before the cells are written.
        LestijdGrid.RowCount = CInt(LTGrp(ArrayRow, 0, 101))
        For i = 0 To LestijdGrid.RowCount - 1
            For qq = 0 To 6
                LestijdGrid.Item(qq, i).Value = LTGrp(ArrayRow, qq, i)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Shared handler for the 28 slave checkboxes of both interfaces. It refreshes the visible
    ''' LokalenGrid rows and, outside startup, calls SendSatReq1 and SendSatReq2 after every change.
    ''' </summary>
    Private Sub CheckBoxInt1_14_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInt2_14.CheckedChanged, CheckBoxInt2_02.CheckedChanged, CheckBoxInt2_13.CheckedChanged, CheckBoxInt2_01.CheckedChanged, CheckBoxInt2_12.CheckedChanged, CheckBoxInt2_03.CheckedChanged, CheckBoxInt2_11.CheckedChanged, CheckBoxInt2_04.CheckedChanged, CheckBoxInt2_10.CheckedChanged, CheckBoxInt2_05.CheckedChanged, CheckBoxInt2_09.CheckedChanged, CheckBoxInt2_06.CheckedChanged, CheckBoxInt2_08.CheckedChanged, CheckBoxInt2_07.CheckedChanged, CheckBoxInt1_14.CheckedChanged, CheckBoxInt1_13.CheckedChanged, CheckBoxInt1_12.CheckedChanged, CheckBoxInt1_11.CheckedChanged, CheckBoxInt1_10.CheckedChanged, CheckBoxInt1_09.CheckedChanged, CheckBoxInt1_08.CheckedChanged, CheckBoxInt1_07.CheckedChanged, CheckBoxInt1_06.CheckedChanged, CheckBoxInt1_05.CheckedChanged, CheckBoxInt1_04.CheckedChanged, CheckBoxInt1_03.CheckedChanged, CheckBoxInt1_02.CheckedChanged, CheckBoxInt1_01.CheckedChanged
        ShowABRows()
        If StartupFlag = False Then
            SendSatReq1()
            SendSatReq2()
        End If
    End Sub

    ''' <summary>
    ''' Decides which LokalenGrid rows are visible from the active interfaces. It then records the
    ''' visible rows in VisibleRows (first-cell value) and VisibleRowIndex (row index), kept in the
    ''' same order.
    ''' </summary>
    Public Sub ShowABRows()
        If StartupFlag = True Then Exit Sub
        ' Both lists are cleared first, so they stay empty when no interface is active.
        VisibleRows.Clear()
        VisibleRowIndex.Clear()
        Dim RowCount As Integer
        RowCount = 0
        ' RowCount works as a mask: 1 for interface 1 only, 2 for interface 2 only, 3 for both,
        ' taken from the Active column of rows 0 and 1. If both radios were checked, the serial
        ' block runs last and its result stands.
        If NetwerkRadio.Checked = True Then
            'Netwerk selected.. Get relevant rows and add to coll
            If AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And AudioStreamingGrid.Item("AudioIntActive", 1).Value = False Then RowCount = 1
            If AudioStreamingGrid.Item("AudioIntActive", 1).Value = True And AudioStreamingGrid.Item("AudioIntActive", 0).Value = False Then RowCount = 2
            If AudioStreamingGrid.Item("AudioIntActive", 0).Value = True And AudioStreamingGrid.Item("AudioIntActive", 1).Value = True Then RowCount = 3
        End If
        If SerieleRadio.Checked = True Then
            'rs232 selected.. Get relevant rows and add to coll
            If RS232Grid.Item("RS232Active", 0).Value = True And RS232Grid.Item("RS232Active", 1).Value = False Then RowCount = 1
            If RS232Grid.Item("RS232Active", 1).Value = True And RS232Grid.Item("RS232Active", 0).Value = False Then RowCount = 2
            If RS232Grid.Item("RS232Active", 0).Value = True And RS232Grid.Item("RS232Active", 1).Value = True Then RowCount = 3
        End If
        ' With no active interface, every row is hidden.
        If RowCount = 0 Then
            'no boards active?
            For i = 0 To LokalenGrid.RowCount - 1
                Dim Row As DataGridViewRow = LokalenGrid.Rows.Item(i)
                Row.Visible = False
            Next
        Else
            For i = 0 To LokalenGrid.RowCount - 1
                Dim Row As DataGridViewRow = LokalenGrid.Rows.Item(i)

                ' This first pass shows only the "1_00" and/or "2_00" rows of the active
                ' interfaces and hides all others. The later loops only turn rows on.
                If RowCount = 1 Then
                    If Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) = "1_00" Then
                        Row.Visible = True
                    Else
                        Row.Visible = False
                    End If
                End If
                If RowCount = 2 Then
                    If Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) = "2_00" Then
                        Row.Visible = True
                    Else
                        Row.Visible = False
                    End If
                End If
                If RowCount = 3 Then
                    If Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) = "1_00" Or Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) = "2_00" Then
                        Row.Visible = True
                    Else
                        Row.Visible = False
                    End If
                End If
            Next

            ' Each checked CheckBoxInt box shows the rows whose first four characters match the
            ' last four of its name; e.g. CheckBoxInt1_05 shows rows starting with "1_05".
            If RowCount = 1 Or RowCount = 3 Then
                ' hide row
                Dim ctrl As Object
                For Each ctrl In SlavesInt1GroupBox.Controls
                    If Microsoft.VisualBasic.Left(ctrl.Name, 11) = "CheckBoxInt" Then
                        Dim cb As CheckBox
                        cb = TryCast(ctrl, CheckBox)    ' assign control to CheckBox object using casting
                        If Not cb Is Nothing Then       ' actual control was a CheckBox
                            If cb.Checked = True Then
                                For i = 0 To LokalenGrid.RowCount - 1
                                    Dim Row As DataGridViewRow = LokalenGrid.Rows.Item(i)
                                    If Microsoft.VisualBasic.Right(cb.Name, 4) = Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) Then
                                        Row.Visible = True
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If
            If RowCount = 2 Or RowCount = 3 Then
                Dim ctrl As Object
                For Each ctrl In SlavesInt2GroupBox.Controls
                    If Microsoft.VisualBasic.Left(ctrl.Name, 11) = "CheckBoxInt" Then
                        Dim cb As CheckBox
                        cb = TryCast(ctrl, CheckBox)    ' assign control to CheckBox object using casting
                        If Not cb Is Nothing Then       ' actual control was a CheckBox
                            If cb.Checked = True Then
                                For i = 0 To LokalenGrid.RowCount - 1
                                    Dim Row As DataGridViewRow = LokalenGrid.Rows.Item(i)
                                    If Microsoft.VisualBasic.Right(cb.Name, 4) = Microsoft.VisualBasic.Left(LokalenGrid.Item(0, i).Value, 4) Then
                                        Row.Visible = True
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
            End If
            For i = 0 To LokalenGrid.RowCount - 1
                Dim Row As DataGridViewRow = LokalenGrid.Rows.Item(i)
                ' Visible rows whose first cell ends in "9" are left out of both lists.
                If Row.Visible = True And Microsoft.VisualBasic.Right(LokalenGrid.Item(0, i).Value, 1) <> "9" Then
                    VisibleRows.Add(LokalenGrid.Item(0, i).Value)
                    VisibleRowIndex.Add(i)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Returns the number of Win32_SoundDevice objects reported by WMI. The Using blocks dispose
    ''' the searcher and the collection even on the early Return.
    ''' </summary>
    Public Function CountSoundCards() As Integer
        ' counts the sound cards in the pc
        Using MySoundCards As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_SoundDevice")
            Using MyCollection As ManagementObjectCollection = MySoundCards.Get()
                Return MyCollection.Count
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Fills SoundCardsCombo with the names of mixers for which GetLineIndex(True) returns 0, then
    ''' stores the WMI device count in SoundCardCount, so the combo length and SoundCardCount can
    ''' differ.
    ''' </summary>
    Public Sub GetAllSoundcards()
        'writes all available soundcards into the SoundCardsCombo combo
        Dim MyErr As Short = 0

        Dim li2 As Integer

        ' get an IvcproVolumeControl2X interface to the ActiveX control
        Dim v As VCProX.IvcproVolumeControl2X = VolumeControl.GetOcx

        ' The combo is cleared first so repeated calls do not add duplicates.
        SoundCardsCombo.Items.Clear()
        For li2 = 0 To v.GetMixerCount - 1
            v.SelectMixer(li2)
            MyErr = v.GetLineIndex(True)
            If MyErr = 0 Then
                SoundCardsCombo.Items.Add(v.GetMixerName())
            End If
        Next li2
        SoundCardCount = CountSoundCards()
    End Sub

    ''' <summary>
    ''' Adding these columns a second time would throw DuplicateNameException, so this must run only
    ''' once per HolydayTable.
    ''' </summary>
    Private Sub SetupHolydayData()

        '' set up table
        HolydayTable.Columns.Add(New DataColumn("Omschrijving", GetType(String)))
        HolydayTable.Columns.Add(New DataColumn("Van", GetType(Date)))
        HolydayTable.Columns.Add(New DataColumn("Tot", GetType(Date)))
        ' The year calendar holds this table's periods also when no Lestijden.Dat was loaded.
        YearCalender.YearDateGrid.DataSource = HolydayTable
    End Sub

    ''' <summary>
    ''' Runs Lame.exe on the given file without a window and blocks until it exits. The path is
    ''' wrapped in Chr(34) quotes so a path with spaces stays one argument.
    ''' </summary>
    Private Sub ConvertWavToMP3(ByVal WavFile As String)
        Dim LameExe As New Process
        Dim ErrOut As String = Nothing
        LameExe.StartInfo.FileName = "Lame.exe"
        LameExe.StartInfo.Arguments = " --nohist --preset medium " + Chr(34) + WavFile + Chr(34)
        LameExe.StartInfo.CreateNoWindow = True
        LameExe.StartInfo.UseShellExecute = False
        LameExe.StartInfo.RedirectStandardOutput = True
        LameExe.StartInfo.RedirectStandardError = True
        LameExe.Start()
        ' Standard error is read line by line until the stream ends, while DoEvents keeps the form
        ' responsive. WaitForExit then waits for the process to finish.
        Do Until LameExe.StandardError.EndOfStream
            ErrOut = ErrOut & LameExe.StandardError.ReadLine & System.Environment.NewLine
            Application.DoEvents()
        Loop
        LameExe.WaitForExit()
    End Sub


End Class
