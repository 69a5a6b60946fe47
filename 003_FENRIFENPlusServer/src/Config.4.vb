' The Config form works out which rooms an announcement input should reach, queues lesson-time
' sounds from inputs, and loads or saves its setting grids as flat text files in DataDir.
' SetOmroep and SetInpLT do nothing while any of AlarmOn, CalAlarmOn, StilAlarmOn, LTOn or
' BHVAlarmOn is set. SetOmroep leaves its result in InpOmroepCheck, indexed by LokalenGrid row.
' SetInpLT fills an LTPlayList entry and starts LestijdenBackgroundWorker. The loaders read a row
' count, then one field per cell in column order, with Chr(129) standing for a double quote.
' SaveABGrid writes that same layout, and LoadABGrid calls it to rewrite the older ABData.Dat as
' ABData2.Dat.
Imports NAudio
Imports Dart.Net.Sockets
Imports System.IO
Imports System.ServiceProcess
Imports System.Net.Mail
Imports VCPROXLib
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Net.Sockets
Imports System.Data.OleDb
Imports System.Management

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds InpOmroepCheck from the current input masks. Input numbers 1–8 map to
    ''' Int1InputsGrid rows 0–7 and 9–16 to Int2InputsGrid rows 0–7. When the input's function cell
    ''' is empty, the method returns before InpOmroepCheck is touched.
    ''' </summary>
    Public Sub SetOmroep(ByVal Status As Boolean, ByVal Input As Integer)
        If AlarmOn Or CalAlarmOn Or StilAlarmOn Or LTOn Or BHVAlarmOn Then Exit Sub
        ' Both arrays are indexed from 1 by mask position. Only the array for Input's interface is
        ' filled, so the other stays all False and its inputs cannot mark rooms below.
        Dim Inp1() As Boolean = New Boolean(9) {}
        Dim Inp2() As Boolean = New Boolean(9) {}
        Dim RS As String = ""
        Dim I As Integer
        Dim J As Integer
        Dim ex As Exception
        Dim A As Integer
        Dim B As Integer
        Dim D As Integer
        Dim E As Integer
        If Input < 9 Then
            If Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value = "" Then Exit Sub
        Else
            If Int2InputsGrid.Item("Int2InputFunction", Input - 9).Value = "" Then Exit Sub
        End If
        Try
            If Input < 9 Then
                For I = 1 To 9
                    ' Each input's state is its InputMask character XOR its NO_NC mask character.
                    ' For example, mask "1" with NO_NC "1" gives False, and mask "0" with NO_NC
                    ' "1" gives True.
                    If Mid$(InputMask, I, 1) = "1" And Mid$(InputsInt1_NO_NC_Mask, I, 1) = "0" Then Inp1(I) = True
                    If Mid$(InputMask, I, 1) = "1" And Mid$(InputsInt1_NO_NC_Mask, I, 1) = "1" Then Inp1(I) = False
                    If Mid$(InputMask, I, 1) = "0" And Mid$(InputsInt1_NO_NC_Mask, I, 1) = "0" Then Inp1(I) = False
                    If Mid$(InputMask, I, 1) = "0" And Mid$(InputsInt1_NO_NC_Mask, I, 1) = "1" Then Inp1(I) = True
                Next
            Else
                For I = 9 To 18
                    If Mid$(InputMask2, I - 8, 1) = "1" And Mid$(InputsInt2_NO_NC_Mask, I - 8, 1) = "0" Then Inp2(I - 8) = True
                    If Mid$(InputMask2, I - 8, 1) = "1" And Mid$(InputsInt2_NO_NC_Mask, I - 8, 1) = "1" Then Inp2(I - 8) = False
                    If Mid$(InputMask2, I - 8, 1) = "0" And Mid$(InputsInt2_NO_NC_Mask, I - 8, 1) = "0" Then Inp2(I - 8) = False
                    If Mid$(InputMask2, I - 8, 1) = "0" And Mid$(InputsInt2_NO_NC_Mask, I - 8, 1) = "1" Then Inp2(I - 8) = True
                Next
            End If
        Catch ex
        End Try
        ' Resets the result to 243 False entries before any input marks rooms, so rooms of
        ' inactive inputs stay unmarked.
        ReDim InpOmroepCheck(242)
        For A = 0 To 7
            If Int1InputsGrid.Item("Int1InputActive", A).Value = True Then
                ' Only inputs whose function text is exactly "Omroep" or "Calamiteiten omroep"
                ' take part; every other function is ignored here.
                If Int1InputsGrid.Item("Int1InputFunction", A).Value = "Omroep" Or Int1InputsGrid.Item("Int1InputFunction", A).Value = "Calamiteiten omroep" Then
                    If Inp1(A + 1) = True Then
                        If Int1InputsGrid.Item("Int1InputFunction", A).Value = "Calamiteiten omroep" Then
                            ' A triggered "Calamiteiten omroep" input sets all 250 entries True
                            ' and returns at once, so later inputs are not examined.
                            InpOmroepCheck = Enumerable.Repeat(Of Boolean)(True, 250).ToArray
                            Exit Sub
                        Else
                            For D = 0 To LokalenGrid.RowCount - 1
                                ' A room row is marked when its checkbox column named after the
                                ' input number, Input1 to Input8, is ticked. Marks from several
                                ' inputs add up.
                                If LokalenGrid.Item("Input" + (A + 1).ToString, D).Value = True Then InpOmroepCheck(D) = True
                            Next
                        End If
                    End If
                End If
            End If
        Next
        For B = 0 To 7
            If Int2InputsGrid.Item("Int2InputActive", B).Value = True Then
                If Int2InputsGrid.Item("Int2InputFunction", B).Value = "Omroep" Or Int2InputsGrid.Item("Int2InputFunction", B).Value = "Calamiteiten omroep" Then
                    If Inp2(B + 1) = True Then
                        If Int2InputsGrid.Item("Int2InputFunction", B).Value = "Calamiteiten omroep" Then
                            InpOmroepCheck = Enumerable.Repeat(Of Boolean)(True, 250).ToArray
                            Exit Sub
                        Else
                            For E = 0 To LokalenGrid.RowCount - 1
                                ' Second-interface rows use columns Input9 to Input16, so row B
                                ' maps to input number B + 9.
                                If LokalenGrid.Item("Input" + (B + 9).ToString, E).Value = True Then InpOmroepCheck(E) = True
                            Next
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Queues the lesson-time sound chosen by the digit at the end of the input's function text.
    ''' </summary>
    Public Sub SetInpLT(ByVal InpNr As Integer)
        If AlarmOn Or CalAlarmOn Or StilAlarmOn Or LTOn Or BHVAlarmOn Then Exit Sub
        Dim LTNr As Integer = 0
        Dim Go As Boolean
        If InpNr < 9 Then
            ' Takes Val of the last character: a function ending in "3" gives LTNr 3, which picks
            ' SoundsGrid row 2. A non-digit gives 0.
            LTNr = Val(Microsoft.VisualBasic.Right(Int1InputsGrid.Item("Int1InputFunction", InpNr - 1).Value, 1))
        Else
            LTNr = Val(Microsoft.VisualBasic.Right(Int2InputsGrid.Item("Int2InputFunction", InpNr - 9).Value, 1))
        End If
        Go = False
        ' Only LTNr 1 to 8 set a sound and Go, and each replaces the text of its LTPlayList entry
        ' rather than adding to it.
        If LTNr = 1 Then
            LTPlayList(1) = SoundsGrid.Item("SoundsCombo", 0).Value
            Go = True
        End If
        If LTNr = 2 Then
            LTPlayList(2) = SoundsGrid.Item("SoundsCombo", 1).Value
            Go = True
        End If
        If LTNr = 3 Then
            LTPlayList(3) = SoundsGrid.Item("SoundsCombo", 2).Value
            Go = True
        End If
        If LTNr = 4 Then
            LTPlayList(4) = SoundsGrid.Item("SoundsCombo", 3).Value
            Go = True
        End If
        If LTNr = 5 Then
            LTPlayList(5) = SoundsGrid.Item("SoundsCombo", 4).Value
            Go = True
        End If
        If LTNr = 6 Then
            LTPlayList(6) = SoundsGrid.Item("SoundsCombo", 5).Value
            Go = True
        End If
        If LTNr = 7 Then
            LTPlayList(7) = SoundsGrid.Item("SoundsCombo", 6).Value
            Go = True
        End If
        If LTNr = 8 Then
            LTPlayList(8) = SoundsGrid.Item("SoundsCombo", 7).Value
            Go = True
        End If
        If InpNr > 8 Then LTInput = InpNr - 9
        LTInput = InpNr
        ' Appends this input's relay strings after the sound name, separated by Chr(255). This
        ' runs even when Go is False, in which case the text goes to the entry at index LTNr.
        LTPlayList(LTNr) += Chr(255) + SetRelaysInputRS232_1(InpNr, False) + Chr(255) + Chr(255) + SetRelaysInputRS232_2(InpNr, False)
        ManualLT = False
        ' The worker starts only when a sound was chosen and it is not already running; otherwise
        ' the entry is just stored.
        If LestijdenBackgroundWorker.IsBusy <> True And Go = True Then LestijdenBackgroundWorker.RunWorkerAsync() ' Start the asynchronous operation.
    End Sub


    ''' <summary>
    ''' Reads Clients.Dat into ClientGrid, first a row count and then one field per cell, row by
    ''' row. If the file is missing, the grid is left unchanged.
    ''' </summary>
    Sub LoadClients()
        Dim c As String
        Dim F As Integer = 0
        Dim A As Integer
        Dim Type As Type
        Dim X As Integer
        c = "" ' ---------- Declare some variables.
        F = FreeFile() ' ---------- Get a free file number.
        ' ---------- Open the file.
        If My.Computer.FileSystem.FileExists(DataDir + "Clients.Dat") = True Then
            FileOpen(F, DataDir + "Clients.Dat", OpenMode.Input)
            Try
                ' ---------- Get the data.
                Input(F, c)
                ClientGrid.RowCount = Val(c)
                For A = 0 To ClientGrid.RowCount - 1
                    For X = 0 To ClientGrid.ColumnCount - 1
                        Type = ClientGrid.Columns(X).GetType
                        If Type.Name = "DataGridViewCheckBoxColumn" Then
                            Input(F, c)
                            ' A checkbox cell becomes False only when its text contains "false" in
                            ' any case. Any other text, including an empty field, becomes True.
                            If InStr(UCase(c), "FALSE") <> 0 Then
                                c = "False"
                            Else
                                c = "True"
                            End If
                            ClientGrid.Item(X, A).Value = CBool(c)
                        Else
                            Input(F, c)
                            ' Turns Chr(129) back into a double quote, undoing the substitution
                            ' made when the file was written.
                            c = Replace(c, Chr(129), Chr(34))
                            ClientGrid.Item(X, A).Value = c
                        End If
                    Next
                Next
                ' ---------- Close the file.
                FileClose(F)
            Catch EX As Exception
                ' On a read error, the rows already filled stay in the grid and the file is still
                ' closed.
                MsgBox(EX.Message)
                FileClose(F)
            End Try
        End If
    End Sub


    Sub LoadABGrid()
        Dim F As Integer
        Dim c As String = ""
        Dim RS As String = ""
        Dim A As Integer
        Dim B As Integer
        Dim E As Exception
        Dim I As Integer
        Dim J As Integer
        Try
            F = FreeFile() ' ---------- Get a free file number.
            ' Setting the count to 0 and then 242 discards the old cell values, so when no file
            ' exists the grid ends up with 242 empty rows.
            LokalenGrid.RowCount = 0
            LokalenGrid.RowCount = 242
            ' ---------- Open the file.
            If My.Computer.FileSystem.FileExists(DataDir + "ABData2.Dat") = True Then
                FileOpen(F, DataDir + "ABData2.Dat", OpenMode.Input)
                ' ---------- Get the data.
                Input(F, c)
                LokalenGrid.RowCount = Val(c)
                For A = 0 To LokalenGrid.RowCount - 1
                    For B = 0 To LokalenGrid.Columns.Count - 1
                        Input(F, c)
                        c = Replace(c, Chr(129), Chr(34))
                        LokalenGrid.Item(B, A).Value = c
                        ' Mono draws a check box ticked only for a Boolean value.
                        If LokalenGrid.Columns(B).GetType.Name = "DataGridViewCheckBoxColumn" Then LokalenGrid.Item(B, A).Value = (UCase(c) = "TRUE")
                    Next
                Next
                ' ---------- Close the file.
                FileClose(F)
            Else
                If My.Computer.FileSystem.FileExists(DataDir + "ABData.Dat") = True Then
                    FileOpen(F, DataDir + "ABData.Dat", OpenMode.Input)
                    ' ---------- Get the data.
                    Input(F, c)
                    LokalenGrid.RowCount = Val(c)
                    For I = 0 To LokalenGrid.RowCount - 1
                        ' The older file holds three fewer fields per row, so the last three
                        ' columns are left empty.
                        For J = 0 To LokalenGrid.Columns.Count - 4
                            Input(F, c)
                            c = Replace(c, Chr(129), Chr(34))
                            LokalenGrid.Item(J, I).Value = c
                            ' Mono draws a check box ticked only for a Boolean value.
                            If LokalenGrid.Columns(J).GetType.Name = "DataGridViewCheckBoxColumn" Then LokalenGrid.Item(J, I).Value = (UCase(c) = "TRUE")
                        Next
                    Next
                    ' ---------- Close the file.
                    FileClose(F)
                    ' Saves the grid as ABData2.Dat, so the next load takes the first branch.
                    SaveABGrid(False)
                End If
            End If
            ' Runs after either branch, and also when neither file exists.
            Call ShowABRows()
        Catch E
            ' Puts the error at the top of DataRecieveTxt with a timestamp and a tab, keeping the
            ' newest message first.
            DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "ABData2.Dat: " + E.Message + vbNewLine + DataRecieveTxt.Text
            FileClose(F)
        End Try
    End Sub


    ''' <summary>
    ''' Overwrites ABData2.Dat with the row count followed by every cell, in the order LoadABGrid
    ''' reads them back.
    ''' </summary>
    Sub SaveABGrid(ByVal NoSave As Boolean)
        Dim F As Integer
        Dim c As String = ""
        Dim A As Integer
        Dim B As Integer
        Dim E As Exception
        Try
            F = FreeFile() ' ---------- Get a free file number.
            ' ---------- Open the file.
            FileOpen(F, DataDir + "ABData2.Dat", OpenMode.Output)
            Write(F, LokalenGrid.RowCount)
            For A = 0 To LokalenGrid.RowCount - 1
                For B = 0 To LokalenGrid.Columns.Count - 1
                    ' Double quotes become Chr(129) because Write wraps each string in quotes.
                    ' Boolean checkbox values are written as "True" or "False", which the loader
                    ' compares without regard to case.
                    c = Replace(LokalenGrid.Item(B, A).Value, Chr(34), Chr(129))
                    ' Empty cells are written as an empty string, so every row keeps the same
                    ' number of fields for the reader.
                    If c = Nothing Then c = ""
                    Write(F, c)
                Next
            Next
            ' ---------- Close the file.
            FileClose(F)
        Catch E
            DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "ABData2.Dat: " + E.Message + vbNewLine + DataRecieveTxt.Text
            FileClose(F)
        End Try
    End Sub


    ''' <summary>
    ''' Reads GrpData.Dat into GrpDescrpGrid. Without the file, the grid keeps the 15 rows set
    ''' below.
    ''' </summary>
    Sub LoadGroups()
        Dim c As String = ""
        Dim RS As String = ""
        Dim F As Integer
        Dim A As Integer
        Dim B As Integer
        F = FreeFile() ' ---------- Get a free file number.
        GrpDescrpGrid.RowCount = 15
        ' ---------- Open the file.
        If My.Computer.FileSystem.FileExists(DataDir + "GrpData.Dat") = True Then
            FileOpen(F, DataDir + "GrpData.Dat", OpenMode.Input)
            Try
                ' ---------- Get the data.
                Input(F, c)
                GrpDescrpGrid.RowCount = Val(c)
                ' The saved row count also sets MaxGrp (not the room limit MaxAB).
                MaxGrp.Text = c
                For A = 0 To GrpDescrpGrid.RowCount - 1
                    For B = 0 To GrpDescrpGrid.Columns.Count - 1
                        Input(F, c)
                        c = Replace(c, Chr(129), Chr(34))
                        GrpDescrpGrid.Item(B, A).Value = c
                    Next
                Next
                ' ---------- Close the file.
                FileClose(F)
            Catch EX As Exception
                ' Read errors are logged the same way as in LoadABGrid, and any rows already read
                ' stay in the grid.
                DataRecieveTxt.Text = Format(Now, "dd-MM-yy  HH:mm:ss") + Chr(9) + "GrpData.Dat: " + EX.Message + vbNewLine + DataRecieveTxt.Text
                FileClose(F)
            End Try
        End If
    End Sub
End Class
