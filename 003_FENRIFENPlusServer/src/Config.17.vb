' Config form logic covering licence verification, the room, group and input grids, and test
' buttons that send fixed command strings to two interfaces. CheckRegistration reads a code from
' the registry and decodes Reg.cob by inverting and reversing its characters. It rebuilds an
' expected checksum through chained CreateKey calls and sets LicenseActivated and DemoMode from
' the comparison. Most grid and combo handlers share StartupFlag and skip their work while it is
' True, and LTTableGrid_CellMouseUp raises it briefly around EndEdit. Editing-control handlers
' remove and then add their key or selection handler, because DataGridView reuses one editing
' control per cell type. The calamity worker's completion handler resets relays and audio on both
' interfaces, pauses one second, then restores music or clears MusicOn.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports its result only through the LicenseActivated and DemoMode fields, and also sets
    ''' LicentieCode to the raw registry value. Every path that reaches the end without a checksum
    ''' match leaves DemoMode True.
    ''' </summary>
    Private Sub CheckRegistration()
        Dim rowcode As String 'CODE STRING
        Dim rowCODE_CHECKSUM_CHR As String
        Dim fileNr As Integer
        Dim CHECK_CODE_SPLIT() As String
        Dim VersionKey As String
        Dim CDCODE As String 'UNIEKE Computer code tbv Licentie
        Dim RegistryCode As String
        Dim LocalChecksumCHR As String
        Dim LocalChecksum As String


        rowcode = ""
        rowCODE_CHECKSUM_CHR = ""
        ' Reset first so that every early exit, including the version mismatch, leaves the licence
        ' inactive.
        LicenseActivated = False


        ' A missing value comes back as Nothing, which VB treats as equal to "", so the test below
        ' also covers a missing key.
        rowcode = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "CDCODE", Nothing)
        LicentieCode = rowcode
        VersionKey = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "VERSION", Nothing)


        ' Kept separately because rowcode is overwritten with the file contents further down.
        RegistryCode = rowcode
        If rowcode <> "" Then '' ALS ER EEN LICENTIE CODE AANWEZIG IS
            ' Takes characters 1, 8, 15, 22 and 29, every seventh one. Mid returns "" past the
            ' end, so a short registry code yields a shorter CDCODE instead of an error.
            CDCODE = Mid(rowcode, 1, 1)
            CDCODE = CDCODE + Mid(rowcode, 8, 1)
            CDCODE = CDCODE + Mid(rowcode, 15, 1)
            CDCODE = CDCODE + Mid(rowcode, 22, 1)
            CDCODE = CDCODE + Mid(rowcode, 29, 1)
            fileNr = FreeFile()
            ' Makes the relative name Reg.cob resolve in the application folder. This changes the
            ' current directory for the whole process.
            My.Computer.FileSystem.CurrentDirectory = My.Application.Info.DirectoryPath
            If My.Computer.FileSystem.FileExists("Reg.cob") = True Then
                FileOpen(fileNr, "Reg.cob", OpenMode.Input)
                ' Input reads only the first field of the file into rowcode.
                Input(fileNr, rowcode)
                FileClose(fileNr)
                'encode
                For i As Integer = 1 To Len(rowcode)
                    ' 255 minus the character code is its own inverse, so applying it twice
                    ' restores the text. For example, "A" (65) becomes character 190.
                    Mid(rowcode, i, 1) = Chr(255 - Asc(Mid(rowcode, i, 1)))
                Next
                'Draaien
                rowcode = StrReverse(rowcode) 'hier zitten zowel sleutel en registratie inelkaar

                ' A well-formed decoded file splits into exactly two parts on a carriage return.
                CHECK_CODE_SPLIT = Split(rowcode, vbCr)

                ' A different count marks demo mode but does not stop the check. A later checksum
                ' match at the end still clears DemoMode.
                If CHECK_CODE_SPLIT.Length <> 2 Then
                    DemoMode = True
                End If
                ' Compares only the first character of the decoded text with the first character
                ' of the application version, so version 8.x requires a leading "8".
                If Microsoft.VisualBasic.Left(rowcode, 1) <> Microsoft.VisualBasic.Left(My.Application.Info.Version.ToString, 1) Then ' check level
                    rowcode = Microsoft.VisualBasic.Right(rowcode, 29)
                    DemoMode = True
                    Exit Sub
                End If


                ' The stored checksum is always taken as the last 29 characters of the decoded
                ' text.
                rowCODE_CHECKSUM_CHR = Microsoft.VisualBasic.Right(rowcode, 29)
                LocalChecksumCHR = CreateKey(CDCODE, AppNaam, NUMMERICCHK_FORMAT, VALID_NUMMERIC)
                ' Without two parts, the middle section comes from three chained CreateKey calls:
                ' first on the registry code with AppNaam, the version digit and both serials,
                ' then re-keyed with CPUserial and then with HDserial.
                If CHECK_CODE_SPLIT.Length <> 2 Then
                    rowcode = CreateKey(RegistryCode, AppNaam + Microsoft.VisualBasic.Left(My.Application.Info.Version.ToString, 1) + CPUserial + HDserial, NUMMERIC_FORMAT, VALID_NUMMERIC)
                    rowcode = CreateKey(rowcode, CPUserial, NUMMERIC_FORMAT, VALID_NUMMERIC)
                    rowcode = CreateKey(rowcode, HDserial, NUMMERIC_FORMAT, VALID_NUMMERIC)
                    ' Layout is characters 6–9 of the CDCODE key, a dash, the middle key, a dash,
                    ' then characters 1–4 reversed. For example, a key starting "ABCD-EFGH" gives
                    ' "EFGH-…-DCBA".
                    LocalChecksumCHR = Mid(LocalChecksumCHR, 6, 4) + "-" + rowcode + "-" + StrReverse(Mid(LocalChecksumCHR, 1, 4))
                Else
                    ' The two-part case uses a single CreateKey call for the middle section, with
                    ' the same inputs as the first call in the branch above.
                    LocalChecksumCHR = Mid(LocalChecksumCHR, 6, 4) + "-" + CreateKey(RegistryCode, AppNaam + Microsoft.VisualBasic.Left(My.Application.Info.Version.ToString, 1) + CPUserial + HDserial, NUMMERIC_FORMAT, VALID_NUMMERIC) + "-" + StrReverse(Mid(LocalChecksumCHR, 1, 4))
                End If


                ' Seeds the fold with the first 4-character block, and the loop then feeds in
                ' blocks at 6, 11, …, 41 (eight more). Mid gives "" for blocks past the end of the
                ' string.
                LocalChecksum = CreateKey(LocalChecksumCHR, Microsoft.VisualBasic.Left(LocalChecksumCHR, 4), ACTIVATION_FORMAT, VALID_CHARACTERS)
                For i As Integer = 6 To 44 Step 5
                    LocalChecksum = CreateKey(LocalChecksum, Mid(LocalChecksumCHR, i, 4), ACTIVATION_FORMAT, VALID_CHARACTERS)
                Next
                ' Only an exact string match with the stored 29 characters activates the licence.
                If rowCODE_CHECKSUM_CHR = LocalChecksum Then
                    LicenseActivated = True
                    DemoMode = False

                Else
                    DemoMode = True

                End If
            Else
                ' Reached when the registry has a code but Reg.cob is absent.
                DemoMode = True

            End If
        Else
            ' Reached when the registry value is missing or empty.
            DemoMode = True

        End If

    End Sub
    ''' <summary>
    ''' Clicking column 1 commits the edit immediately instead of when the cell loses focus.
    ''' StartupFlag is forced True during EndEdit so that flag-checking handlers skip work, and is
    ''' then restored to its earlier value.
    ''' </summary>
    Private Sub LTTableGrid_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LTTableGrid.CellMouseUp
        Dim temp As Boolean
        temp = StartupFlag
        StartupFlag = True

        If e.ColumnIndex = 1 Then
            LTTableGrid.EndEdit()

        End If

        StartupFlag = temp
    End Sub
    Private Sub LTTableGrid_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LTTableGrid.CellValueChanged
        If StartupFlag = True Then

        End If
    End Sub
    ''' <summary>
    ''' DirectCast assumes the description column always edits through a TextBox. Removing before
    ''' adding keeps exactly one KeyPress handler on the reused control.
    ''' </summary>
    Private Sub LTTableGrid_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles LTTableGrid.EditingControlShowing

        If LTTableGrid.Columns(LTTableGrid.CurrentCell.ColumnIndex).Name = "LTTableDiscryption" Then
            Dim tb As TextBox = DirectCast(e.Control, TextBox)

            tb.Font = LTTableDiscryption.DefaultCellStyle.Font
            RemoveHandler tb.KeyPress, AddressOf TextBox_KeyPress3
            AddHandler tb.KeyPress, AddressOf TextBox_KeyPress3
        End If
    End Sub
    ''' <summary>
    ''' Blocks further printable characters once the current text, measured in 11pt bold Microsoft
    ''' Sans Serif, is wider than 120 pixels. The text is measured before the new key is added, so
    ''' the last accepted character can push it past the limit.
    ''' </summary>
    Private Sub TextBox_KeyPress3(sender As Object, e As KeyPressEventArgs)
        ' A check that a key was pressed, not anything else, such as Backspace or Control+C
        If Not Char.IsControl(e.KeyChar) Then
            Dim sizes As Size
            Using measureFont As New Font("Microsoft Sans Serif", 11, System.Drawing.FontStyle.Bold)
                sizes = TextRenderer.MeasureText(sender.Text, measureFont)
            End Using


            If (sizes.Width > 120) And e.KeyChar <> Chr(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sizes LokalenGrid from MaxAB and writes a number label into each row.
    ''' </summary>
    Private Sub MaxAB_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles MaxAB.SelectedIndexChanged
        Dim x As Integer
        Dim z As Integer
        Dim y As Integer
        Dim w As Integer
        Try
            If StartupFlag = True Then Exit Sub

            ' Room rows are numbered as interface_group_position from group 00, e.g. 1_03_5, as
            ' the client numbers them. Format zero-pads the middle part.
            If Val(MaxAB.Text) < 121 Then
                LokalenGrid.RowCount = (Val(MaxAB.Text) + 1)
            Else
                LokalenGrid.RowCount = (Val(MaxAB.Text) + 2)
            End If

            ' x is the next grid row to fill. The nested loops can produce at most 2×15×8 + 2 =
            ' 242 labels.
            x = 0
            For z = 1 To 2
                For y = 0 To 14
                    For w = 1 To 8
                        ' Stops once every row has a label. For example, MaxAB 10 gives 11 rows:
                        ' 1_00_1…1_00_8, 1_00_9 VTR, 1_01_1 and 1_01_2.
                        If x = LokalenGrid.RowCount Then Exit Sub
                        LokalenGrid.Item("NrCol", x).Value = (z.ToString & "_" & Format(Val(y), "00") & "_" & w.ToString)
                        x = x + 1
                        ' After position 8 of group 00 on each interface, a "VTR" row numbered
                        ' _9 is inserted.
                        If z = 1 And y = 0 And w = 8 Then
                            LokalenGrid.Item("NrCol", x).Value = (z.ToString & "_" & Format(Val(y), "00") & "_" & (w + 1).ToString)
                            LokalenGrid.Item("DescriptionCol", x).Value = "VTR"
                            x = x + 1
                        End If
                        If z = 2 And y = 0 And w = 8 Then
                            LokalenGrid.Item("NrCol", x).Value = (z.ToString & "_" & Format(Val(y), "00") & "_" & (w + 1).ToString)
                            LokalenGrid.Item("DescriptionCol", x).Value = "VTR"
                            x = x + 1
                        End If
                    Next
                Next

            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows columns Group1 to Group15 up to the selected count and hides the rest. Any exception,
    ''' such as a missing column, is caught and ignored.
    ''' </summary>
    Private Sub MaxGrp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MaxGrp.SelectedIndexChanged
        Dim x As Integer

        Try
            If StartupFlag = True Then Exit Sub
            For x = 1 To 15
                If x <= (Val(MaxGrp.Text)) Then
                    LokalenGrid.Columns("Group" & x.ToString).Visible = True

                Else
                    LokalenGrid.Columns("Group" & x.ToString).Visible = False

                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same show/hide rule for LT1 to LT8, but without a Try, so a missing column name raises to
    ''' the caller.
    ''' </summary>
    Private Sub MaxLT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MaxLT.SelectedIndexChanged
        Dim x As Integer

        If StartupFlag = True Then Exit Sub
        For x = 1 To 8
            If (x <= Val(MaxLT.Text)) Then

                LokalenGrid.Columns("LT" & x.ToString).Visible = True

            Else
                LokalenGrid.Columns("LT" & x.ToString).Visible = False

            End If
        Next
    End Sub
    ''' <summary>
    ''' Commits an RS232Active edit as soon as the mouse is released, so the change takes effect
    ''' without leaving the cell.
    ''' </summary>
    Private Sub RS232Grid_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RS232Grid.CellMouseUp
        Dim name As String

        name = sender.columns(e.ColumnIndex).name 'name of the column you clicked on
        If name = "RS232Active" Then
            RS232Grid.EndEdit()

        End If
    End Sub
    ''' <summary>
    ''' Delegate equality compares target and method, so removing a new EventHandler still detaches
    ''' the one attached earlier.
    ''' </summary>
    Private Sub RS232Grid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles RS232Grid.EditingControlShowing
        Dim headerText As String = RS232Grid.Columns(RS232Grid.CurrentCell.ColumnIndex).Name
        If headerText.Equals("RSPort") Then
            Dim cb As ComboBox = DirectCast(e.Control, ComboBox)
            If cb IsNot Nothing Then
                ' first remove event handler to keep from attaching multiple:
                RemoveHandler cb.SelectionChangeCommitted, New EventHandler(AddressOf ComboBox_SelectionChangeCommitted)
                ' now attach the event handler
                AddHandler cb.SelectionChangeCommitted, New EventHandler(AddressOf ComboBox_SelectionChangeCommitted)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Writes the chosen port into the current cell and commits as soon as the user picks, rather
    ''' than when the cell is left.
    ''' </summary>
    Private Sub ComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs)
        Dim b As ComboBox = CType(sender, ComboBox)

        Dim RowIndex As Integer = RS232Grid.CurrentCell.RowIndex
        Dim tmp As String = b.Text

        RS232Grid.CurrentCell.Value = b.Text
        RS232Grid.EndEdit()

    End Sub
    ''' <summary>
    ''' Commits a Password cell edit on mouse release.
    ''' </summary>
    Private Sub UserGrid_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles UserGrid.CellMouseUp
        Dim name As String

        name = sender.columns(e.ColumnIndex).name 'name of the column you clicked on
        If name = "Password" Then

            UserGrid.EndEdit()
        End If
    End Sub
    ''' <summary>
    ''' Column 2 always displays ten Chr(151) characters whatever the stored length. An empty value
    ''' equals Nothing in VB, so it stays blank.
    ''' </summary>
    Private Sub UserGrid_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles UserGrid.CellFormatting
        If e.ColumnIndex = 2 And e.Value <> Nothing Then
            e.Value = New String(Chr(151), 10)
        End If
    End Sub
    ''' <summary>
    ''' The editing TextBox is shared across columns, so PasswordChar must be cleared for
    ''' non-password cells. DirectCast assumes every UserGrid column edits through a TextBox.
    ''' </summary>
    Private Sub UserGrid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles UserGrid.EditingControlShowing
        Dim tb As TextBox = DirectCast(e.Control, TextBox)

        If DirectCast(sender, DataGridView).CurrentCell.ColumnIndex = 2 Then
            tb.PasswordChar = Chr(151)
        Else
            tb.PasswordChar = Nothing
        End If
        RemoveHandler tb.KeyPress, AddressOf UserTextBox_KeyPress
        AddHandler tb.KeyPress, AddressOf UserTextBox_KeyPress

    End Sub
    ''' <summary>
    ''' Rejects the "^" character in every UserGrid text cell.
    ''' </summary>
    Private Sub UserTextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        If e.KeyChar = "^" Then
            e.Handled = True
        End If
    End Sub
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        SendSatReq1()
        SendSatReq2()
    End Sub
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = ""
    End Sub
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        TextBox2.Text = ""

    End Sub
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' Clears the shown sync time before SendGetDCF is called.
        LastDCFSynch.Text = "N/A"
        SendGetDCF()
    End Sub

    ''' <summary>
    ''' Toggling DCF clears both the DCF sync time and the timeserver text.
    ''' </summary>
    Private Sub DCFActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles DCFActive.CheckedChanged
        LastDCFSynch.Text = "N/A"
        TimeserverTxt.Text = ""
    End Sub
    Private Sub TimeserverActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TimeserverActive.CheckedChanged
        LastSync.Text = "N/A"
        TimeserverTxt.Text = ""
    End Sub
    Private Sub SyncPicture_Click(sender As System.Object, e As System.EventArgs) Handles SyncPicture.Click
        ' RunWorkerAsync throws if the worker is already running, so a second click while it is
        ' busy is ignored.
        If NTPBackgroundWorker.IsBusy = False Then NTPBackgroundWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the calamity worker finishes.
    ''' </summary>
    Private Sub CalamiteitenBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CalamiteitenBackgroundWorker.RunWorkerCompleted
        Dim array() As String = Nothing
        Dim Buffer As String = Nothing
        Dim i As Integer
        Buffer = Nothing
        ' Joins every tab-separated field except the last. For example, "A<tab>B<tab>" gives "AB",
        ' dropping the empty field after the trailing tab. Adding a string to a Nothing Buffer
        ' yields that string.
        array = Split(ResetRelaysLTRS232_1, vbTab)
        For i = 0 To array.Length - 2
            Buffer = Buffer + array(i)

        Next
        SendToInt1(Buffer)
        Buffer = Nothing
        array = Split(ResetRelaysLTRS232_2, vbTab)
        For i = 0 To array.Length - 2
            Buffer = Buffer + array(i)

        Next
        SendToInt2(Buffer)

        SendToInt1(AudioIntAllOff)
        SendToInt2(AudioIntAllOff)


        ' The one-second pause spins on DoEvents so the form keeps processing messages meanwhile.
        Dim dtTime As DateTime = Now
        Dim dtNew As DateTime = dtTime.AddMilliseconds(1000)
        While dtNew > Now
            Application.DoEvents()
        End While


        CalamiteitenCancel = False
        SendBusy(False, "", "")
        ' When ResetMusic is checked, the stored music commands are resent to each interface that
        ' has one. Otherwise, music is marked off.
        If ResetMusic.Checked = True Then
            If MusicOnBuf1 <> "" Then SendToInt1(MusicOnBuf1)
            If MusicOnBuf2 <> "" Then SendToInt2(MusicOnBuf2)
        Else
            MusicOn = False

        End If
    End Sub

    ''' <summary>
    ''' A contact-type change re-requests the inputs of interface 1. Unticking a row's active box
    ''' switches off that row's function, with rows 0–7 mapped to inputs 1–8. All three BHV
    ''' functions go to SetBHV.
    ''' </summary>
    Private Sub Int1InputsGrid_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Int1InputsGrid.CellValueChanged
        If StartupFlag = True Then Exit Sub
        If Int1InputsGrid.Columns(e.ColumnIndex).Name = "Int1ContactType" Then
            SendGetInputs1()
        End If
        If Int1InputsGrid.Columns(e.ColumnIndex).Name = "Int1InputActive" Then
            If Int1InputsGrid.Item("Int1InputActive", e.RowIndex).Value = False Then

                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "Muziek" Then SetMuziek(False, e.RowIndex + 1)
                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "Ontruiming" Then SetOntruiming(False, e.RowIndex + 1)
                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "Stil alarm" Then SetStilAlarm(False, e.RowIndex + 1)
                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "BHV 1" Then SetBHV(False, e.RowIndex + 1)
                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "BHV 2" Then SetBHV(False, e.RowIndex + 1)
                If Int1InputsGrid.Item("Int1InputFunction", e.RowIndex).Value = "BHV 3" Then SetBHV(False, e.RowIndex + 1)

            End If

        End If
    End Sub
    ''' <summary>
    ''' Same logic for interface 2, with an offset of 9 so that row 0 is input 9, following
    ''' interface 1's inputs 1–8.
    ''' </summary>
    Private Sub Int2InputsGrid_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Int2InputsGrid.CellValueChanged
        If StartupFlag = True Then Exit Sub
        If Int2InputsGrid.Columns(e.ColumnIndex).Name = "Int2ContactType" Then
            SendGetInputs2()
        End If
        If Int2InputsGrid.Columns(e.ColumnIndex).Name = "Int2InputActive" Then
            If Int2InputsGrid.Item("Int2InputActive", e.RowIndex).Value = False Then

                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "Muziek" Then SetMuziek(False, e.RowIndex + 9)
                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "Ontruiming" Then SetOntruiming(False, e.RowIndex + 9)
                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "Stil alarm" Then SetStilAlarm(False, e.RowIndex + 9)
                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "BHV 1" Then SetBHV(False, e.RowIndex + 9)
                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "BHV 2" Then SetBHV(False, e.RowIndex + 9)
                If Int2InputsGrid.Item("Int2InputFunction", e.RowIndex).Value = "BHV 3" Then SetBHV(False, e.RowIndex + 9)

            End If

        End If
    End Sub
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        SendGetInputs1()
        SendGetInputs2()
    End Sub

    ''' <summary>
    ''' Both interfaces get BUSYLEDSON, and only interface 1 gets BLINKLED1.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        Try
            SendToInt1("BUSYLEDSON")
            SendToInt2("BUSYLEDSON")
            SendToInt1("BLINKLED1")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Check byte is the XOR of the hex pairs after the leading "I". Here it is 05^00^03^0C^00^01 =
    ''' 0B, giving "I0500030C00010BO".
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs)

        Dim crc As Byte
        Dim i As Integer

        Try
            crc = 0
            ComBuffer = "I0500030C0001" ' volume
            For i = 2 To ComBuffer.Length Step 2
                crc = crc Xor Val("&H" & Mid(ComBuffer, i, 2))
            Next

            ' Hex adds no leading zero, so values below 16 are padded to keep the check byte two
            ' digits long.
            If crc < &H10 Then
                ComBuffer = ComBuffer & "0"
            End If
            ComBuffer = ComBuffer & Hex(crc).ToString & "O"
            SendToInt1(ComBuffer)
            TextBox2.Text = ComBuffer & vbCrLf & TextBox2.Text

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        Try
            SendToInt1("BUSYLEDSON")
            SendToInt2("BUSYLEDSON")
            SendToInt1("BLINKLED2")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same framing with last byte 02: 05^03^0C^02 = 08, giving "I0500030C000208O".
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs)

        Dim crc As Byte
        Dim i As Integer

        Try
            crc = 0
            ComBuffer = "I0500030C0002" ' volume
            For i = 2 To ComBuffer.Length Step 2
                crc = crc Xor Val("&H" & Mid(ComBuffer, i, 2))
            Next

            If crc < &H10 Then
                ComBuffer = ComBuffer & "0"
            End If
            ComBuffer = ComBuffer & Hex(crc).ToString & "O"
            SendToInt1(ComBuffer)
            TextBox2.Text = ComBuffer & vbCrLf & TextBox2.Text

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The serial and network choices send different commands to interface 1. The serial literal
    ''' follows the same XOR check-byte scheme, with 0A for a last byte of 00.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        Try
            If SerieleRadio.Checked = True Then SendToInt1("I0500030C00000AO")
            If NetwerkRadio.Checked = True Then SendToInt1("BUSYLEDSOFF")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The serial literal's check byte 09 matches the XOR scheme with a last byte of 03.
    ''' </summary>
    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles Button11.Click
        Try
            If SerieleRadio.Checked = True Then SendToInt1("I0500030C000309O")
            If NetwerkRadio.Checked = True Then SendToInt1("BUSYLEDSON")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' TryCast skips non-combo editing controls. Removing before adding keeps exactly one
    ''' SelectedIndexChanged handler on the reused combo.
    ''' </summary>
    Private Sub SoundsGrid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles SoundsGrid.EditingControlShowing
        Dim combo As ComboBox = TryCast(e.Control, ComboBox)
        If combo IsNot Nothing Then
            ' first remove event handler to keep from attaching multiple:
            RemoveHandler combo.SelectedIndexChanged, AddressOf c_SelectedIndexChanged

            ' now attach the event handler
            AddHandler combo.SelectedIndexChanged, AddressOf c_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Copies the description for the chosen index into SoundDescryption on the same row, as soon
    ''' as the selection changes.
    ''' </summary>
    Private Sub c_SelectedIndexChanged(sender As Object, e As EventArgs)

        If SoundsGrid.Columns(SoundsGrid.CurrentCell.ColumnIndex).Name = "SoundsCombo" Then
            Dim selectedIndex As Integer = CType(sender, ComboBox).SelectedIndex
            SoundsGrid.Item("SoundDescryption", SoundsGrid.CurrentCell.RowIndex).Value = ToonDescription(selectedIndex)
        End If

    End Sub

    ''' <summary>
    ''' The literal's check byte 0D matches the XOR scheme with a last byte of 07.
    ''' </summary>
    Private Sub Button9_Click_1(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            SendToInt1("I0500030C00070DO")
        Catch ex As Exception

        End Try
    End Sub
End Class
