' Builds and restores a single backup file of the program's nine data files, and also carries
' small helpers for the audio interfaces, the serial port and time decoding. Backup reads each
' file from DataDir, joins them with ArrayMerge in a fixed order, and puts the 255,254,255,254
' separator after every part. Restore splits a chosen file with SplitArray and slices out the nine
' parts by position. It then lets RestoreConfig pick which parts to write back, and finally
' reloads everything through Main. Both methods depend on the same part order, and they share
' LastBackupDir as the folder their file dialogs start in.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Waits about Msec milliseconds while letting the form process its messages, and always
    ''' returns 0. If Msec is zero or negative the loop never runs. The deadline is taken from Now,
    ''' so the wait follows the system clock.
    ''' </summary>
    Private Function WaitDoevents(ByVal Msec As Integer) As Integer
        Dim TimeNow As Date
        Dim Time2Wait As Date

        TimeNow = Now
        Time2Wait = TimeNow.AddMilliseconds(Msec)

        Do While Time2Wait > Now
            Windows.Forms.Application.DoEvents()
        Loop

        Return 0
    End Function


    ''' <summary>
    ''' Sends data over TCP to the interface in row 0 of AudioStreamingGrid. Nothing is sent unless
    ''' that row's AudioIntActive cell is True and NetwerkRadio is checked.
    ''' </summary>
    Function SendToInt1(ByVal data As String)

        ' Every tab character is removed before the active check, so the text sent never holds a
        ' tab.
        data = Replace(data, Chr(9), "")

        If AudioStreamingGrid.Item("AudioIntActive", 0).Value = False Then Exit Function

        If NetwerkRadio.Checked = True Then
            SendTCPClient(CType(AudioStreamingGrid.Item("AudioIntIP", 0).Value, String), CType(AudioStreamingGrid.Item("AudioIntDataPort", 0).Value, Integer), data)
        End If

    End Function

    ''' <summary>
    ''' Works like SendToInt1, but uses row 1 of AudioStreamingGrid for the active flag, IP and data
    ''' port.
    ''' </summary>
    Function SendToInt2(ByVal data As String)

        data = Replace(data, Chr(9), "")

        If AudioStreamingGrid.Item("AudioIntActive", 1).Value = False Then Exit Function

        If NetwerkRadio.Checked = True Then
            SendTCPClient(CType(AudioStreamingGrid.Item("AudioIntIP", 1).Value, String), CType(AudioStreamingGrid.Item("AudioIntDataPort", 1).Value, Integer), data)
        End If

    End Function

    ''' <summary>
    ''' Backup(False, False) always opens the save dialog and shows no confirmation box.
    ''' </summary>
    Private Sub BackupButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupButton.Click
        Backup(False, False)
    End Sub

    Private Sub RestoreButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreButton.Click
        Restore()
    End Sub

    ''' <summary>
    ''' Appends AddBytes to SourceBytes and returns the result, so callers must use the returned
    ''' array. A Nothing array throws on Length, which the Try blocks turn into length 0. For
    ''' example, 3 source bytes plus 4 added bytes resize the array to 7, and indexes 3 to 6 receive
    ''' AddBytes(0) to AddBytes(3).
    ''' </summary>
    Public Function ArrayMerge(ByVal SourceBytes() As Byte, ByVal AddBytes() As Byte) As Byte()
        Dim Index As Integer
        Dim OldLen As Integer
        Dim NewLen As Integer

        OldLen = 0
        NewLen = 0
        Try
            OldLen = SourceBytes.Length
        Catch ex As Exception

        End Try
        Try
            NewLen = AddBytes.Length
        Catch ex As Exception

        End Try

        ' When both inputs are empty or Nothing, SourceBytes is returned as it came in, which may
        ' be Nothing.
        If OldLen + NewLen = 0 Then
            Return SourceBytes
        End If

        ' ReDim Preserve allocates a new array and copies the old bytes into it. A Nothing source
        ' simply becomes a new array of NewLen bytes.
        ReDim Preserve SourceBytes(OldLen + NewLen - 1)

        Index = 0
        For X As Integer = OldLen To OldLen + NewLen - 1
            SourceBytes(X) = AddBytes(Index)
            Index += 1
        Next

        Return SourceBytes
    End Function

    ''' <summary>
    ''' Returns the start index of every part. Slot 0 is always 0, and each full separator match
    ''' adds the index just past it, also the one Backup writes after the last part (an empty last
    ''' part must still count).
    ''' </summary>
    Public Function SplitArray(ByRef Source As Byte(), ByRef Separator As Byte()) As Array
        Dim JStart As Integer
        Dim Value As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim ResultX(0) As Long

        ' X is how many separator bytes have matched so far, and JStart is where the current match
        ' began, or -1 when there is none.
        JStart = -1
        Y = 0
        X = 0
        Value = 1
        ResultX(0) = 0

        Do
            ' Each pass resumes at Y. After a match, Y is still on the separator's last byte,
            ' which gets compared with Separator(0) again; with this separator, 254 never equals
            ' 255.
            For Y = Y To Source.Length - 1

                If Separator(X) = Source(Y) Then
                    If JStart = -1 Then
                        JStart = Y
                    End If
                    X += 1

                    If X = Separator.Length Then Exit For
                Else
                    ' On a mismatch the partial match is dropped and scanning goes on from the
                    ' next byte.
                    X = 0
                    JStart = -1
                End If
            Next

            ' A pass that ends with no match in progress finishes the scan. Otherwise Y+1 is the
            ' index just after the separator's last byte.
            If JStart = -1 Then
                Exit Do
            Else
                ReDim Preserve ResultX(Value)
                ResultX(Value) = Y + 1
                JStart = -1
                Value += 1
                X = 0
            End If
        Loop

        Return (ResultX)
    End Function

    ''' <summary>
    ''' Joins the nine data files into one .bck file. With SaveDefault it writes straight into
    ''' LastBackupDir; otherwise it asks for a name through SaveFileDialog1. It returns False on
    ''' cancel or on any write error, after showing the error message.
    ''' </summary>
    Function Backup(ByVal SaveDefault As Boolean, ByVal ShowMsgBox As Boolean) As Boolean
        Dim DefABData() As Byte = Nothing
        Dim DefUserData() As Byte = Nothing
        Dim DefClientData() As Byte = Nothing
        Dim DefInputData() As Byte = Nothing
        Dim DefLestData() As Byte = Nothing
        Dim DefCallGroupData() As Byte = Nothing
        Dim DefLocalData() As Byte = Nothing
        Dim DefGrpUsersData() As Byte = Nothing
        Dim DefAudioStreamingData() As Byte = Nothing
        Dim Seperator() As Byte
        Dim MergeArray() As Byte = Nothing

        ' A missing file leaves its variable Nothing. ArrayMerge turns that into an empty part,
        ' but its separator is still written, so every part keeps its place for Restore.
        If My.Computer.FileSystem.FileExists(DataDir & "CL_ABData2.Dat") = True Then DefABData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_ABData2.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Clients.Dat") = True Then DefClientData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Clients.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Config.Dat") = True Then DefUserData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Config.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Inputs.Dat") = True Then DefInputData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Inputs.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Lestijden.Dat") = True Then DefLestData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Lestijden.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_GrpData.Dat") = True Then DefCallGroupData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_GrpData.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Lokaal.Dat") = True Then DefLocalData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Lokaal.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Users.Dat") = True Then DefGrpUsersData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Users.Dat")
        If My.Computer.FileSystem.FileExists(DataDir & "CL_AudioStreaming.Dat") = True Then DefAudioStreamingData = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_AudioStreaming.Dat")

        ' Restore splits on these same four bytes. A data file that itself held this sequence
        ' would move every later part.
        Seperator = {255, 254, 255, 254}

        ' The order is ABData2, Clients, Config, Inputs, Lestijden, GrpData, Lokaal, Users,
        ' AudioStreaming. Restore reads parts 0 to 8 in exactly this order.
        MergeArray = ArrayMerge(MergeArray, DefABData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefClientData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefUserData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefInputData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefLestData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefCallGroupData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefLocalData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefGrpUsersData)
        MergeArray = ArrayMerge(MergeArray, Seperator)
        MergeArray = ArrayMerge(MergeArray, DefAudioStreamingData)
        MergeArray = ArrayMerge(MergeArray, Seperator)

        SaveFileDialog1.RestoreDirectory = True
        ' While no existing folder is remembered, the dialog opens in the working folder, where the
        ' name checks below look; else Mono's dialog opens in the folder it last used or, once that
        ' is deleted, in a Desktop folder that may not exist, and then refuses to save or open.
        SaveFileDialog1.InitialDirectory = If(IO.Directory.Exists(LastBackupDir), LastBackupDir, CurDir())
        SaveFileDialog1.Filter = "bck files (*.bck)|*.bck|All files (*.*)|*.*"

        Try
            ' The suggested name is Backup_ddMMyy.bck. If that name already exists in
            ' LastBackupDir, suffixes are tried from _2 upward until one is free. For example, if
            ' the plain name and _2 exist, the name becomes _3.
            Dim Index As Integer = 2

            If My.Computer.FileSystem.FileExists(LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & ".bck") Then
                ' Str gives a leading space for positive numbers, which Trim removes.
                Do While My.Computer.FileSystem.FileExists(LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & "_" & Trim(Str(Index)) & ".bck")
                    Index += 1
                Loop
                SaveFileDialog1.FileName = "Backup_" & Format(Date.Now, "ddMMyy") & "_" & Trim(Str(Index)) & ".bck"
                ' Without SaveDefault the dialog decides the final path. The name computed here is
                ' only its suggestion.
                If SaveDefault = False Then
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        Return False
                    Else
                        My.Computer.FileSystem.WriteAllBytes(SaveFileDialog1.FileName, MergeArray, False)
                        If ShowMsgBox = True Then
                            MsgBox("Er is een backup gemaakt van de reeds aanwezige data bestanden." & vbNewLine & SaveFileDialog1.FileName)
                        End If
                    End If
                Else
                    My.Computer.FileSystem.WriteAllBytes(LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & "_" & Trim(Str(Index)) & ".bck", MergeArray, False)
                    If ShowMsgBox = True Then
                        MsgBox("Er is een backup gemaakt van de reeds aanwezige data bestanden." & vbNewLine & LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & "_" & Trim(Str(Index)) & ".bck)")
                    End If
                End If
            Else
                SaveFileDialog1.FileName = "Backup_" & Format(Date.Now, "ddMMyy") & ".bck"

                If SaveDefault = False Then
                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        Return False
                    Else
                        My.Computer.FileSystem.WriteAllBytes(SaveFileDialog1.FileName, MergeArray, False)
                        If ShowMsgBox = True Then MsgBox("Er is een backup gemaakt van de reeds aanwezige data bestanden." & vbNewLine & SaveFileDialog1.FileName)
                    End If
                Else
                    My.Computer.FileSystem.WriteAllBytes(LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & ".bck", MergeArray, False)
                    If ShowMsgBox = True Then MsgBox("Er is een backup gemaakt van de reeds aanwezige data bestanden." & vbNewLine & LastBackupDir & "Backup_" & Format(Date.Now, "ddMMyy") & ".bck)")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

        ' InStrRev gives 0 when there is no path separator. The folder is remembered, in memory and
        ' in BackupDir.txt, only after a save through the dialog.
        If InStrRev(SaveFileDialog1.FileName, IO.Path.DirectorySeparatorChar) <> Nothing And SaveDefault = False Then
            LastBackupDir = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, InStrRev(SaveFileDialog1.FileName, IO.Path.DirectorySeparatorChar))
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\BackupDir.txt", LastBackupDir, False)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Restores chosen parts of a .bck file into DataDir. It returns True when the open dialog is
    ''' cancelled, False when the user declines in RestoreConfig or at the overwrite question, and
    ''' True after writing and reloading. In DemoMode it returns the default, False, without doing
    ''' anything.
    ''' </summary>
    Function Restore() As Boolean
        If DemoMode = True Then
            Exit Function
        End If

        Dim DefABData() As Byte = Nothing
        Dim DefUserData() As Byte = Nothing
        Dim DefClientData() As Byte = Nothing
        Dim DefInputData() As Byte = Nothing
        Dim DefLestData() As Byte = Nothing
        Dim DefCallGroupData() As Byte = Nothing
        Dim DefLocalData() As Byte = Nothing
        Dim DefGrpUsersData() As Byte = Nothing
        Dim DefAudioStreamingData() As Byte = Nothing
        Dim Seperator() As Byte
        Dim MergeArray() As Byte = Nothing
        Dim DataString As String = Nothing
        Dim PosTemp As Integer
        Dim PosTempElement As Integer
        Dim FoundPosition() As Long
        Dim FilePosition() As Long
        Dim FoundFiles() As String
        Dim Z As Integer
        Dim OldFiles() As String

        Seperator = {255, 254, 255, 254}

        OpenFileDialog1.InitialDirectory = If(IO.Directory.Exists(LastBackupDir), LastBackupDir, CurDir())
        OpenFileDialog1.Filter = "bck files (*.bck)|*.bck|All files (*.*)|*.*"
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Return True
        End If

        MergeArray = My.Computer.FileSystem.ReadAllBytes(OpenFileDialog1.FileName)
        PosTemp = 0
        PosTempElement = 0

        ' For a file holding a 3-byte first part, a separator, an empty second part and a
        ' separator, the result is {0, 7, 11}. Backup always writes nine separators, so a file it
        ' made gives ten start indexes.
        FoundPosition = SplitArray(MergeArray, Seperator)

        ReDim FilePosition(FoundPosition.Length - 1)
        For Z = 0 To FoundPosition.Length - 2
            ' FilePosition(Z) is the last index of part Z, that is the next start minus the
            ' separator length minus 1. In the example, part 0 runs from 0 to 7-5=2, while part 1
            ' has start 7 and end 6, which marks it empty.
            FilePosition(Z) = (FoundPosition(Z + 1) - Seperator.Length - 1)
        Next
        ' The final slot covers the bytes after the last separator, which is an empty part in a
        ' file written by Backup. Parts 0 to 8 are read only up to this point, so the code needs
        ' at least nine separator matches.
        FilePosition(FilePosition.Length - 1) = MergeArray.Length - 1

        ' ReDim to end minus start gives a length of end-start+1. An empty part has end = start-1,
        ' so ReDim(-1) gives a zero-length array.
        ReDim DefABData(CInt(FilePosition(0) - FoundPosition(0)))
        ReDim DefClientData(CInt(FilePosition(1) - FoundPosition(1)))
        ReDim DefUserData(CInt(FilePosition(2) - FoundPosition(2)))
        ReDim DefInputData(CInt(FilePosition(3) - FoundPosition(3)))
        ReDim DefLestData(CInt(FilePosition(4) - FoundPosition(4)))
        ReDim DefCallGroupData(CInt(FilePosition(5) - FoundPosition(5)))
        ReDim DefLocalData(CInt(FilePosition(6) - FoundPosition(6)))
        ReDim DefGrpUsersData(CInt(FilePosition(7) - FoundPosition(7)))
        ReDim DefAudioStreamingData(CInt(FilePosition(8) - FoundPosition(8)))

        'Put the files in an array
        If FilePosition(0) > FoundPosition(0) Then Array.Copy(MergeArray, FoundPosition(0), DefABData, 0L, FilePosition(0) - FoundPosition(0) + 1)
        ' Each copy runs only when the end lies past the start, and it moves end-start+1 bytes
        ' from the part's start.
        If FilePosition(1) > FoundPosition(1) Then Array.Copy(MergeArray, FoundPosition(1), DefClientData, 0L, FilePosition(1) - FoundPosition(1) + 1)
        If FilePosition(2) > FoundPosition(2) Then Array.Copy(MergeArray, FoundPosition(2), DefUserData, 0L, FilePosition(2) - FoundPosition(2) + 1)
        If FilePosition(3) > FoundPosition(3) Then Array.Copy(MergeArray, FoundPosition(3), DefInputData, 0L, FilePosition(3) - FoundPosition(3) + 1)
        If FilePosition(4) > FoundPosition(4) Then Array.Copy(MergeArray, FoundPosition(4), DefLestData, 0L, FilePosition(4) - FoundPosition(4) + 1)
        If FilePosition(5) > FoundPosition(5) Then Array.Copy(MergeArray, FoundPosition(5), DefCallGroupData, 0L, FilePosition(5) - FoundPosition(5) + 1)
        If FilePosition(6) > FoundPosition(6) Then Array.Copy(MergeArray, FoundPosition(6), DefLocalData, 0L, FilePosition(6) - FoundPosition(6) + 1)
        If FilePosition(7) > FoundPosition(7) Then Array.Copy(MergeArray, FoundPosition(7), DefGrpUsersData, 0L, FilePosition(7) - FoundPosition(7) + 1)
        If FilePosition(8) > FoundPosition(8) Then Array.Copy(MergeArray, FoundPosition(8), DefAudioStreamingData, 0L, FilePosition(8) - FoundPosition(8) + 1)

        ' The array gets one slot more than the file count, and that slot stays Nothing.
        ' FoundFiles(0) is therefore Nothing only when DataDir holds no .Dat file.
        ReDim FoundFiles(My.Computer.FileSystem.GetFiles(DataDir, FileIO.SearchOption.SearchTopLevelOnly, "*.Dat").Count)
        Z = 0
        For Each ResultX As String In My.Computer.FileSystem.GetFiles(DataDir, FileIO.SearchOption.SearchTopLevelOnly, "*.Dat")
            FoundFiles(Z) = ResultX
            Z += 1
        Next

        ' Slots 1 to 9 flag the parts that hold bytes, in backup order, before RestoreConfig is
        ' shown.
        Array.Clear(RestorePattern, 0, 10)
        If DefABData.Length > 0 Then RestorePattern(1) = True
        If DefClientData.Length > 0 Then RestorePattern(2) = True
        If DefUserData.Length > 0 Then RestorePattern(3) = True
        If DefInputData.Length > 0 Then RestorePattern(4) = True
        If DefLestData.Length > 0 Then RestorePattern(5) = True
        If DefCallGroupData.Length > 0 Then RestorePattern(6) = True
        If DefLocalData.Length > 0 Then RestorePattern(7) = True
        If DefGrpUsersData.Length > 0 Then RestorePattern(8) = True
        If DefAudioStreamingData.Length > 0 Then RestorePattern(9) = True
        RestoreConfig.Tag = ""
        RestoreConfig.ShowDialog()
        ' RestoreConfig signals a cancel by setting Tag to "NoRestore". Otherwise the form is only
        ' hidden, so its check boxes can still be read below.
        If RestoreConfig.Tag = "NoRestore" Then
            RestoreConfig.Dispose()
            Return False
        Else
            RestoreConfig.Visible = False
        End If

        ' The overwrite question is asked only when DataDir already holds at least one .Dat file.
        If FoundFiles(0) <> Nothing Then
            If MsgBox("Wilt U de huidige data bestanden overschrijven", vbYesNo) = vbNo Then
                RestoreConfig.Dispose()
                Return False
            End If
        End If
        'ABdata check, if less then 12500 fields then it is an old style datafile
        OldFiles = Split(System.Text.Encoding.Default.GetString(DefABData), ",")

        ' CL_ABData2.Dat is deleted here only when the backup's rooms part is restored. It is then
        ' written as CL_ABData.Dat.
        If OldFiles.Length < 12500 Then
            ' An empty ABData part splits into a single empty field, which counts as old style.
            ' Nothing is written, however, because the part's length is 0.
            If My.Computer.FileSystem.FileExists(DataDir & "CL_ABData2.Dat") = True And DefABData.Length > 0 And RestoreConfig.LokalenCheck.Checked = True Then
                My.Computer.FileSystem.DeleteFile(DataDir & "CL_ABData2.Dat")
            End If
            If DefABData.Length > 0 And RestoreConfig.LokalenCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_ABData.Dat", DefABData, False)
        Else
            If DefABData.Length > 0 And RestoreConfig.LokalenCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_ABData2.Dat", DefABData, False)
        End If

        If DefClientData.Length > 0 And RestoreConfig.ClientsCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Clients.Dat", DefClientData, False)
        If DefUserData.Length > 0 And RestoreConfig.ConfigCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Config.Dat", DefUserData, False)
        If DefInputData.Length > 0 And RestoreConfig.InputsCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Inputs.Dat", DefInputData, False)
        If DefLestData.Length > 0 And RestoreConfig.LestijdenCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Lestijden.Dat", DefLestData, False)
        If DefCallGroupData.Length > 0 And RestoreConfig.CallGrpCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_GrpData.Dat", DefCallGroupData, False)
        If DefLocalData.Length > 0 And RestoreConfig.LocalCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Lokaal.Dat", DefLocalData, False)
        If DefGrpUsersData.Length > 0 And RestoreConfig.UsersCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Users.Dat", DefGrpUsersData, False)
        If DefAudioStreamingData.Length > 0 And RestoreConfig.AudioStreamingCheck.Checked = True Then My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_AudioStreaming.Dat", DefAudioStreamingData, False)

        'load the data
        Main.LoadABGrid()
        ' After the files are written, every grid and setting is loaded again from DataDir, and
        ' then the Config form closes.
        Main.LoadGroups()
        Main.LoadConfig()
        Main.LoadLestijden()
        LoadArrayToLTGrid()
        Main.LoadInputs()
        Main.LoadLocalSettings()
        Main.LoadClients()
        Main.LoadUsers()
        Main.LoadAudioStreaming()
        Close()

        Return True
    End Function

    ''' <summary>
    ''' Whatever has arrived on the port is appended to ReceiveBuffer. DataReceived is raised on a
    ''' secondary thread, not the UI thread.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim Name As String = ""
        Dim EXV As Integer = 0

        ReceiveBuffer &= SerialPort1.ReadExisting()
    End Sub

    ''' <summary>
    ''' Decodes a 32-bit value from Value and returns it as "dd-MM-yy  hh:mm". It returns Nothing
    ''' when Value is too short or any field fails to parse.
    ''' </summary>
    Public Function DCFTimeConversion(ByVal Value As String) As String
        Dim TimeString As String = Nothing
        Dim BinValue As String
        Dim HexTemp4, HexTemp3, HexTemp2, HexTemp1 As String
        Dim DecLong As Integer
        Dim DCFUur, DCFdoW, DCFDag, DCFMaand, DCFJaar As Integer

        Try
            ' Mid counts from 1, so characters 12 to 19 are read as four two-digit hex pairs.
            HexTemp1 = Mid(Value, 12, 2)
            HexTemp2 = Mid(Value, 14, 2)
            HexTemp3 = Mid(Value, 16, 2)
            HexTemp4 = Mid(Value, 18, 2)
            ' The pairs are joined last first. For example, pairs AA, BB, CC, DD at characters 12,
            ' 14, 16 and 18 parse as 0xDDCCBBAA.
            DecLong = Convert.ToInt32(HexTemp4 & HexTemp3 & HexTemp2 & HexTemp1, 16)
            BinValue = Main.IntToBin(DecLong)
            ' Padding to 32 characters puts the most significant bit at character 1, so the Mid
            ' offsets below are bit positions.
            BinValue = BinValue.PadLeft(32, "0"c)

            ' The fields are characters 16 to 20 for the day, 21 to 24 for the month, 25 to 32 for
            ' the year, 5 to 9 for the hour, and 10 to 15 for the value printed after the colon.
            DCFDag = Convert.ToInt16(Mid(BinValue, 16, 5), 2)
            DCFMaand = Convert.ToInt16(Mid(BinValue, 21, 4), 2)
            DCFJaar = Convert.ToInt16(Mid(BinValue, 25, 8), 2)
            DCFUur = Convert.ToInt16(Mid(BinValue, 5, 5), 2)
            DCFdoW = Convert.ToInt16(Mid(BinValue, 10, 6), 2)
            ' Formatting with "00" pads single digits with a zero. A year field above 99 prints as
            ' three digits.
            TimeString = Format(DCFDag, "00") & "-" & Format(DCFMaand, "00") & "-" & Format(DCFJaar, "00") & "  " & Format(DCFUur, "00") & ":" & Format(DCFdoW, "00")
        Catch ex As Exception
        End Try

        Return TimeString
    End Function

End Class
