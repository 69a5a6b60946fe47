' Loads the configuration form's user and input grids from data files and builds hex-text command
' frames for interface 1. The user file is decrypted into a temporary plain-text file, read five
' rows of three fields at a time, and the temporary file is then deleted. The inputs file holds
' two blocks of eight rows, first for the interface 1 grid and then for interface 2, and reading
' them fills the per-input NO/NC mask strings. The send routines exit early in demo mode, mark
' frames with "I" and "O", mostly append an XOR checksum, and pass each frame through SendToInt1
' via the shared ComBuffer.
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports System
Imports System.Xml.Serialization


Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the five user rows in file order, three fields per row: active flag, full name,
    ''' password. If reading stops early, rows not yet reached keep their current grid values.
    ''' </summary>
    Public Sub LoadUsers()
        Dim TxtData As String = ""
        Dim fnr As Integer
        Dim CryptoStr As String
        Dim i As Integer
        fnr = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "Users.Dat") Then
            TxtData = My.Computer.FileSystem.ReadAllText(DataDir & "Users.Dat")
            CryptoStr = DecryptString128Bit(TxtData, "Geheim")

            ' Input reads from an open file, so the decrypted text is written to a temporary file
            ' first.
            My.Computer.FileSystem.WriteAllText(DataDir & "TempUsers.Dat", CryptoStr, False)

            FileOpen(fnr, DataDir & "TempUsers.Dat", OpenMode.Input)
            Try
                UserGrid.RowCount = 5
                i = 0
                Do Until i > 4
                    Input(fnr, TxtData)
                    ' Any value containing "false" in any letter case becomes False, and
                    ' everything else becomes True.
                    If InStr(UCase(TxtData), "FALSE") <> 0 Then TxtData = "False" Else TxtData = "True"
                    UserGrid.Item("UserActive", i).Value = CBool(TxtData)
                    Input(fnr, TxtData)
                    TxtData = Replace(TxtData, Chr(34), Chr(129))
                    UserGrid.Item("FullName", i).Value = TxtData
                    Input(fnr, TxtData)
                    TxtData = Replace(TxtData, Chr(34), Chr(129))
                    UserGrid.Item("Password", i).Value = TxtData
                    i = i + 1
                Loop
                FileClose(fnr)
            Catch ex As Exception
                FileClose(fnr)
            End Try
        End If

        ' Runs whether or not the data file existed, and any failure is ignored, so the temporary
        ' file never blocks loading.
        Try
            My.Computer.FileSystem.DeleteFile(DataDir & "TempUsers.Dat")

        Catch ex As Exception

        End Try
    End Sub


    Public Sub LoadInputs()
        Dim TxtData As String = ""
        Dim fnr As Integer
        Dim i As Integer
        Dim j As Integer
        fnr = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "Inputs.Dat") Then

            FileOpen(fnr, DataDir & "Inputs.Dat", OpenMode.Input)
            Try
                i = 0
                Do Until i > 7
                    ' The last grid column is skipped, so each row holds ColumnCount-1 fields in
                    ' column order.
                    For j = 0 To Int1InputsGrid.ColumnCount - 2
                        Dim cbType As Type = Int1InputsGrid.Columns(j).GetType()
                        If cbType.Name = "DataGridViewCheckBoxColumn" Then
                            Input(fnr, TxtData)
                            ' An empty or "false" field reads as unchecked, and any other text
                            ' reads as checked.
                            If InStr(UCase(TxtData), "FALSE") <> 0 Or TxtData = "" Then TxtData = "False" Else TxtData = "True"
                            Int1InputsGrid.Item(j, i).Value = CBool(TxtData)

                        Else
                            Input(fnr, TxtData)
                            ' Chr(129) is turned back into a double quote, the reverse of the
                            ' substitution done when users are loaded.
                            TxtData = Replace(TxtData, Chr(129), Chr(34))
                            Int1InputsGrid.Item(j, i).Value = TxtData
                        End If

                    Next j
                    i = i + 1
                Loop

                ' Interface 2 rows follow straight after interface 1 in the same file, so
                ' reordering these loops would shift every field.
                i = 0
                Do Until i > 7
                    For j = 0 To Int2InputsGrid.ColumnCount - 2
                        Dim cbType As Type = Int2InputsGrid.Columns(j).GetType()
                        If cbType.Name = "DataGridViewCheckBoxColumn" Then
                            Input(fnr, TxtData)
                            If InStr(UCase(TxtData), "FALSE") <> 0 Or TxtData = "" Then TxtData = "False" Else TxtData = "True"
                            Int2InputsGrid.Item(j, i).Value = CBool(TxtData)

                        Else
                            Input(fnr, TxtData)
                            TxtData = Replace(TxtData, Chr(129), Chr(34))
                            Int2InputsGrid.Item(j, i).Value = TxtData
                        End If

                    Next j
                    i = i + 1
                Loop
                FileClose(fnr)
            Catch ex As Exception
                FileClose(fnr)
            End Try
        End If

        'Zet Inputs NO/NC masker
        For i = 0 To 7
            ' Input i sets character i+1 of the mask: "0" for an NO contact and "1" for anything
            ' else.
            If Int1InputsGrid.Item("Int1ContactType", i).Value = "NO" Then Mid(InputsInt1_NO_NC_Mask, i + 1, 1) = "0" Else Mid(InputsInt1_NO_NC_Mask, i + 1, 1) = "1"
            If Int2InputsGrid.Item("Int2ContactType", i).Value = "NO" Then Mid(InputsInt2_NO_NC_Mask, i + 1, 1) = "0" Else Mid(InputsInt2_NO_NC_Mask, i + 1, 1) = "1"
        Next

    End Sub

    Private Sub RS232RelaySend1()

        If DemoMode Then Exit Sub
        If SerialPort1.IsOpen = False Then Exit Sub

        Dim StartCheck As Byte = 0
        Dim Buf As String = Nothing
        Dim Buf2 As String = Hex(RelaisBits1).ToString

        ' Hex gives one digit below 16, so a leading zero keeps each relay byte at two characters.
        If RelaisBits1 < 16 Then
            Buf = "0" & Buf2
        Else
            Buf = Buf2
        End If

        Buf2 = Hex(RelaisBits2).ToString
        If RelaisBits2 < 16 Then
            Buf = Buf & "0" & Buf2
        Else
            Buf = Buf & Buf2
        End If

        ComBuffer = "I05030A00" & Buf

        ' The checksum is the XOR of the six hex pairs after "I". For example, RelaisBits1=5 and
        ' RelaisBits2=32 give "I05030A000520", and 05^03^0A^00^05^20 = 29, so the frame sent is
        ' "I05030A00052029O".
        For i = 2 To 12 Step 2
            StartCheck = StartCheck Xor (Val("&H" & Mid$(ComBuffer, i, 2)))
        Next i

        If StartCheck < 16 Then
            ComBuffer = ComBuffer & "0"
        End If

        ComBuffer = ComBuffer & Hex(StartCheck).ToString & "O"
        SendToInt1(ComBuffer)

    End Sub
    Public Sub SendSatReq1()
        Dim T As Byte
        If DemoMode Then Exit Sub
        ' Exits whenever network mode is chosen, and also when the serial port is closed.
        If SerialPort1.IsOpen = False Or NetwerkRadio.Checked Then Exit Sub
        Try
            T = 0
            ComBuffer = "I0400010D0008O"
            SendToInt1(ComBuffer)

        Catch ex As Exception

        End Try
    End Sub
    Public Sub SendGetInputs1()
        Dim T As Byte
        If DemoMode Then Exit Sub
        ' A closed port only stops sending while serial mode is selected, so in network mode the
        ' frame is still passed to SendToInt1.
        If SerialPort1.IsOpen = False And SerieleRadio.Checked Then Exit Sub
        Try
            T = 0
            ComBuffer = "I0400010100"
            ' XORs pairs "04","00","01","01","00" to get 04, which is padded to "04", so the frame
            ' is "I040001010004O".
            For j = 2 To ComBuffer.Length Step 2
                T = T Xor (Val("&H" & Mid$(ComBuffer, j, 2)))
            Next j
            If T < 16 Then ComBuffer = ComBuffer & "0"
            ComBuffer = ComBuffer & Hex(T).ToString & "O"
            SendToInt1(ComBuffer)

        Catch ex As Exception

        End Try
    End Sub
    Public Sub SendReset1()
        If DemoMode Then Exit Sub
        If SerialPort1.IsOpen = False And SerieleRadio.Checked Then Exit Sub
        Try
            MusicOn = False
            SendSetRadio(False)
            MusicOnBuf1 = ""
            MusicOnBuf2 = ""

            Dim Now2 As Date = Now()
            Dim Future As Date
            Future = Now2.AddMilliseconds(1000) ' Wait 1 sec
            ' Busy-waits one second while pumping UI messages, so other event handlers can run
            ' before the reset frame goes out.
            While (Future > Now())
                Application.DoEvents()
            End While

            SendToInt1("I0200FEFCO")


            ' Appends a timestamped line to Log.txt. Any error in this routine is silently
            ' swallowed.
            My.Computer.FileSystem.WriteAllText(DataDir & "Log.txt", Format(Now, "dd-MM-yy  HH:mm:ss") & "      Config fout reset int. 1" & vbNewLine, True)

        Catch ex As Exception

        End Try
    End Sub

End Class
