' Loads and saves the group table shown on the main form, and loads the client configuration,
' using sequential VB file I/O on files under DataDir. LoadGroups and LoadConfig read fields in a
' fixed order with Input, so the count and order of their Input calls must match the file layout.
' SaveGroups writes the group file with Write in the layout LoadGroups reads, then sends its bytes
' to the main server over TCP. Double quotes in text are stored as Chr(129) and restored on load,
' because Write wraps strings in quotes. On an error, each routine closes its file number and
' shows a message box instead of rethrowing.
Imports NAudio.Wave
Imports System.Timers
Imports System.Net.Sockets
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Management


Partial Public Class Main
    Inherits System.Windows.Forms.Form


    ' subs and function for the mainform
    Sub LoadGroups()
        Dim Temp As String = ""
        Dim Temp2 As String = ""
        Dim FNum As Integer = 1
        Dim b As Integer
        Dim a As Integer
        Dim j As Integer
        Dim k As Integer


        FNum = FreeFile()


        ' Sets a default of 15 rows, which stays in place when CL_GrpData.Dat does not exist,
        ' since then nothing else in the routine runs.
        Config.GrpDescrpGrid.RowCount = 15


        Try
            If My.Computer.FileSystem.FileExists(DataDir & "CL_GrpData.Dat") Then
                FileOpen(FNum, DataDir & "CL_GrpData.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
                ' The first field is the group count. It sets both the grid row count and MaxGrp,
                ' and it decides how many rows of cells are read next.
                Input(FNum, Temp)
                ' this is max grp
                Config.GrpDescrpGrid.RowCount = Val(Temp)
                Config.MaxGrp.Text = Temp
                ' Reads one field per cell, row by row and column by column. This only lines up if
                ' the grid's column count matches the one SaveGroups used when it wrote the file.
                For a = 0 To Config.GrpDescrpGrid.RowCount - 1
                    For b = 0 To Config.GrpDescrpGrid.Columns.Count - 1
                        Input(FNum, Temp)
                        Temp = Replace(Temp, Chr(129), """")
                        Config.GrpDescrpGrid.Item(b, a).Value = Temp
                    Next b
                Next a
                FileClose(FNum)
                'filter groups
                For a = 0 To Config.GrpDescrpGrid.RowCount - 1
                    Me.Controls.Item("Groupnm" & (a + 1).ToString).Text = Config.GrpDescrpGrid.Item("GrpDescr", a).Value
                    If Config.GrpDescrpGrid.Item("GroupRadio", a).Value = True Then
                        Me.Controls.Item("GroupPic" & (a + 1).ToString).BackColor = Color.Yellow
                    Else
                        Me.Controls.Item("GroupPic" & (a + 1).ToString).BackColor = Color.White
                        If Config.GrpDescrpGrid.Item("GroupSelected", a).Value = True Then
                            Me.Controls.Item("GroupPic" & (a + 1).ToString).BackColor = Color.LightGreen
                        Else
                            Me.Controls.Item("GroupPic" & (a + 1).ToString).BackColor = Color.White
                        End If
                    End If
                Next a
                ' Covers all 15 group pictures. Numbers above MaxGrp get the disabled image and
                ' have their Selected and Radio flags cleared in the grid. For example, with
                ' MaxGrp 10, pictures 11 to 15 are disabled.
                For b = 1 To 15
                    If b > Val(Config.MaxGrp.Text) Then
                        Me.Controls.Item("GroupPic" & Trim(Str(b))).BackgroundImage = My.Resources.LSGroupsDisabled
                        Me.Controls.Item("GroupPic" & Trim(Str(b))).BackColor = Color.White

                        Config.GrpDescrpGrid.Item("GroupSelected", b - 1).Value = False
                        Config.GrpDescrpGrid.Item("GroupRadio", b - 1).Value = False
                    Else
                        Me.Controls.Item("GroupPic" & Trim(Str(b))).BackgroundImage = My.Resources.LSGroups
                    End If
                Next
            End If


        Catch ex As Exception
            ' Any failure while reading or applying the file ends up here. The file number is
            ' closed so the next FreeFile call does not skip a handle that is still open.
            MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_GrpData.dat")
            FileClose(FNum)
        End Try


    End Sub


    Sub SaveGroups()
        Dim FNum As Integer = FreeFile()
        Try
            Dim Temp As String = ""


            FileOpen(FNum, DataDir & "CL_GrpData.Dat", OpenMode.Output, OpenAccess.Default, OpenShare.Shared)
            ' Writes the row count first, because LoadGroups reads it as the first field to size
            ' the grid.
            Write(FNum, Config.GrpDescrpGrid.RowCount)
            For i = 0 To Config.GrpDescrpGrid.RowCount - 1
                For j = 0 To Config.GrpDescrpGrid.Columns.Count - 1
                    ' Quotes become Chr(129) so the quote delimiters added by Write are not
                    ' confused with quotes in the cell text.
                    Temp = Replace(Config.GrpDescrpGrid.Item(j, i).Value, """", Chr(129))
                    ' Empty cells are written as "", so every cell still takes one field and the
                    ' fixed cell count in LoadGroups stays aligned.
                    If Temp = Nothing Then Temp = ""
                    Write(FNum, Temp)
                Next j
            Next i


            FileClose(FNum)


            ' The file is read back only after FileClose, so the full written content is what gets
            ' forwarded.
            If My.Computer.FileSystem.FileExists(DataDir & "CL_GrpData.Dat") Then


                ' The message header holds the name GrpData.Dat, this client's IP and data server
                ' port, each ending in a Chr(255) separator. The raw file content follows the
                ' header.
                Dim filedata As String() = {"GrpData.Dat", Chr(255), Config.MyIPCombo.Text, Chr(255), Config.DataServerPort.Text, Chr(255)}
                Temp = String.Concat(filedata)
                Dim data As Byte() = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_GrpData.Dat")
                ' Turns each file byte into one character with Chr, then appends the whole file to
                ' the header before the single TCP send.
                For i = 0 To data.Length - 1
                    Temp = Temp + Chr(data(i))
                Next
                Config.SendTCPClient2(Config.MainServerIP.Text, Config.MainServerPort.Text, Temp)


            End If
        Catch ex As Exception
            ' Write failures and send failures share this handler, so the message box cannot tell
            ' which step failed.
            FileClose(FNum)
            MsgBox("er is een fout opgetreden bij het opslaan of verzenden van het bestand CL_GrpData.dat")
        End Try


    End Sub


    Sub LoadConfig()
        Dim Temp As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim oldstartup As Boolean
        Dim FNum As Integer = FreeFile()

        If My.Computer.FileSystem.FileExists(DataDir & "CL_Config.Dat") Then
            Try
                FileOpen(FNum, DataDir & "CL_Config.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)


                ' The first field is the row count of the LT table grid. Each row then supplies
                ' two fields: an active flag and a description.
                Input(FNum, Temp)
                Config.LTTableGrid.RowCount = Val(Temp)


                'read active table data
                For i = 0 To Config.LTTableGrid.RowCount - 1
                    Input(FNum, Temp)
                    ' Parses a flag: any text containing FALSE, in any case, becomes False, and
                    ' everything else, including an empty field, becomes True. For example,
                    ' #FALSE# gives False.
                    If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                    Config.LTTableGrid.Item("LTTableActive", i).Value = CBool(Temp)


                    Input(FNum, Temp)
                    Temp = Replace(Temp, Chr(129), """")
                    Config.LTTableGrid.Item("LTTableDiscryption", i).Value = Temp
                Next


                'activate group if active
                For i = 0 To 7
                    GroupsActive(i) = Config.LTTableGrid.Item("LTTableActive", i).Value
                Next
                Config.SetButtonText()


                'rs232 port
                Input(FNum, Temp)
                ' Each RS232 row supplies three fields: an active flag, a description and a port
                ' name.
                Config.RS232Grid.RowCount = Val(Temp)
                For i = 0 To Config.RS232Grid.RowCount - 1
                    Input(FNum, Temp)
                    If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                    Config.RS232Grid.Item("RS232Active", i).Value = CBool(Temp)


                    Input(FNum, Temp)
                    Temp = Replace(Temp, Chr(129), """")
                    Config.RS232Grid.Item("RS232Discryption", i).Value = Temp


                    Input(FNum, Temp)
                    ' StartupFlag is forced to True while the port cell is set and then restored
                    ' to its earlier value. A port name not listed in RSPort is stored as empty.
                    oldstartup = StartupFlag
                    StartupFlag = True
                    If Config.RSPort.Items.Contains(Temp) Then
                        Config.RS232Grid.Item("RSPort", i).Value = Temp
                    Else
                        Config.RS232Grid.Item("RSPort", i).Value = ""
                    End If
                    StartupFlag = oldstartup
                Next


                'Read Sound info
                Input(FNum, Temp)
                Config.SoundsGrid.RowCount = Val(Temp)
                For i = 0 To Config.SoundsGrid.RowCount - 1
                    For j = 0 To Config.SoundsGrid.ColumnCount - 1
                        ' Sound grid columns 4 and 5 are not in the file and are skipped without
                        ' reading. Column 6 is parsed as a number with CDbl.
                        If j = 4 Or j = 5 Then
                        Else
                            Input(FNum, Temp)
                            Temp = Replace(Temp, Chr(129), """")
                            If j = 6 Then
                                Config.SoundsGrid.Item(j, i).Value = CDbl(Temp)
                            Else
                                Config.SoundsGrid.Item(j, i).Value = Temp
                            End If
                        End If
                    Next
                Next


                Input(FNum, Temp)
                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                Config.ResetMusic.Checked = CBool(Temp)


                Input(FNum, Temp)
                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                Config.TimeserverActive.Checked = CBool(Temp)


                Input(FNum, Temp)
                Config.OtherSoundsGrid.RowCount = Val(Temp)
                ' Both combo lists are cleared first, so loading again does not add the same names
                ' twice.
                Config.VoortoonCombo.Items.Clear()
                Config.CalVoortoonCombo.Items.Clear()
                For i = 0 To Config.OtherSoundsGrid.RowCount - 1
                    For j = 0 To Config.OtherSoundsGrid.ColumnCount - 1
                        ' Columns 3 and 4 of OtherSoundsGrid are skipped and column 5 is read as a
                        ' number. Names in column 0 other than empty and Muziek are added to both
                        ' prelude-tone combos.
                        If j = 3 Or j = 4 Then
                        Else
                            Input(FNum, Temp)
                            Temp = Replace(Temp, Chr(129), """")
                            If j = 5 Then
                                Config.OtherSoundsGrid.Item(j, i).Value = CDbl(Temp)
                            Else
                                Config.OtherSoundsGrid.Item(j, i).Value = Temp
                                If j = 0 And Not (Temp = Nothing) And Not (Temp = "Muziek") Then
                                    Config.VoortoonCombo.Items.Add(Temp)
                                    Config.CalVoortoonCombo.Items.Add(Temp)
                                End If
                            End If
                        End If
                    Next
                Next


                ' The file order follows the index 01 to 14, not the order of the controls. For
                ' each i, a CheckBoxInt control whose name ends in the two-digit i (such as 03 for
                ' i = 3) reads one flag. Any other number of matches for an index changes how many
                ' fields are read.
                For i = 1 To 14
                    For Each c As Object In Config.SlavesInt1GroupBox.Controls
                        If Microsoft.VisualBasic.Left(c.Name, 11) = "CheckBoxInt" Then
                            Dim CB As CheckBox = TryCast(c, CheckBox)
                            If Microsoft.VisualBasic.Right(c.name, 2) = Format(i, "00") Then ' Right deels String Format 2 getalen
                                Input(FNum, Temp)
                                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                                CB.Checked = CBool(Temp)


                            End If


                        End If
                    Next
                Next


                ' Same rule for the second slave group box, whose 14 flags follow those of the
                ' first box in the file.
                For i = 1 To 14
                    For Each c As Object In Config.SlavesInt2GroupBox.Controls
                        If Microsoft.VisualBasic.Left(c.Name, 11) = "CheckBoxInt" Then
                            Dim CB As CheckBox = TryCast(c, CheckBox)
                            If Microsoft.VisualBasic.Right(c.name, 2) = Format(i, "00") Then ' Right deels String Format 2 getalen
                                Input(FNum, Temp)
                                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                                CB.Checked = CBool(Temp)


                            End If


                        End If
                    Next
                Next


                Input(FNum, Temp)
                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                Config.DCFActive.Checked = CBool(Temp)


                Input(FNum, Temp)
                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                Config.VoorToonActive.Checked = CBool(Temp)


                Input(FNum, Temp)
                Config.VoortoonCombo.Text = Temp


                Input(FNum, Temp)
                If InStr(UCase(Temp), "FALSE") Then Temp = "False" Else Temp = "True"
                Config.CalVoorToonCheck.Checked = CBool(Temp)


                Input(FNum, Temp)
                Config.CalVoortoonCombo.Text = Temp


                ' MaxGrp and MaxLT come at the end of this file and overwrite any MaxGrp value set
                ' earlier by LoadGroups.
                Input(FNum, Temp)
                Config.MaxGrp.Text = Temp


                Input(FNum, Temp)
                Config.MaxLT.Text = Temp


                ' The last field is the server sound card text, kept in ServerSoundcardTxt.
                ' Nothing more is read after it.
                Input(FNum, Temp)
                ServerSoundcardTxt = Temp
                FileClose(FNum)

            Catch ex As Exception
                ' The file number is also closed when reading fails partway, so controls filled
                ' before the failure keep their new values.
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_Config.Dat")
                FileClose(FNum)
            End Try
        End If
    End Sub



End Class
