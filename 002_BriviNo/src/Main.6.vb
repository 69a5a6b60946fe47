' Persists three settings grids of the Config form to comma-delimited files in DataDir and
' restores them from those files. The save routines write each grid cell in row-then-column order
' with the VB file functions. They then forward the file's bytes to the main server over TCP
' behind a header separated by Chr(255). The load routines must read the fields back in exactly
' that order. Check-box columns are told apart by column type. The user list is stored encrypted
' and is decrypted into a temporary file before it is parsed.
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Net.Mime
Imports System.Security.Cryptography.X509Certificates
Imports System.Drawing.Drawing2D
Imports System.Xml.XPath
Imports System.Drawing.Printing
Imports System.Management
Imports System.Net.NetworkInformation
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Streaming Audio page "
    ''' <summary>
    ''' Writes the audio streaming grid to CL_AudioStreaming.Dat, then sends the file to the main
    ''' server. Nothing happens while StartupFlag is True. A failure while writing shows its message
    ''' and skips the send, while any failure during the send is swallowed by the outer Try.
    ''' </summary>
    Sub SaveAudioStreaming()
        Dim F As Integer
        Dim TextLine As String = ""
        If StartupFlag = True Then Exit Sub

        Try
            TextLine = ""
            F = FreeFile()
            Try
                FileOpen(F, DataDir & "CL_AudioStreaming.Dat", OpenMode.Output)
                ' The row count leads the file, so the reader must consume it before the first
                ' cell value.
                Write(F, Config.AudioStreamingGrid.RowCount)
                Dim iRow, iCol As Integer
                'Save grid
                Dim oType As Type
                Dim CheckValue As Boolean

                For iRow = 0 To Config.AudioStreamingGrid.RowCount - 1
                    For iCol = 0 To Config.AudioStreamingGrid.ColumnCount - 1
                        oType = Config.AudioStreamingGrid.Columns(iCol).GetType
                        ' Check-box cells are written as Booleans and every other column as quoted
                        ' text. The column type decides the format, so LoadAudioStreaming must
                        ' branch the same way, column by column.
                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            CheckValue = Config.AudioStreamingGrid.Item(iCol, iRow).Value
                            Write(F, CheckValue)
                        Else
                            ' An empty cell is set to "" in the grid itself, so the string
                            ' assignment below never receives Nothing.
                            If Config.AudioStreamingGrid.Item(iCol, iRow).Value = Nothing Then Config.AudioStreamingGrid.Item(iCol, iRow).Value = ""
                            TextLine = Config.AudioStreamingGrid.Item(iCol, iRow).Value
                            ' Write wraps strings in double quotes, so an embedded quote would end
                            ' the field early when it is read. Chr(129) stands in for the quote,
                            ' and LoadAudioStreaming swaps it back.
                            TextLine = Replace(TextLine, Chr(34), Chr(129))
                            If TextLine = Nothing Then TextLine = ""
                            Write(F, TextLine)
                        End If
                    Next
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Finally still closes the file before this exit, and the server is not contacted.
                Exit Sub
            Finally
                FileClose(F)
            End Try

            ' The header holds the target file name, this machine's IP from MyIPCombo and the data
            ' server port, each ended by Chr(255). The raw file follows directly after the last
            ' separator.
            TextLine = "AudioStreaming.Dat" & Chr(255)
            TextLine = TextLine & Config.MyIPCombo.Text & Chr(255)
            TextLine = TextLine & Config.DataServerPort.Text & Chr(255)

            Dim MyContent As Byte() = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_AudioStreaming.Dat")

            ' Each byte becomes the character with the same code, so the file travels one
            ' character per byte. For example, byte 34 becomes a double quote.
            For index As Integer = 0 To MyContent.Length - 1
                TextLine = TextLine & Chr(MyContent(index))
            Next

            Config.SendTCPClient2(Config.MainServerIP.Text, Config.MainServerPort.Text, TextLine)

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the audio streaming grid from CL_AudioStreaming.Dat in the field order that
    ''' SaveAudioStreaming writes. If the file is missing, the grid is left untouched.
    ''' </summary>
    Sub LoadAudioStreaming()
        Dim TextLine As String = ""
        Dim FF As Integer = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "CL_AudioStreaming.Dat") Then
            Try
                FileOpen(FF, DataDir & "CL_AudioStreaming.Dat", OpenMode.Input)
                ' The leading row count is read into TextLine and then overwritten. The grid is
                ' set to two rows regardless of that count, so exactly two rows of fields are
                ' consumed.
                Input(FF, TextLine)

                Config.AudioStreamingGrid.RowCount = 2
                Dim iRow, iCol As Integer
                Dim oType As Type
                Dim CheckValue As Boolean

                For iRow = 0 To Config.AudioStreamingGrid.RowCount - 1
                    For iCol = 0 To Config.AudioStreamingGrid.ColumnCount - 1
                        oType = Config.AudioStreamingGrid.Columns(iCol).GetType

                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            Input(FF, TextLine)
                            ' Any text containing FALSE in any case, or an empty field, becomes
                            ' False, and everything else becomes True. CBool therefore only ever
                            ' sees those two words.
                            If InStr(UCase(TextLine), "FALSE") <> 0 Or TextLine = "" Then
                                TextLine = "False"
                            Else
                                TextLine = "True"
                            End If
                            CheckValue = CBool(TextLine)
                            Config.AudioStreamingGrid.Item(iCol, iRow).Value = CheckValue
                        Else
                            Input(FF, TextLine)
                            TextLine = Replace(TextLine, Chr(129), Chr(34))
                            Config.AudioStreamingGrid.Item(iCol, iRow).Value = TextLine
                        End If
                    Next
                Next

                FileClose(FF)

            Catch ex As Exception
                ' On a parse error the message is shown and the file is closed, while rows already
                ' read keep their new values.
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_AudioStreaming.dat")
                FileClose(FF)
            End Try
        End If

    End Sub
#End Region

#Region " Inputs page "
    ''' <summary>
    ''' Saves both input grids to CL_Inputs.Dat and forwards the file to the main server under the
    ''' name Inputs.Dat. It uses the same StartupFlag guard, error handling and header layout as
    ''' SaveAudioStreaming.
    ''' </summary>
    Sub SaveInputs()
        Dim F As Integer
        Dim TextLine As String = ""
        If StartupFlag = True Then Exit Sub
        TextLine = ""
        Try
            F = FreeFile()
            Try
                FileOpen(F, DataDir & "CL_Inputs.Dat", OpenMode.Output)
                ' Exactly eight rows per grid are written, with no row count, so each grid needs
                ' at least eight rows. ColumnCount - 2 leaves out the last column; with five
                ' columns, columns 0 to 3 are saved.
                For iRow = 0 To 7
                    For iCol = 0 To Config.Int1InputsGrid.ColumnCount - 2
                        Dim oType As Type = Config.Int1InputsGrid.Columns(iCol).GetType
                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            Dim CheckValue As Boolean = Config.Int1InputsGrid.Item(iCol, iRow).Value
                            Write(F, CheckValue)
                        Else
                            If Config.Int1InputsGrid.Item(iCol, iRow).Value = Nothing Then Config.Int1InputsGrid.Item(iCol, iRow).Value = ""
                            TextLine = Config.Int1InputsGrid.Item(iCol, iRow).Value
                            TextLine = Replace(TextLine, Chr(34), Chr(129))
                            If TextLine = Nothing Then TextLine = ""
                            Write(F, TextLine)
                        End If
                    Next
                Next

                ' The second grid follows the first in the same file, and LoadInputs reads them in
                ' this order.
                For iRow = 0 To 7
                    For iCol = 0 To Config.Int2InputsGrid.ColumnCount - 2
                        Dim oType As Type = Config.Int2InputsGrid.Columns(iCol).GetType
                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            Dim CheckValue As Boolean = Config.Int2InputsGrid.Item(iCol, iRow).Value
                            Write(F, CheckValue)
                        Else
                            If Config.Int2InputsGrid.Item(iCol, iRow).Value = Nothing Then Config.Int2InputsGrid.Item(iCol, iRow).Value = ""
                            TextLine = Config.Int2InputsGrid.Item(iCol, iRow).Value
                            TextLine = Replace(TextLine, Chr(34), Chr(129))
                            If TextLine = Nothing Then TextLine = ""
                            Write(F, TextLine)
                        End If
                    Next
                Next

            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(F)
            End Try
            TextLine = "Inputs.Dat" & Chr(255)
            TextLine = TextLine & Config.MyIPCombo.Text & Chr(255)
            TextLine = TextLine & Config.DataServerPort.Text & Chr(255)

            Dim MyContent As Byte() = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Inputs.Dat")

            For index As Integer = 0 To MyContent.Length - 1
                TextLine = TextLine & Chr(MyContent(index))
            Next

            Config.SendTCPClient2(Config.MainServerIP.Text, Config.MainServerPort.Text, TextLine)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fills both input grids from CL_Inputs.Dat. It reads eight rows of the first grid and then
    ''' eight of the second, skipping the last column exactly as SaveInputs did.
    ''' </summary>
    Sub LoadInputs()
        Dim TextLine As String = ""
        Dim FF As Integer = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Inputs.Dat") Then
            Try
                FileOpen(FF, DataDir & "CL_Inputs.Dat", OpenMode.Input)
                For iRow = 0 To 7
                    For iCol = 0 To Config.Int1InputsGrid.ColumnCount - 2
                        Dim oType As Type = Config.Int1InputsGrid.Columns(iCol).GetType
                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            Input(FF, TextLine)
                            If InStr(UCase(TextLine), "FALSE") <> 0 Or TextLine = "" Then
                                TextLine = "False"
                            Else
                                TextLine = "True"
                            End If
                            Dim CheckValue As Boolean = CBool(TextLine)
                            Config.Int1InputsGrid.Item(iCol, iRow).Value = CheckValue
                        Else
                            Input(FF, TextLine)
                            TextLine = Replace(TextLine, Chr(129), Chr(34))
                            Config.Int1InputsGrid.Item(iCol, iRow).Value = TextLine
                        End If
                    Next
                Next

                For iRow = 0 To 7
                    For iCol = 0 To Config.Int2InputsGrid.ColumnCount - 2
                        Dim oType As Type = Config.Int2InputsGrid.Columns(iCol).GetType
                        If oType.Name = "DataGridViewCheckBoxColumn" Then
                            Input(FF, TextLine)
                            ' The same Boolean rule applies here: text containing FALSE, or an
                            ' empty field, gives False.
                            If InStr(UCase(TextLine), "FALSE") <> 0 Or TextLine = "" Then
                                TextLine = "False"
                            Else
                                TextLine = "True"
                            End If
                            Dim CheckValue As Boolean = CBool(TextLine)
                            Config.Int2InputsGrid.Item(iCol, iRow).Value = CheckValue
                        Else
                            Input(FF, TextLine)
                            TextLine = Replace(TextLine, Chr(129), Chr(34))
                            Config.Int2InputsGrid.Item(iCol, iRow).Value = TextLine
                        End If
                    Next
                Next

                FileClose(FF)
            Catch ex As Exception
                ' Values read before the error stay in the grids.
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_Inputs.dat")
                FileClose(FF)
            End Try
        End If
    End Sub
