' Loads the rows of Config.LokalenGrid from a delimited data file in DataDir, saves them back, and
' can forward the saved file to a main server over TCP. LoadABGrid prefers CL_ABData2.Dat. If only
' CL_ABData.Dat exists, it reads that file with three fewer values per row and then calls
' SaveABGrid(True) to rewrite it as CL_ABData2.Dat without sending. Both routines swap double
' quotes with Chr(&H81) so cell text survives Write and Input. SaveABGrid(False) also sends the
' file and sets SendFault when the send reports failure.
Imports System.Threading
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Management
Imports System.Timers
Imports System.IO.Ports

Imports VB = Microsoft.VisualBasic

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Public WithEvents InterfaceLed2 As System.Windows.Forms.PictureBox
    Public WithEvents InterfaceLed1 As System.Windows.Forms.PictureBox
    Public WithEvents LedTimer As System.Windows.Forms.Timer
    Public WithEvents SecondsTimer As System.Windows.Forms.Timer
    Public WithEvents ServerRXTimer As System.Windows.Forms.Timer

    Public Sub LoadABGrid()
     Dim LokData, LokData2 As String
     Dim RegelNr As Integer
     Dim kolomnr As Integer
     Dim FileNr As Integer
     Try
        LokData = "" : LokData2 = ""

        FileNr = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "CL_ABData2.Dat") = True Then
             Config.LokalenGrid.RowCount = 0
             ' Setting RowCount to 0 first discards existing rows and values before new empty rows
             ' are created.
             Config.LokalenGrid.RowCount = 242
             FileOpen(FileNr, DataDir & "CL_ABData2.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
             ' The first field is the row count written by SaveABGrid, and it replaces the preset
             ' count; a non-numeric value gives 0 rows.
             Input(FileNr, LokData) : Config.LokalenGrid.RowCount = CInt(Val(LokData))
             For RegelNr = 0 To Config.LokalenGrid.RowCount - 1
                 For kolomnr = 0 To Config.LokalenGrid.Columns.Count - 1
                     Input(FileNr, LokData)
                     ' Undoes the quote substitution made in SaveABGrid.
                     LokData = Replace(LokData, CStr(Chr(&H81)), Chr(34))
                     Config.LokalenGrid.Item(kolomnr, RegelNr).Value = LokData
                     ' Mono draws a check box ticked only for a Boolean value.
                     If Config.LokalenGrid.Columns(kolomnr).GetType.Name = "DataGridViewCheckBoxColumn" Then Config.LokalenGrid.Item(kolomnr, RegelNr).Value = (UCase(LokData) = "TRUE")
                 Next kolomnr
             Next RegelNr
             FileClose(FileNr)
        ElseIf My.Computer.FileSystem.FileExists(DataDir & "CL_ABData.Dat") = True Then
             Config.LokalenGrid.RowCount = 0
             Config.LokalenGrid.RowCount = 242
             FileOpen(FileNr, DataDir & "CL_ABData.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
             Input(FileNr, LokData) : Config.LokalenGrid.RowCount = CInt(Val(LokData))
             For RegelNr = 0 To Config.LokalenGrid.RowCount - 1
                 ' This file holds Columns.Count - 3 values per row, so with 10 columns indices 0
                 ' to 6 are read and the last three stay empty.
                 For kolomnr = 0 To Config.LokalenGrid.Columns.Count - 4
                     Input(FileNr, LokData)
                     LokData = Replace(LokData, CStr(Chr(&H81)), Chr(34))
                     Config.LokalenGrid.Item(kolomnr, RegelNr).Value = LokData
                     ' Mono draws a check box ticked only for a Boolean value.
                     If Config.LokalenGrid.Columns(kolomnr).GetType.Name = "DataGridViewCheckBoxColumn" Then Config.LokalenGrid.Item(kolomnr, RegelNr).Value = (UCase(LokData) = "TRUE")
                 Next kolomnr
             Next RegelNr
             FileClose(FileNr)
             ' True makes SaveABGrid only write the new file and skip the network send.
             Call SaveABGrid(True)
        End If

     Catch ex As Exception
            ' Releases the file number so a later FreeFile call can reuse it.
            FileClose(FileNr)
            MsgBox(ex.Message)
     End Try

    End Sub



    Public Sub SaveABGrid(ByVal NoSave As Boolean)
     Dim kolomnr As Integer
     Dim LokData As String
     Dim RegelNr As Integer
     Dim FileNr As Integer
    Try
       LokData = ""
       FileNr = FreeFile()

         FileOpen(FileNr, DataDir & "CL_ABData2.Dat", OpenMode.Output, OpenAccess.Default, OpenShare.Shared)
         Write(FileNr, Config.LokalenGrid.RowCount)
         For RegelNr = 0 To Config.LokalenGrid.RowCount - 1
             For kolomnr = 0 To Config.LokalenGrid.Columns.Count - 1
                 ' Write wraps strings in quotes, so embedded quotes are stored as Chr(&H81); an
                 ' empty cell yields Nothing, which the next line turns into "".
                 LokData = Replace(CStr(Config.LokalenGrid.Item(kolomnr, RegelNr).Value), Chr(34), CStr(Chr(&H81)))
                 If LokData = Nothing Then LokData = ""
                 Write(FileNr, LokData)
             Next kolomnr
         Next RegelNr
         FileClose(FileNr)
       If NoSave = True Then Exit Sub

      'Send to all
       LokData = "ABData2.Dat" & Chr(255) & Config.MyIPCombo.Text & Chr(255) & Config.DataServerPort.Text & Chr(255) & LokData & Chr(255)
       ' Each file byte is appended as one character after the Chr(255)-separated header, so the
       ' message carries the whole file.
       Dim FileBytes As Byte() = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_ABData2.Dat")
       For kolomnr = 0 To FileBytes.Length - 1
          LokData = LokData & Chr(FileBytes(kolomnr))
       Next kolomnr

         ' SendFault is only set here, never cleared.
         If Config.SendTCPClient2(Config.MainServerIP.Text, CInt(Config.MainServerPort.Text), LokData) = False Then SendFault = True

    Catch ex As Exception
        ' Errors are swallowed after closing the file, so a failed save or send shows no message.
        FileClose(FileNr)
    End Try
    End Sub

End Class
