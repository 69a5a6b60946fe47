' Writes the Config form's grids and settings to comma-delimited files with the VB Write
' statement, then sends each saved file to a main server over TCP; LoadClients reads the clients
' file back into its grid. The save routines do nothing while StartupFlag is True. Double quotes
' in text cells become Chr(&H81) on save and are restored on load, because Write puts quotes
' around strings. Each file starts with a row count, followed by cells in row-then-column order,
' so save and load must agree on the column layout. The TCP payload is the file name, the local IP
' and the data port, each followed by Chr(&HFF), then the file's bytes.
Imports System.Net.Sockets
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports vcpro_inputex
Imports Dart.Sockets
Imports NAudio.Mixer
Imports NAudio.Wave

Partial Public Class Main

    Public Sub SaveConfig()
        ' Returns without writing or sending while StartupFlag is True, so changes made while it
        ' is set are neither saved nor sent.
        If StartupFlag = True Then Exit Sub
        Try
            Dim cx As Integer
            Dim f As Integer
            Dim Doc As String = ""
            Dim FileRead As Integer
            Dim Buf As Boolean
            Dim t As Integer, i As Integer
            cx = FreeFile()
            Try
                ' OpenMode.Output replaces any existing CL_Config.Dat, so every field below must
                ' be written on each save.
                FileOpen(cx, DataDir & "CL_Config.Dat", OpenMode.Output)
                Config.SetButtonText()
                Write(cx, Config.LTTableGrid.RowCount)
                For f = 0 To Config.LTTableGrid.RowCount - 1
                    Buf = Config.LTTableGrid.Item("LTTableActive", f).Value
                    Write(cx, Buf)
                    Doc = Config.LTTableGrid.Item("LTTableDiscryption", f).Value
                    ' Write puts quotes around strings, so an embedded quote would break Input
                    ' parsing; it is swapped for Chr(&H81) here and swapped back by the loader.
                    Doc = Replace(Doc, """", Chr(&H81))
                    ' Replace returns Nothing for an empty or Nothing input, so this makes sure an
                    ' empty string is written.
                    If Doc = Nothing Then Doc = ""
                    Write(cx, Doc)
                Next
                ' Copies the Active flags of the first eight rows into GroupsActive; with fewer
                ' than eight rows this throws, the Catch shows the message, and the file is left
                ' partly written.
                For i = 0 To 7
                    GroupsActive(i) = Config.LTTableGrid.Item("LTTableActive", i).Value
                Next

                'RS232
                Write(cx, Config.RS232Grid.RowCount)
                For t = 0 To Config.RS232Grid.RowCount - 1
                    Buf = Config.RS232Grid.Item("RS232Active", t).Value
                    Write(cx, Buf)
                    Doc = Config.RS232Grid.Item("RS232Discryption", t).Value
                    Doc = Replace(Doc, """", Chr(&H81))
                    If Doc = Nothing Then Doc = ""
                    Write(cx, Doc)
                    ' The port value is written as stored, without the quote substitution.
                    Write(cx, Config.RS232Grid.Item("RSPort", t).Value)
                Next

                'Sounds
                Write(cx, Config.SoundsGrid.RowCount)
                For i = 0 To Config.SoundsGrid.RowCount - 1
                    For t = 0 To Config.SoundsGrid.ColumnCount - 1
                        ' Columns 4 and 5 are skipped, so each sounds row holds ColumnCount minus
                        ' two string fields.
                        If t = 4 Or t = 5 Then Continue For
                        ' Empty cells are set to "" in the grid itself, not only in the output.
                        If Config.SoundsGrid.Item(t, i).Value = Nothing Then Config.SoundsGrid.Item(t, i).Value = ""
                        Doc = Config.SoundsGrid.Item(t, i).Value
                        Doc = Replace(Doc, """", Chr(&H81))
                        If Doc = Nothing Then Doc = ""
                        Write(cx, Doc)
                    Next
                Next
                'resetmusic
                Write(cx, Config.ResetMusic.Checked)
                'timeserver
                Write(cx, Config.TimeserverActive.Checked)
                Write(cx, Config.OtherSoundsGrid.RowCount)
                For i = 0 To Config.OtherSoundsGrid.RowCount - 1
                    For t = 0 To Config.OtherSoundsGrid.ColumnCount - 1
                        ' Here columns 3 and 4 are skipped instead.
                        If t = 3 Or t = 4 Then Continue For
                        If Config.OtherSoundsGrid.Item(t, i).Value = Nothing Then Config.OtherSoundsGrid.Item(t, i).Value = ""
                        Doc = Config.OtherSoundsGrid.Item(t, i).Value
                        Doc = Replace(Doc, """", Chr(&H81))
                        If Doc = Nothing Then Doc = ""
                        Write(cx, Doc)
                    Next
                Next

                Dim c As Object
                Dim CB As CheckBox
                Dim m As Integer
                ' Checkboxes are written in numeric order, not control order: for m = 3 only a
                ' control whose name starts with "CheckBoxInt" and ends in "03" is written. A
                ' missing number writes nothing, and two matches write two values.
                For m = 1 To 14
                    For Each c In Config.SlavesInt1GroupBox.Controls
                        If Microsoft.VisualBasic.Left(c.Name, 11) = "CheckBoxInt" Then
                            CB = TryCast(c, Windows.Forms.CheckBox)
                            If Microsoft.VisualBasic.Right(c.name, 2) = Format(m, "00") Then
                                Write(cx, CB.Checked)
                            End If
                        End If
                    Next
                Next
                For m = 1 To 14
                    For Each c In Config.SlavesInt2GroupBox.Controls
                        If Microsoft.VisualBasic.Left(c.Name, 11) = "CheckBoxInt" Then
                            CB = TryCast(c, Windows.Forms.CheckBox)
                            If Microsoft.VisualBasic.Right(c.name, 2) = Format(m, "00") Then
                                Write(cx, CB.Checked)
                            End If
                        End If
                    Next
                Next

                ' These scalar settings close the file in a fixed order that a reader must follow.
                Write(cx, Config.DCFActive.Checked) 'dcf active
                Write(cx, Config.VoorToonActive.Checked) 'Vooraankondiging aktief
                Write(cx, Config.VoortoonCombo.Text) 'Vooraankondiging comport
                Write(cx, Config.CalVoorToonCheck.Checked) 'Callerinfo schermtekst aktief
                Write(cx, Config.CalVoortoonCombo.Text) 'Callerinfo schermtekst port
                Write(cx, Config.MaxGrp.Text) 'MAx group display
                Write(cx, Config.MaxLT.Text) 'Max linetappers
                Write(cx, Config.ServerSoundCardsCombo.Text) 'Soundcard
            Catch ex As Exception
                MsgBox(ex.Message)
                ' Finally still closes the file, but the TCP send below is skipped.
                Exit Sub
            Finally
                FileClose(cx)
            End Try
            Dim tx As String = "Config.Dat" & Chr(&HFF) & Config.MyIPCombo.Text & Chr(&HFF) & Config.DataServerPort.Text & Chr(&HFF)
            Dim Bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Config.Dat")
            ' Each file byte is appended through Chr, one string concatenation per byte.
            For FileRead = 0 To Bytes.Length - 1
                tx = tx & Chr(Bytes(FileRead))
            Next
            ' A non-numeric port makes CInt throw, and the outer handler shows that error.
            Config.SendTCPClient2(Config.MainServerIP.Text, CInt(Config.MainServerPort.Text), tx)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Public Sub SaveClients()
        If StartupFlag = True Then Exit Sub
        Try
            Dim Cx As Integer
            Dim f As Integer
            Dim Doc As String = ""
            Dim FileRead As Integer
            Cx = FreeFile()
            Try
                FileOpen(Cx, DataDir & "CL_Clients.Dat", OpenMode.Output)
                ' The row count comes first; LoadClients sizes the grid from it.
                Write(CX, Config.ClientGrid.RowCount)
                For f = 0 To Config.ClientGrid.RowCount - 1
                    For i = 0 To Config.ClientGrid.ColumnCount - 1
                        Dim CT As Type = Config.ClientGrid.Columns(i).GetType
                        ' The column's runtime type decides whether a cell is written as a Boolean
                        ' or as a quote-substituted string.
                        If CT.Name = "DataGridViewCheckBoxColumn" Then
                            Dim Buf As Boolean = Config.ClientGrid.Item(i, f).Value
                            Write(Cx, Buf)
                        Else
                            ' Nothing cells are replaced by "" in the grid before they are read.
                            If Config.ClientGrid.Item(i, f).Value = Nothing Then Config.ClientGrid.Item(i, f).Value = ""
                            Doc = Config.ClientGrid.Item(i, f).Value
                            Doc = Replace(Doc, """", Chr(&H81))
                            If Doc = Nothing Then Doc = ""
                            Write(Cx, Doc)
                        End If
                    Next
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(CX)
            End Try
            ' Same header layout as SaveConfig, with the clients file name.
            Dim Tx As String = "Clients.Dat" & Chr(&HFF) & Config.MyIPCombo.Text & Chr(&HFF) & Config.DataServerPort.Text & Chr(&HFF)
            Dim Bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Clients.Dat")
            For FileRead = 0 To Bytes.Length - 1
                Tx = Tx & Chr(Bytes(FileRead))
            Next
            ' A non-numeric port makes CInt throw, and the outer handler shows that error.
            Config.SendTCPClient2(Config.MainServerIP.Text, CInt(Config.MainServerPort.Text), Tx)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub LoadClients()
        Dim Doc As String = ""
        ' A file number is taken even if the file turns out not to exist, in which case nothing
        ' happens.
        Dim f As Integer = FreeFile()
        If My.Computer.FileSystem.FileExists(DataDir & "CL_Clients.Dat") Then
            Try
                FileOpen(f, DataDir & "CL_Clients.Dat", OpenMode.Input)
                Input(f, Doc)
                ' Val returns 0 for non-numeric text, which empties the grid and reads no cells.
                Config.ClientGrid.RowCount = Val(Doc)
                For n = 0 To Config.ClientGrid.RowCount - 1
                    For i = 0 To Config.ClientGrid.ColumnCount - 1
                        Dim CT As Type = Config.ClientGrid.Columns(i).GetType
                        If CT.Name = "DataGridViewCheckBoxColumn" Then
                            Input(f, Doc)
                            ' Write saved Booleans as #TRUE#/#FALSE#, so any text containing FALSE
                            ' (case-insensitive) is taken as False and everything else, including
                            ' an empty field, as True.
                            If InStr(UCase(Doc), "FALSE") <> 0 Then Doc = "False" Else Doc = "True"
                            Config.ClientGrid.Item(i, n).Value = CBool(Doc)
                        Else
                            Input(f, Doc)
                            ' Reverses the Chr(&H81) substitution made when saving.
                            Doc = Replace(Doc, Chr(&H81), """")
                            Config.ClientGrid.Item(i, n).Value = Doc
                        End If
                    Next
                Next
                FileClose(f)
            Catch ex As Exception
                ' On any read error the rows read so far stay in the grid and the rest keep
                ' whatever values they had.
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_Clients.Dat")
                FileClose(f)
            End Try
        End If
    End Sub

End Class
