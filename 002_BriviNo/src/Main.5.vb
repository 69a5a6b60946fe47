' Saves two groups of client settings to text files in the data directory and loads them back,
' using VB's positional Write and Input file functions. SaveLestijden writes the lesson-time
' table, eight description texts and the year-calendar grid to CL_Lestijden.Dat, then sends the
' file's bytes to the main server; LoadLestijden fills the same targets again. SaveLocalSettings
' writes connection, audio and option fields to CL_Lokaal.Dat and copies two address pairs into
' the registry; LoadLocalSettings restores them. Each reader must take its fields in exactly the
' writer's order. Variables.StartupFlag links them: LoadLestijden sets it while filling the grid,
' and SaveLocalSettings does nothing while it is True.
Option Explicit On

Imports System.Management
Imports Microsoft.Win32
Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception in this method is swallowed, so a failed save also skips the upload without
    ''' notice.
    ''' </summary>
    Sub SaveLestijden()
        Try
            Dim tijd As DateTime
            Dim toekomst As DateTime
            Dim StringToWrite As String = ""
            Dim RS As Int32

            'Sla relevante Lestijden uitzonderingen op
            RS = FreeFile()
            ' Output mode recreates the file, so every save replaces the whole previous content.
            FileOpen(RS, Variables.DataDir & "CL_Lestijden.Dat", OpenMode.Output, OpenAccess.Default, OpenShare.Shared)

            Try
                ' 9 × 8 × 102 = 7344 table entries are written, and LoadLestijden reads back with
                ' the same three bounds, so a change to one loop set must be made to both.
                For W As Integer = 0 To 8
                    For V As Integer = 0 To 7 Step 1
                        For t As Integer = 0 To 101 Step 1
                            ' Write puts strings in double quotes, so an embedded quote would
                            ' split the field on reading; quotes are stored as Chr(129) and
                            ' LoadLestijden turns them back.
                            StringToWrite = Replace(Variables.LTGrp(W, V, t), Chr(34), Chr(129))
                            ' A String compared with Nothing is also equal for "", so this makes
                            ' sure Write always gets a real string.
                            If StringToWrite = Nothing Then StringToWrite = ""
                            Write(RS, StringToWrite)
                        Next t
                    Next V
                Next W

                'dan de teksten
                StringToWrite = Replace(Config.LTDescr1.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr2.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr3.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr4.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr5.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr6.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr7.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)
                StringToWrite = Replace(Config.LTDescr8.Text, Chr(34), Chr(129))
                If StringToWrite = Nothing Then StringToWrite = ""
                Write(RS, StringToWrite)

                'en tenslotte de datums in het jaarkalender overzichtstabel
                Write(RS, YearCalender.YearDateGrid.RowCount.ToString)
                For W As Integer = 0 To YearCalender.YearDateGrid.RowCount - 1 Step 1
                    For V As Integer = 0 To 2 Step 1
                        ' Item takes (column, row), so V walks the three columns of row W.
                        StringToWrite = Replace(YearCalender.YearDateGrid.Item(V, W).Value, Chr(34), Chr(129))
                        If StringToWrite = Nothing Then StringToWrite = ""
                        Write(RS, StringToWrite)
                    Next V
                Next W

            Finally
                ' Finally closes the file number even if a Write fails; the exception then reaches
                ' the outer Catch and the upload is skipped.
                FileClose(RS)
            End Try

            ' Waits about half a second while still handling window messages, so the form keeps
            ' responding.
            tijd = Now()
            toekomst = tijd.AddMilliseconds(500)
            While toekomst > Now()
                Application.DoEvents()
            End While


            If My.Computer.FileSystem.FileExists(Variables.DataDir & "CL_Lestijden.Dat") Then
                ' hier even de tekst file sturen naar de server
                StringToWrite = "Lestijden.Dat" & Chr(255) & Config.MyIPCombo.Text & Chr(255) & Config.DataServerPort.Text & Chr(255)

                Dim FileBytes() As Byte = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "CL_Lestijden.Dat")
                For b As Integer = 0 To FileBytes.Length - 1
                    ' Each byte is appended as one character built with Chr.
                    StringToWrite += Chr(FileBytes(b))
                Next
                ' The whole message is handed to SendTCPClient2 together with the main server
                ' address and port from the Config form.
                Config.SendTCPClient2(Config.MainServerIP.Text, Config.MainServerPort.Text, StringToWrite)
            End If

            ' A second half-second pause after sending, again pumping messages.
            tijd = Now()
                toekomst = tijd.AddMilliseconds(500)

            While toekomst > Now()
                Application.DoEvents()
            End While


        Catch ex As Exception

        End Try
    End Sub

    Sub LoadLestijden()
        Dim ConfigLine As String = ""
        Dim FirstLoadFlag As Boolean
        Dim RS As Int32

        RS = FreeFile()
        ' The caller's StartupFlag is kept so it can be put back after the grid is filled, on
        ' success and on error alike.
        FirstLoadFlag = Variables.StartupFlag


        Try
            ' If the file is missing, the table, the texts and the grid stay as they are.
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "CL_Lestijden.Dat") Then
                'laad de nodige bestanden.
                Try
                    FileOpen(RS, Variables.DataDir & "CL_Lestijden.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)

                    For W As Integer = 0 To 8
                        For V As Integer = 0 To 7 Step 1
                            For t As Integer = 0 To 101 Step 1
                                ' Each Input returns the next quoted field in the order
                                ' SaveLestijden wrote it; Chr(129) is turned back into a double
                                ' quote.
                                Input(RS, ConfigLine)
                                ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                                ' Trim removes leading and trailing spaces from the stored table
                                ' entries; the description texts and grid cells below are not
                                ' trimmed.
                                Variables.LTGrp(W, V, t) = Trim(ConfigLine)
                            Next t
                        Next V
                    Next W

                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr1.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr2.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr3.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr4.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr5.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr6.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr7.Text = ConfigLine
                    Input(RS, ConfigLine)
                    ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                    Config.LTDescr8.Text = ConfigLine

                    ' StartupFlag is True while the grid is resized and filled, so
                    ' SaveLocalSettings returns at once during this time.
                    Variables.StartupFlag = True
                    Input(RS, ConfigLine)
                    ' Val turns the stored count into a number; a field that is not a number gives
                    ' 0, so no grid rows are read.
                    YearCalender.YearDateGrid.RowCount = Val(ConfigLine)
                    'Lees het Data Grid op dezelfde manier in.
                    For W As Integer = 0 To YearCalender.YearDateGrid.RowCount - 1 Step 1
                        For V As Integer = 0 To 2 Step 1
                            Input(RS, ConfigLine)
                            ConfigLine = Replace(ConfigLine, Chr(129), Chr(34))
                            YearCalender.YearDateGrid.Item(V, W).Value = ConfigLine
                        Next V
                    Next W

                    FileClose(RS)
                    Variables.StartupFlag = FirstLoadFlag
                Catch
                    ' On a read error, for example a file shorter than expected, the values read
                    ' so far stay applied and the rest keep their old content.
                    FileClose(RS)
                    Variables.StartupFlag = FirstLoadFlag
                    ' er is een fout opgetreden met het bestand, bestand niet gebruiken 
                End Try

            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns at once while StartupFlag is True, so filling the controls during a load does not
    ''' write the settings back.
    ''' </summary>
    Sub SaveLocalSettings()
        If Variables.StartupFlag = True Then Exit Sub

        Try
            Dim ConfigLine As String
            Dim RS As Int32

            ConfigLine = ""
            RS = FreeFile()

            Try
                FileOpen(RS, Variables.DataDir & "CL_Lokaal.Dat", OpenMode.Output, OpenAccess.Default, OpenShare.Shared)

                ' Eighteen fields in this order; LoadLocalSettings reads them by position, so
                ' adding or moving one means changing both methods.
                Write(RS, Config.MainServerIP.Text)
                Write(RS, Config.MainServerPort.Text)
                ' Write stores Booleans as #TRUE# or #FALSE#.
                Write(RS, Config.MuteLT.Checked)
                Write(RS, Config.OrganisationName.Text)
                Write(RS, Config.ClientClockSync.Checked)
                Write(RS, Config.DataServerPort.Text)
                Write(RS, Config.MyIPCombo.Text)
                Write(RS, Config.LTGroupsSwitch.Checked)

                Write(RS, Config.cbInDevice1.Text)
                Write(RS, Config.cbInDevice2.Text)
                Write(RS, Config.cbClientProto1.Text)
                Write(RS, Config.cbClientProto2.Text)
                Write(RS, Config.AudioCodec.Text)
                Write(RS, Config.AudioRate.Text)
                Write(RS, Config.USBComMic.Text)
                Write(RS, Config.AutoDisconCheck.Checked)
                ' Str puts a leading space before positive numbers; Val ignores it on loading.
                Write(RS, Str(Config.AutoDisconTime.Value))
                Write(RS, Config.ClientSoundCardsCombo.Text)
            Catch ex As Exception
                ' After the message, Exit Sub still runs Finally to close the file, but the
                ' registry values are not updated.
                MsgBox(ex.Message)
                Exit Sub
            Finally
                FileClose(RS)
            End Try

            'schrijf dezelfde parameters weg in het registry
            Try
                ' Each value is stored as "address:port" under the same key.
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "CLIENTDATA", Config.MyIPCombo.Text & ":" & Config.DataServerPort.Text)
                My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "SERVERDATA", Config.MainServerIP.Text & ":" & Config.MainServerPort.Text)
            Catch ex As Exception

            End Try


        Catch ex As Exception

        End Try
    End Sub

    Sub LoadLocalSettings()
        Dim ConfigLine As String = ""
        Dim RS As Int32

        ConfigLine = ""
        ' The file number is taken before the existence check; when no file exists it is not used
        ' and the controls stay unchanged.
        RS = FreeFile()

        'eerst_ kijken of er wel een bestandje lokaal.dat is
        If My.Computer.FileSystem.FileExists(Variables.DataDir & "CL_Lokaal.Dat") Then
            Try
                FileOpen(RS, Variables.DataDir & "CL_Lokaal.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)

                Input(RS, ConfigLine)
                Config.MainServerIP.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.MainServerPort.Text = ConfigLine
                Input(RS, ConfigLine)
                ' Any value containing FALSE in any case unchecks the box; anything else, the
                ' empty string included, checks it. The string is converted implicitly when
                ' assigned to Checked.
                If InStr(UCase(ConfigLine), "FALSE") <> 0 Then ConfigLine = "False" Else ConfigLine = "True"
                Config.MuteLT.Checked = ConfigLine
                Input(RS, ConfigLine)
                Config.OrganisationName.Text = ConfigLine
                Input(RS, ConfigLine)
                If InStr(UCase(ConfigLine), "FALSE") <> 0 Then ConfigLine = "False" Else ConfigLine = "True"
                Config.ClientClockSync.Checked = ConfigLine
                Input(RS, ConfigLine)
                Config.DataServerPort.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.MyIPCombo.Text = ConfigLine
                Input(RS, ConfigLine)
                If InStr(UCase(ConfigLine), "FALSE") <> 0 Then ConfigLine = "False" Else ConfigLine = "True"
                Config.LTGroupsSwitch.Checked = ConfigLine

                Input(RS, ConfigLine)
                Config.cbInDevice1.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.cbInDevice2.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.cbClientProto1.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.cbClientProto2.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.AudioCodec.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.AudioRate.Text = ConfigLine
                Input(RS, ConfigLine)
                Config.USBComMic.Text = ConfigLine
                Input(RS, ConfigLine)
                ' Only the exact text "#FALSE#" unchecks this box; every other value checks it.
                If ConfigLine = "#FALSE#" Then Config.AutoDisconCheck.Checked = False Else Config.AutoDisconCheck.Checked = True
                Input(RS, ConfigLine)
                ' Val gives 0 for text that is not a number.
                Config.AutoDisconTime.Value = Val(ConfigLine)
                Input(RS, ConfigLine)
                ' An empty stored value selects the first entry of the list instead of setting its
                ' text.
                If ConfigLine = "" Then Config.ClientSoundCardsCombo.SelectedIndex = 0 Else Config.ClientSoundCardsCombo.Text = ConfigLine

                FileClose(RS)
            Catch ex As Exception
                ' On any error the fields read before the failure stay applied, and the file is
                ' closed.
                MsgBox("er is een fout opgetreden bij het verwerken van het bestand CL_Lokaal.dat")
                FileClose(RS)
            End Try
        End If

    End Sub

End Class
