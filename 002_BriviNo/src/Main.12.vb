' Builds the startup state of the main window and the shared Config form in one load handler, then
' numbers the room rows of the room grid in BuildABRows. The load handler works in a fixed order.
' It sizes the window, converts custom sounds and reads the data directory and server settings
' from the registry. It then lays out the room and group pictures, creates the grid columns and
' default rows, and waits for a usable network address. After listing serial ports and audio input
' devices, it calls the loaders that fill the grids from stored settings. Only then does it start
' the data server, timers and background workers. StartupFlag is held True from the audio setup
' until those loaders and the server start have run, and it is cleared before the final display
' refresh.
Imports System.IO
Imports System.Management
Imports VCProX

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sizes the window to the primary screen. The marker file TestStartup.txt in the program
        ' folder chooses between full-screen placement at the origin and a window capped at 1280
        ' by 768.
        Me.Height = My.Computer.Screen.Bounds.Height
        Me.Width = My.Computer.Screen.Bounds.Width

        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TestStartup.txt") = False Then
            Me.Location = New Point(0, 0)
            ' In Windows Forms a MaximumSize of 0 by 0 means there is no maximum, so the
            ' screen-sized window is not clipped.
            Me.MaximumSize = New System.Drawing.Size(0, 0)
        Else
            Me.MaximumSize = New System.Drawing.Size(1280, 768)
        End If

        Dim myFiles As String()
        Dim objFile As String

        Dim filename As String

        ' The custom sounds folder is created first, so the existence check after it passes
        ' whenever creation succeeded.
        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Geluiden\Aangepaste Geluiden\") = False Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "\Geluiden\Aangepaste Geluiden\")
        End If

        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\Geluiden\Aangepaste Geluiden\") = True Then
            ' Path.Combine keeps the paths native (Lame.exe gets them as they are).
            myFiles = Directory.GetFiles(Path.Combine(Application.StartupPath, "Geluiden", "Aangepaste Geluiden"))

            For Each objFile In myFiles
                ' LCase makes the extension test case-insensitive, so a name ending in .WAV is
                ' converted too.
                If LCase(Strings.Right(objFile, 4)) = ".wav" Then
                    ConvertWavToMP3(objFile)

                    ' RenameFile takes a bare file name, not a path.
                    filename = Path.GetFileName(objFile)

                    ' RenameFile throws when the target already exists, so a leftover copy from an
                    ' earlier run is deleted first.
                    If My.Computer.FileSystem.FileExists(objFile & "org") = True Then
                        My.Computer.FileSystem.DeleteFile(objFile & "org")
                    End If

                    ' Example: bell.wav becomes bell.wavorg. Its last four characters are then
                    ' vorg, so the next start skips it and the same file is not converted again.
                    My.Computer.FileSystem.RenameFile(objFile, filename & "org")
                End If
            Next
        End If

        ' When BackupDir.txt is absent, LastBackupDir keeps whatever value it already had.
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\BackupDir.txt") = True Then
            LastBackupDir = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\BackupDir.txt")
        End If

        GetAllSoundcards()

        Config.LestijdGrid.DoubleBuffered(True)
        Config.LokalenGrid.DoubleBuffered(True)

        ' Turning off the cross-thread check lets the background workers set up below touch
        ' controls directly instead of raising an exception.
        CheckForIllegalCrossThreadCalls = False

        PlayMP3.InitializeBackgroundWorker()
        PlayMP3_2.InitializeBackgroundWorker_2()

        DemoMode = True

        Dim DataDir As String

        ' GetValue returns Nothing when the value is missing. In VB, comparing a String with
        ' Nothing treats Nothing as an empty string, so an empty stored value also falls back to
        ' the program folder.
        DataDir = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8PLUS\Registration", "DATADIR_CLIENT", Nothing)

        If DataDir <> Nothing Then
            If My.Computer.FileSystem.DirectoryExists(DataDir) = True Then
                ' The trailing backslash lets later code append file names directly.
                Variables.DataDir = DataDir & "\"
            Else
                MsgBox("De data directory is beschadigd of verwijderd." & vbCrLf & "De applicatie map wordt ingesteld als data directory.", MsgBoxStyle.OkOnly, "Mededeling")

                Try
                    ' Writing under HKEY_CLASSES_ROOT can be refused without administrator rights.
                    ' The error is only shown, and the program folder is used for this session
                    ' either way.
                    My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8PLUS\Registration", "DATADIR_CLIENT", My.Application.Info.DirectoryPath)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                Variables.DataDir = My.Application.Info.DirectoryPath & "\"
            End If
        Else
            Variables.DataDir = My.Application.Info.DirectoryPath & "\"

        End If

        Dim InterfaceType As String

        Dim k As Integer
        Dim GroepPicLeft As Integer
        Dim LokPicLeft As Integer
        Dim PicturePosition As Integer

        Dim DeviceNumber As Integer

        Dim objDevice
        Dim objSearch As ManagementObjectSearcher
        Dim strName As String

        Dim ServerInfo() As String
        Dim SettingInfo As String

        Dim ip As System.Net.IPAddress
        Dim ipHostInfo As System.Net.IPHostEntry
        Dim HostName As String
        Dim MyIPComboFound As Integer
        Dim wa00 As Integer
        Dim GroepRow As Integer

        ServerInfo = Nothing

        Try
            ' SERVERDATA holds ip:port. A missing value or one without a colon leaves Split with a
            ' single element, so reading index 1 throws and the empty Catch skips the port while
            ' keeping any address already set.
            ServerInfo = Split((My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "SERVERDATA", Nothing)), ":")

            If IsIpValid(ServerInfo(0)) = True Then
                Config.MainServerIP.Text = ServerInfo(0)
            End If

            ' Val reads only the leading digits, so 8000x gives 8000 and text without digits gives
            ' 0, which IsPortValid then judges.
            If IsPortValid(Val(ServerInfo(1))) = True Then
                Config.MainServerPort.Text = ServerInfo(1)
            End If
        Catch ex As Exception
        End Try

        Config.UserGrid.RowCount = 5

        InterfaceType = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "INTERFACE_TYPE", Nothing)
        ' Only the exact text NETWERK selects the network interface; any other value, including a
        ' missing one, selects the serial interface.
        If InterfaceType = "NETWERK" Then
            Config.NetwerkRadio.Checked = True
        Else
            Config.SerieleRadio.Checked = True
        End If

        GroepPicLeft = 0
        LokPicLeft = 0
        PicturePosition = 0

        GroepPicLeft = Me.GroupPic1.Left
        LokPicLeft = Me.GroupPic15.Left

        ' The step is the distance from the first to the fifteenth group picture split into 14
        ' parts and rounded to an Integer; for example, lefts of 10 and 710 give 50. It is
        ' computed before the loop moves any picture, so moving GroupPic15 does not change it.
        PicturePosition = (LokPicLeft - GroepPicLeft) / 14

        ' Each pass places item k+1 one step right of item k. LokPic1 anchors rooms 2 to 15,
        ' LokPic16 anchors rooms 17 to 30, and GroupPic1 anchors groups 2 to 15, with each name
        ' label following its picture. The order matters because each position builds on the one
        ' just set.
        For k = 1 To 14
            Me.Controls.Item("LokPic" & Trim(Str(k + 1))).Left = Me.Controls.Item("LokPic" & Trim(Str(k))).Left + PicturePosition
            Me.Controls.Item("Loknm" & Trim(Str(k + 1))).Left = Me.Controls.Item("Loknm" & Trim(Str(k))).Left + PicturePosition
            Me.Controls.Item("LokPic" & Trim(Str(k + 16))).Left = Me.Controls.Item("LokPic" & Trim(Str(k + 15))).Left + PicturePosition
            Me.Controls.Item("Loknm" & Trim(Str(k + 16))).Left = Me.Controls.Item("Loknm" & Trim(Str(k + 15))).Left + PicturePosition

            Me.Controls.Item("GroupPic" & Trim(Str(k + 1))).Left = Me.Controls.Item("GroupPic" & Trim(Str(k))).Left + PicturePosition
            Me.Controls.Item("Groupnm" & Trim(Str(k + 1))).Left = Me.Controls.Item("Groupnm" & Trim(Str(k))).Left + PicturePosition

        Next

        ' Matching by name prefix among the form's direct children gives every room picture
        ' Classroom_Click and every group picture Group_Click without listing them.
        For Each ctrl As Object In Me.Controls
            If Strings.Left(ctrl.Name, 6) = "LokPic" Then
                AddHandler CType(ctrl, Control).MouseClick, AddressOf Classroom_Click
            End If

            If Strings.Left(ctrl.Name, 8) = "GroupPic" Then
                AddHandler CType(ctrl, Control).MouseClick, AddressOf Group_Click
            End If
        Next

        k = 1
        ' One check box column is added per LT up to Config.MaxLT. Headers repeat 1 to 8 while
        ' names stay unique: with 16 columns the headers read LT 1 to LT 8 twice and the names run
        ' LT1 to LT16.
        For Faderbalk As Integer = 1 To Val(Config.MaxLT.Text)
            Dim column As New DataGridViewCheckBoxColumn

            column.HeaderText = "LT " & k.ToString
            column.Name = "LT" & Faderbalk.ToString
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Resizable = DataGridViewTriState.NotSet
            column.Width = 40
            column.DefaultCellStyle.BackColor = Color.LightGreen
            Config.LokalenGrid.Columns.Add(column)

            k = k + 1
            If k > 8 Then
                k = 1
            End If
        Next Faderbalk

        ' The column blocks follow in fixed order: groups, then 16 inputs, 4 microphones and 3 BHV
        ' columns, each in its own colour. The index of a later column in LokalenGrid therefore
        ' shifts with MaxLT and MaxGrp.
        For Faderbalk As Integer = 1 To Val(Config.MaxGrp.Text)
            Dim column As New DataGridViewCheckBoxColumn

            column.HeaderText = "GRP " & Faderbalk.ToString
            column.Name = "Group" & Faderbalk.ToString
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Resizable = DataGridViewTriState.NotSet
            column.Width = 40
            column.DefaultCellStyle.BackColor = Color.Yellow
            Config.LokalenGrid.Columns.Add(column)
        Next Faderbalk

        For Faderbalk As Integer = 1 To 16
            Dim column As New DataGridViewCheckBoxColumn

            column.HeaderText = "INP " & Faderbalk.ToString
            column.Name = "Input" & Faderbalk.ToString
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Resizable = DataGridViewTriState.NotSet
            column.Width = 40
            column.DefaultCellStyle.BackColor = Color.LightBlue
            Config.LokalenGrid.Columns.Add(column)
        Next Faderbalk

        For Faderbalk As Integer = 1 To 4
            Dim column As New DataGridViewCheckBoxColumn

            column.HeaderText = "MIC " & Faderbalk.ToString
            column.Name = "Mic" & Faderbalk.ToString
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Resizable = DataGridViewTriState.NotSet
            column.Width = 40
            column.DefaultCellStyle.BackColor = Color.LightCoral

            Config.LokalenGrid.Columns.Add(column)
        Next Faderbalk

        For Faderbalk As Integer = 1 To 3
            Dim column As New DataGridViewCheckBoxColumn

            column.HeaderText = "BHV " & Faderbalk.ToString
            column.Name = "Bhv" & Faderbalk.ToString
            column.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            column.SortMode = DataGridViewColumnSortMode.NotSortable
            column.Resizable = DataGridViewTriState.NotSet
            column.Width = 45
            column.DefaultCellStyle.BackColor = Color.Orange
            Config.LokalenGrid.Columns.Add(column)
        Next Faderbalk

        ' Each array stores the designer size and position of one button, in the order width,
        ' height, left, top.
        MusicButtonLocatie(0) = MusicButton.Width
        MusicButtonLocatie(1) = MusicButton.Height
        MusicButtonLocatie(2) = MusicButton.Left
        MusicButtonLocatie(3) = MusicButton.Top

        AlarmButtonLocatie(0) = AlarmButton.Width
        AlarmButtonLocatie(1) = AlarmButton.Height
        AlarmButtonLocatie(2) = AlarmButton.Left
        AlarmButtonLocatie(3) = AlarmButton.Top

        CallButtonLocatie(0) = CallButton.Width
        CallButtonLocatie(1) = CallButton.Height
        CallButtonLocatie(2) = CallButton.Left
        CallButtonLocatie(3) = CallButton.Top

        DisconButtonLocatie(0) = CalamiteitenButton.Width
        DisconButtonLocatie(1) = CalamiteitenButton.Height
        DisconButtonLocatie(2) = CalamiteitenButton.Left
        DisconButtonLocatie(3) = CalamiteitenButton.Top

        ConfigButtonLocatie(0) = ConfigButton.Width
        ConfigButtonLocatie(1) = ConfigButton.Height
        ConfigButtonLocatie(2) = ConfigButton.Left
        ConfigButtonLocatie(3) = ConfigButton.Top

        InfoButtonLocatie(0) = ManLtButton.Width
        InfoButtonLocatie(1) = ManLtButton.Height
        InfoButtonLocatie(2) = ManLtButton.Left
        InfoButtonLocatie(3) = ManLtButton.Top

        DeselectButtonLocatie(0) = DeselectButton.Width
        DeselectButtonLocatie(1) = DeselectButton.Height
        DeselectButtonLocatie(2) = DeselectButton.Left
        DeselectButtonLocatie(3) = DeselectButton.Top

        CloseButtonLocatie(0) = MinimizeButton.Width
        CloseButtonLocatie(1) = MinimizeButton.Height
        CloseButtonLocatie(2) = MinimizeButton.Left
        CloseButtonLocatie(3) = MinimizeButton.Top

        Config.LTTableGrid.RowCount = 8

        For wa00 = 0 To 7
            Config.LTTableGrid.Item("LTTableDiscryption", wa00).Value = "Lestijdgroep " & (wa00 + 1).ToString
        Next

        Config.ClientGrid.RowCount = 4

        ' Both streaming interfaces get default ports and labels here, written before
        ' LoadAudioStreaming runs further down.
        Config.AudioStreamingGrid.RowCount = 2
        Config.AudioStreamingGrid.Item("AudioIntDataPort", 0).Value = "44000"
        Config.AudioStreamingGrid.Item("AudioIntDataPort", 1).Value = "44000"

        Config.AudioStreamingGrid.Item("AudioIntAudioPort", 0).Value = "3030"
        Config.AudioStreamingGrid.Item("AudioIntAudioPort", 1).Value = "3030"

        Config.AudioStreamingGrid.Item("InterfaceNumber", 0).Value = "Interface 1"
        Config.AudioStreamingGrid.Item("InterfaceNumber", 1).Value = "Interface 2"

        For GroepRow = 0 To Config.LTTableGrid.RowCount - 1
            Config.LTTableGrid.Item("LTTableNr", GroepRow).Value = (GroepRow + 1).ToString
        Next

        ' BuildABRows sets the row count and the NrCol numbers that the description pass and
        ' ShowABRows below read.
        BuildABRows()
        Dim Ngrp As Integer
        Dim wa As Integer

        ' This pass overwrites every description with the row number, including the VTR that
        ' BuildABRows sets. Rows ending in 9 get VTR back; only the inserted rows can end in 9, since
        ' BuildABRows' wc stops at 8.
        For wa = 0 To Config.LokalenGrid.RowCount - 1
            Config.LokalenGrid.Item("DescriptionCol", wa).Value = Config.LokalenGrid.Item("NrCol", wa).Value
            If Strings.Right(CStr(Config.LokalenGrid.Item(0, wa).Value), 1) = "9" Then
                Config.LokalenGrid.Item("DescriptionCol", wa).Value = "VTR"
            End If
        Next

        ShowABRows()

        ' Fifteen group rows are numbered 1 to 15 with empty descriptions before LoadGroups runs.
        Config.GrpDescrpGrid.RowCount = 15

        For wa = 0 To Config.GrpDescrpGrid.RowCount - 1
            Config.GrpDescrpGrid.Item("GrNrs", wa).Value = (wa + 1).ToString
            Config.GrpDescrpGrid.Item("GrpDescr", wa).Value = ""

        Next

        LoadABGrid()
        LoadGroups()

        ' wa counts retries while only the loopback address is known, and wa00 counts retries
        ' after a host lookup failure. Each retry waits one second.
        wa = 10
        wa00 = 20

        While 1
            Try
                HostName = System.Net.Dns.GetHostName()
                ipHostInfo = System.Net.Dns.GetHostEntry(HostName)

                For Each ip In ipHostInfo.AddressList

                    ' Contains keeps an address from being added twice, since the loop can run
                    ' again on each retry.
                    If IsIpValid(ip.ToString) And Not Config.MyIPCombo.Items.Contains(ip.ToString) Then
                        Config.MyIPCombo.Items.Add(ip.ToString)
                    End If
                Next
                ' When no valid address was added, the combo is empty and this line throws, so
                ' that case also counts as a failed attempt.
                Config.MyIPCombo.SelectedIndex = 0
            Catch nh As Exception
                ' After each failure the loop waits a second and starts over. Once wa00 reaches 0,
                ' it goes on to read the stored client settings with whatever the combo holds.
                wa00 = wa00 - 1
                WaitDoevents(1000)
                If wa00 > 0 Then
                    Continue While
                End If

            End Try

            Try
                ' CLIENTDATA holds this client's own ip:port, and the same single-element Split
                ' rule as for SERVERDATA applies.
                ServerInfo = Split((My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "CLIENTDATA", Nothing)), ":")

                If IsIpValid(ServerInfo(0)) = True Then
                    Config.MyIPCombo.Text = ServerInfo(0)
                End If

                If IsPortValid(Val(ServerInfo(1))) = True Then
                    Config.DataServerPort.Text = ServerInfo(1)
                End If

                CurrentIP = ServerInfo(0)

            Catch ex As Exception
                REM Geen registry informatie gevonden
            End Try
            ' FindString matches by prefix and returns -1 when nothing matches.
            MyIPComboFound = Config.MyIPCombo.FindString("127.0.0.1")
            ' Keeps waiting, up to ten more one-second rounds, while the combo holds only the
            ' loopback address but a different address is stored, as when the network is not up
            ' yet at boot. Otherwise the loop ends.
            If Config.MyIPCombo.Items.Count = 1 And MyIPComboFound <> -1 And ServerInfo(0) <> "127.0.0.1" And wa > 0 Then
                wa = wa - 1
                WaitDoevents(1000)
            Else
                Exit While
            End If

        End While

        Config.RS232Grid.RowCount = 2

        ' Device is indexed by COM port number, so the combo below lists ports in ascending order.
        Dim Device(0 To 255) As String

        objSearch = New ManagementObjectSearcher("SELECT *From Win32_PnPEntity")

        ' Only ports that exist get a caption, and the Plug and Play list is fetched again for
        ' each port found.
        For n As Integer = 255 To 1 Step -1
            If My.Computer.Ports.SerialPortNames.Contains("COM" & Trim(Str(n))) = True Then
                For Each objDevice In objSearch.Get()
                    strName = objDevice("Caption")
                    ' The lookahead (?!\d) stops COM1 from matching a caption that names COM10. If
                    ' several captions match, the last one read wins.
                    If strName IsNot Nothing AndAlso Regex.IsMatch(strName, "COM" & n.ToString & "(?!\d)", RegexOptions.IgnoreCase) Then
                        Device(n) = "COM" + n.ToString + "    " + strName
                    End If
                Next
            End If
        Next n

        REM Mogelijke waarden voor RS232 cobo
        Config.USBComMic.Items.Add("")

        ' Empty entries compare equal to Nothing and are skipped, so only matched ports follow the
        ' blank first item.
        For DeviceNumber = 1 To 255
            If Device(DeviceNumber) <> Nothing Then
                Config.USBComMic.Items.Add(Device(DeviceNumber))
            End If
        Next

        Config.Int1InputsGrid.RowCount = 8
        Config.Int2InputsGrid.RowCount = 8

        ' Every input contact on both interfaces defaults to NO before LoadInputs runs.
        For wa00 = 0 To 7
            Config.Int1InputsGrid.Item("Int1ContactType", wa00).Value = "NO"
            Config.Int2InputsGrid.Item("Int2ContactType", wa00).Value = "NO"
        Next

        Config.SoundsGrid.RowCount = 8

        ' Fourteen passes build the sound choices: indexes 0 to 9 give Toon 1 to Toon 10, index 10
        ' gives Voortoon, and 11 to 13 give Alarm 1 to Alarm 3. Only the first eight also fill a
        ' grid row with its number and volume 0.5.
        For wa00 = 0 To 13
            If wa00 < 8 Then
                Config.SoundsGrid.Item("LTGrpNmb", wa00).Value = (wa00 + 1).ToString
            End If

            If wa00 < 10 Then
                Config.SoundsCombo.Items.Add("Toon " & (wa00 + 1).ToString)
            ElseIf wa00 = 10 Then
                Config.SoundsCombo.Items.Add("Voortoon")
            Else
                Config.SoundsCombo.Items.Add("Alarm " & (wa00 - 10).ToString)
            End If

            If wa00 < 8 Then
                Config.SoundsGrid.Item("RS232Volume", wa00).Value = 0.5
            End If
        Next

        ' The 14 descriptions line up by position with the 14 sound items above; the defaults
        ' below pair Toon 2, the second item, with the second description.
        ToonDescription.Add("440Hz 2sec")
        ToonDescription.Add("440Hz 3sec")
        ToonDescription.Add("440Hz 4sec")
        ToonDescription.Add("440Hz 5sec")
        ToonDescription.Add("Gong 2 tone HL")
        ToonDescription.Add("Gong 4 tone HL")
        ToonDescription.Add("Gong 4 tone LH")
        ToonDescription.Add("Gong 2 toons")
        ToonDescription.Add("Gong 4 toons")
        ToonDescription.Add("Gong 4 LH")
        ToonDescription.Add("NS")
        ToonDescription.Add("SlowWhoop")
        ToonDescription.Add("BHV alarm")
        ToonDescription.Add("Cis Gis Alarm")

        For wa00 = 0 To 7
            Config.SoundsGrid.Item("SoundsCombo", wa00).Value = "Toon 2"
            Config.SoundsGrid.Item("SoundDescryption", wa00).Value = "440Hz 3sec"
        Next

        Config.OtherSoundsGrid.RowCount = 8

        ' This combo starts with a blank item, so its sound items sit one index later than in
        ' SoundsCombo.
        Config.OtherSoundCombo.Items.Add("")

        For wa00 = 0 To 13
            If wa00 < 10 Then
                Config.OtherSoundCombo.Items.Add("Toon " & (wa00 + 1).ToString)
            ElseIf wa00 = 10 Then
                Config.OtherSoundCombo.Items.Add("Voortoon")
            Else
                Config.OtherSoundCombo.Items.Add("Alarm " & (wa00 - 10).ToString)
            End If

            If wa00 < 8 Then
                Config.OtherSoundsGrid.Item("OtherSoundVolume", wa00).Value = 0.5
            End If
        Next

        Config.OtherSoundsGrid.Item("OtherSoundDescription", 0).Value = "Muziek"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 1).Value = "Omroep"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 2).Value = "Calamiteiten omroep"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 3).Value = "Ontruiming"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 4).Value = "Stil alarm"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 5).Value = "BHV 1"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 6).Value = "BHV 2"
        Config.OtherSoundsGrid.Item("OtherSoundDescription", 7).Value = "BHV 3"

        Config.VoortoonCombo.Items.Clear()
        Config.CalVoortoonCombo.Items.Clear()

        ' Both pre-tone combos list every other-sound description except Muziek, giving seven
        ' items.
        For wa00 = 0 To Config.OtherSoundsGrid.RowCount - 1
            If Config.OtherSoundsGrid.Item("OtherSoundDescription", wa00).Value <> "Muziek" Then
                Config.VoortoonCombo.Items.Add(Config.OtherSoundsGrid.Item("OtherSoundDescription", wa00).Value)
                Config.CalVoortoonCombo.Items.Add(Config.OtherSoundsGrid.Item("OtherSoundDescription", wa00).Value)
            End If
        Next

        Try
            Try
                ' The device list is filled for both input boxes. Setting SelectedIndex to 0
                ' throws when no device exists, and the inner Catch lets the setup below continue.
                For n2 As Integer = 0 To Config.waveIn.GetDeviceCount() - 1
                    Config.cbInDevice1.Items.Add(Config.waveIn.GetDeviceName((n2)))
                    Config.cbInDevice2.Items.Add(Config.waveIn.GetDeviceName((n2)))
                Next n2

                Config.cbInDevice1.SelectedIndex = 0
                Config.cbInDevice2.SelectedIndex = 0
            Catch ex As Exception
            End Try

            StartupFlag = True

            Config.AudioRate.SelectedIndex = 3
            Config.AudioCodec.SelectedIndex = 3

            Config.cbClientProto1.SelectedIndex = 1
            Config.cbClientProto2.SelectedIndex = 1

            Config.ipClient1.StreamingMode = unaStreamingMode.smTCP
            Config.ipClient2.StreamingMode = unaStreamingMode.smTCP

            ' Chains the wave input into codec1, and codec1 into both IP clients.
            Config.SetLink(Config.waveIn.GetOcx, Config.codec1.GetOcx)
            Config.SetLink(Config.codec1.GetOcx, Config.ipClient1.GetOcx)
            Config.SetLink(Config.codec1.GetOcx, Config.ipClient2.GetOcx)
        Catch alles As Exception
            REM Geen sound blaster
        End Try

        ' Rate and codec are set again when no input device is shown, so they hold their defaults
        ' even if the block above stopped before reaching them.
        If Config.cbInDevice1.Text = "" Then
            Config.AudioRate.SelectedIndex = 3
            Config.AudioCodec.SelectedIndex = 3
        End If

        Dim cbText1 As String
        Dim cbText2 As String
        Dim a00 As Integer

        Try
            ' Rebuilds both lists when their length differs from the device count, keeping the
            ' chosen text and falling back to the first device when that text is empty.
            If Config.waveIn.GetDeviceCount() <> Config.cbInDevice1.Items.Count Then
                cbText1 = Config.cbInDevice1.Text
                cbText2 = Config.cbInDevice2.Text

                Config.cbInDevice1.Items.Clear()
                Config.cbInDevice2.Items.Clear()

                For i As Integer = 0 To Config.waveIn.GetDeviceCount() - 1

                    a00 = Config.waveIn.GetDeviceCount()

                    Config.cbInDevice1.Items.Add(Config.waveIn.GetDeviceName(i))
                    Config.cbInDevice2.Items.Add(Config.waveIn.GetDeviceName(i))

                Next

                Config.cbInDevice1.Text = cbText1
                Config.cbInDevice2.Text = cbText2

                If Config.cbInDevice1.Text = "" Then
                    Config.cbInDevice1.SelectedIndex = 0
                End If

                If Config.cbInDevice2.Text = "" Then
                    Config.cbInDevice2.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception

        End Try

        Copywritelabel.Text = "TALNODEX Electronics   " & My.Application.Info.Copyright & "   " & _
        String.Format("Version {0}", My.Application.Info.Version.ToString) & "     (DemoMode)"

        ' Interface 1 inputs map to LT 1 to 8, and interface 2 inputs map to LT 9 to 16.
        For GroepRow = 1 To 8
            Config.Int1InputsGrid.Item("LTNum", GroepRow - 1).Value = GroepRow.ToString
            Config.Int2InputsGrid.Item("LTNum2", GroepRow - 1).Value = (GroepRow + 8).ToString
        Next

        ' The loaders run only after every grid, combo and default value above has been created,
        ' so they work on fully built structures.
        LoadLocalSettings()
        LoadAudioStreaming()
        LoadConfig()

        LoadUsers()
        LoadInputs()
        LoadClients()
        LoadLestijden()
        Config.LoadArrayToLTGrid()
        SetOrganisatie()

        ' MeClient stays -1 unless a ClientGrid row holds this machine's address and data port. It
        ' is 1-based, so a match at row index 2 gives 3, and with several matches the last one
        ' wins.
        MeClient = -1
        SettingInfo = Nothing

        For Ngrp = 0 To Config.ClientGrid.RowCount - 1
            If Config.MyIPCombo.Text = Config.ClientGrid.Item("CLIPAdres", Ngrp).Value And _
                Config.DataServerPort.Text = Config.ClientGrid.Item("CLDataPort", Ngrp).Value Then
                MeClient = Ngrp + 1
            End If
        Next

        Config.SendClientActive(Config.MainServerIP.Text, Config.MainServerPort.Text, True, True)

        Config.FillAddressCombo()

        ' The start handler is called directly with no sender; the receive buffer size is set
        ' after it and the receive timer is enabled last.
        Config.DataServerStart_Click(Nothing, Nothing)

        Config.Server1.Socket.ReceiveBufferSize = 512000
        Config.ReceiveTimer.Enabled = True

        StartupFlag = False

        ' ShowABRows runs again now that StartupFlag is False and the loaders have filled the
        ' grid.
        ShowABRows()
        SetLokDisplay()

        NotifyIcon1.Visible = True
        BusyLabel.Text = ""

        AddHandler Microsoft.Win32.SystemEvents.TimeChanged, AddressOf Me.NewTime

        NextLTBackground.RunWorkerAsync()

        REM Micrphone indicator Backgroundworker
        Config.MicLedBackground.RunWorkerAsync()

        ' When both sync options are on, the time server block runs second, and its icon replaces
        ' the DCF icon.
        If Config.DCFActive.Checked = True Then
            SyncStatusPicture.Visible = True
            If Config.LastDCFSynch.Text = "N/A" Then
                SyncStatusPicture.Image = My.Resources.DCFiconInActive
            Else
                SyncStatusPicture.Image = My.Resources.DCFiconActive
            End If
        End If

        If Config.TimeserverActive.Checked = True Then
            SyncStatusPicture.Visible = True
            If Config.LastSync.Text = "N/A" Or Trim(Config.TimeserverTxt.Text) = "" Then
                SyncStatusPicture.Image = My.Resources.TimeSyncBad
            Else
                SyncStatusPicture.Image = My.Resources.TimeSyncOK
            End If
        End If

        If Config.DCFActive.Checked = False And Config.TimeserverActive.Checked = False Then
            SyncStatusPicture.Visible = False
        End If

        If Config.TimeserverActive.Checked = True Then
            Config.SyncPicture_Click(sender, Nothing)
        End If

        SecondsTimer.Enabled = True

        ' The change handlers are called directly so they run against the values just loaded,
        ' before the input columns and button texts are set.
        Config.MaxGrp_SelectedIndexChanged(Nothing, Nothing)
        Config.MaxLT_SelectedIndexChanged(Nothing, Nothing)
        Config.SetInputColumns()

        Config.SetButtonText()

        YearCalender.TestBlocked()

    End Sub

    ''' <summary>
    ''' Sets the room rows for the room limit (Config.MaxAB) and numbers them set_block_unit, with
    ''' the VTR rows; at start and when another limit is chosen.
    ''' </summary>
    Public Sub BuildABRows()
        ' Up to 120 rooms need one extra row for the first VTR, and above that the second VTR row
        ' is added too. For example, 120 rooms give 121 rows: 1_00_1 to 1_00_9, then 1_01_1 to
        ' 1_14_8.
        If Val(Config.MaxAB.Text) < 121 Then
            Config.LokalenGrid.RowCount = Val(Config.MaxAB.Text) + 1
        Else
            Config.LokalenGrid.RowCount = Val(Config.MaxAB.Text) + 2
        End If

        Dim Ngrp As Integer
        Dim wa As Integer
        Dim wb As Integer
        Dim wc As Integer

        Ngrp = 0

        ' The three loops number rows as wa_wb_wc with wb padded to two digits, covering up to 2 ×
        ' 15 × 8 = 240 rooms plus the two VTR rows.
        For wa = 1 To 2
            For wb = 0 To 14
                For wc = 1 To 8

                    ' Exit For leaves only the wc loop. The outer loops keep running, but every
                    ' later pass exits at once, so no more rows are written.
                    If Ngrp = Config.LokalenGrid.RowCount Then
                        Exit For
                    End If

                    Config.LokalenGrid.Item("NrCol", Ngrp).Value = wa.ToString & "_" & Format(Val(wb), "00") & "_" & wc.ToString
                    Ngrp = Ngrp + 1

                    ' A VTR row numbered _9 is inserted after 1_00_8 and again after 2_00_8.
                    ' Example: 136 rooms give 138 rows, passing 2_00_9 and ending at 2_01_8.
                    If wa = 1 And wb = 0 And wc = 8 Then
                        Config.LokalenGrid.Item("NrCol", Ngrp).Value = wa.ToString & "_" & Format(Val(wb), "00") & "_" & (wc + 1).ToString
                        Config.LokalenGrid.Item("DescriptionCol", Ngrp).Value = "VTR"
                        Ngrp = Ngrp + 1
                    End If

                    If wa = 2 And wb = 0 And wc = 8 Then
                        Config.LokalenGrid.Item("NrCol", Ngrp).Value = wa.ToString & "_" & Format(Val(wb), "00") & "_" & (wc + 1).ToString
                        Config.LokalenGrid.Item("DescriptionCol", Ngrp).Value = "VTR"
                        Ngrp = Ngrp + 1
                    End If

                Next
            Next
        Next
    End Sub
End Class