#End Region

#Region " Users Page "
    ''' <summary>
    ''' Loads five user rows from CL_Users.Dat, whose whole content is encrypted. The content is
    ''' decrypted with DecryptString128Bit and written to a temporary file in DataDir. That file is
    ''' then parsed with Input as three fields per row: active flag, full name and password.
    ''' </summary>
    Sub LoadUsers()
        Dim TextLine As String = ""
        Dim FF As Integer = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Users.Dat") Then
            Try
                TextLine = My.Computer.FileSystem.ReadAllText(DataDir & "CL_Users.Dat")
                Dim DecryptedString = DecryptString128Bit(TextLine, "Geheim")
                My.Computer.FileSystem.WriteAllText(DataDir & "TempUsers.Dat", DecryptedString, False)
                FileOpen(FF, DataDir & "TempUsers.Dat", OpenMode.Input)
                ' The grid is fixed at five rows to match the loop. A file with fewer records runs
                ' past its end in Input and lands in the Catch.
                Config.UserGrid.RowCount = 5
                For iRow = 0 To 4
                    Input(FF, TextLine)
                    ' InStr returns a position, and any nonzero position counts as True in the If.
                    ' Here an empty field yields True, unlike the check on the other pages.
                    If InStr(UCase(TextLine), "FALSE") Then
                        TextLine = "False"
                    Else
                        TextLine = "True"
                    End If
                    Dim CheckValue As Boolean = CBool(TextLine)
                    Config.UserGrid.Item("UserActive", iRow).Value = CheckValue

                    Input(FF, TextLine)
                    TextLine = Replace(TextLine, Chr(34), Chr(129))
                    Config.UserGrid.Item("FullName", iRow).Value = TextLine

                    Input(FF, TextLine)
                    TextLine = Replace(TextLine, Chr(34), Chr(129))
                    Config.UserGrid.Item("Password", iRow).Value = TextLine
                Next
                FileClose(FF)
            Catch ex As Exception
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_Users.dat")
                FileClose(FF)
            End Try
        End If
        ' The temporary file is deleted after every attempt, including one that failed or found no
        ' source file. A failed delete, such as when the file was never created, is ignored.
        Try
            My.Computer.FileSystem.DeleteFile(DataDir & "TempUsers.Dat")
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
