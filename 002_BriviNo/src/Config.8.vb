Imports System.Runtime.InteropServices.Marshal
Imports VCProX
Imports System.IO.File
Imports NAudio.Wave
Imports Interop.VCProX
Imports DataGridViewPercentageColumn     'ProgressBar Column.
Imports System.Data.OleDb
Imports System.Media
Imports System.Threading
Imports AxVCProX
Imports System.Security.Cryptography
Imports System.Globalization

Imports System.Data
Imports System.Management
Imports System.Text

Imports Dart.Sockets

Partial Public Class Config
    Inherits System.Windows.Forms.Form


#Region " Network"
    ''' <summary>
    ''' Takes at most one message per tick from NetwStringQueue, splits it into Fields and treats
    ''' Fields(0) as a command name that selects which block below runs. Some commands only change
    ''' shared flags and counters such as DemoMode, Int1Active, StatusTimer1, MusicOn and
    ''' SystemBusy. Others update controls on Main and on this form, or write Fields(3) to a "CL_"
    ''' file under DataDir and have Main reload it. Receiving is True while the message is handled.
    ''' Any exception from a malformed message ends that message's handling silently, and the timer
    ''' moves on to the next one on a later tick.
    ''' </summary>
    Private Sub ReceiveTimer_Tick(sender As Object, e As EventArgs) Handles ReceiveTimer.Tick
        Dim Fields() As String          'Network String
        Dim CommandString As String
        Dim SpltStr() As String
        Dim SpltStr3() As String
        Dim ReceiveString As Object
        Dim i As Integer
        Receiving = True
        Try
            ' Only one queued message is processed per tick, so a burst from the server is worked
            ' off one message per timer interval.
            If NetwStringQueue.Count <> 0 Then
                ' Main.ServerRXTimer is switched on for every message taken from the queue,
                ' whatever its command.
                Main.ServerRXTimer.Enabled = True
                Try
                    CommandString = ""
                    SpltStr = Nothing
                    Fields = Nothing
                    ReceiveString = Nothing
                    ' The raw message is copied to MessageQueue before it is parsed, so it is
                    ' forwarded even when the parsing below throws.
                    CommandString = CStr(NetwStringQueue.Dequeue)    'NetwStringQueue 
                    If CommandString <> Nothing Then
                        MessageQueue.Enqueue(CommandString)
                    End If

                    Fields = Nothing
                    SpltStr = Nothing
                    'Splits CommandQueue. There are min. 2 substrings separated by 3x chr(255), followed by string
                    SpltStr = Split(CommandString, Chr(255) & Chr(255) & Chr(255))

                    ' For example, "hdr" & Chr(255)x3 & "DemoMode" & Chr(255) & "True" gives
                    ' SpltStr = {"hdr", "DemoMode" & Chr(255) & "True"} and Fields = {"DemoMode",
                    ' "True"}. A message without the triple separator has no SpltStr(1), and the
                    ' inner Catch drops it.
                    Fields = Split(SpltStr(1), Chr(255)) 'Splits Command and always needed string into fields

                    'DemoMode Check. 
                    If Fields(0) = "DemoMode" Then
                        DemoMode = Fields(1)    'Follow server Democode
                    End If

                    ' The DemoMode check runs before every other command. Once DemoMode is True,
                    ' each later message empties the whole queue and is discarded here, unless
                    ' that message is itself a DemoMode message that sets the flag back to False.
                    If DemoMode = True Then             'Link must be made to the server for starting Client up in DemoMode
                        NetwStringQueue.Clear()
                        Exit Try
                    End If

                    ' Fields(3) holds one character per flag. Characters 1-4 drive
                    ' CLLedOn1..CLLedOn4, and characters 5 and 6 drive the two interface flags.
                    ' For example, "101110" shows LEDs 1 and 3, hides 2 and 4, and sets Int1Active
                    ' True and Int2Active False.
                    If Fields(0) = "CLientsActive" Then
                        i = 0
                        Do
                            If Mid(Fields(3), i + 1, 1) = "1" Then
                                Main.Controls("CLLedOn" & (i + 1).ToString).Visible = True
                                ' MeClient is 1-based and i is 0-based. The LED that matches this
                                ' client reloads statusTimerVariable to 15.
                                If (MeClient - 1) = i Then
                                    statusTimerVariable = 15
                                End If
                            Else
                                Main.Controls("CLLedOn" & (i + 1).ToString).Visible = False
                            End If
                            i = i + 1
                        Loop Until i > 3

                        Int1Active = If(Mid(Fields(3), 5, 1) = "1", True, False)
                        ' The status countdown is reloaded to 30 for an active interface and set
                        ' to 0 for an inactive one.
                        StatusTimer1 = If(Int1Active = True, 30, 0)  'This will disable Status Timer if No Interface

                        Int2Active = If(Mid(Fields(3), 6, 1) = "1", True, False)
                        StatusTimer2 = If(Int2Active = True, 30, 0)

                        DemoMode = False
                        Main.Copywritelabel.Text = "TALNODEX Electronics   " & My.Application.Info.Copyright & "   " & String.Format("Version {0}", My.Application.Info.Version.ToString)
                        If DemoMode = True Then
                            Main.Copywritelabel.Text = Main.Copywritelabel.Text & "     (DemoMode)"
                        End If

                        LicentieCode = Fields(8)
                        ' CBool throws on text that is not a Boolean. The inner Catch then skips
                        ' everything after this point for this message.
                        LicenseActivated = CBool(Fields(9))

                        InterfaceType = Fields(10)  'This will Import Network los. Added ClientFields to Clients.Dat
                        ' The radio buttons are only ever checked here, never cleared, depending
                        ' on whether Fields(10) is "NETWERK" or "RS232".
                        If NetwerkRadio.Checked = False And Fields(10) = "NETWERK" Then NetwerkRadio.Checked = True
                        If SerieleRadio.Checked = False And Fields(10) = "RS232" Then SerieleRadio.Checked = True

                        ' Fields(4) and Fields(5) carry the time-server sync text, and Fields(6)
                        ' carries the DCF sync text. Each is shown only for the source that is
                        ' checked on this form.
                        If TimeserverActive.Checked = True Then
                            LastSync.Text = Trim(Fields(4))
                            TimeserverTxt.Text = Trim(Fields(5))
                        End If
                        If DCFActive.Checked = True Then
                            LastDCFSynch.Text = Trim(Fields(6))
                            TimeserverTxt.Text = ""
                        End If

                        ServerVersion = Fields(11)

                        ' Uses the same MusicOn and button-image switch as the "SetRadioRelays"
                        ' command further down.
                        If CBool(Fields(13)) Then
                            MusicOn = True
                            Main.MusicButton.Image = My.Resources.SHP8B2_on
                        Else
                            MusicOn = False
                            Main.MusicButton.Image = My.Resources.SHP8B2_Yellow
                        End If

                        ' Fields(12) lists sound card names separated by Chr(254). The loop stops
                        ' at Length - 2, so the piece after the last separator is left out. For
                        ' example, "A" & Chr(254) & "B" & Chr(254) splits into {"A","B",""} and
                        ' adds only A and B.
                        SpltStr3 = Split(Fields(12), Chr(254))

                        ' The combo is filled only while it is empty. Later CLientsActive messages
                        ' therefore neither refill it nor repeat the Main refresh calls inside
                        ' this block.
                        If ServerSoundCardsCombo.Items.Count = 0 Then
                            ServerSoundCardsCombo.Items.Clear()

                            If SpltStr3(0) <> "No sound Cards" Then
                                For i = 0 To SpltStr3.Length - 2
                                    ServerSoundCardsCombo.Items.Add(SpltStr3(i))
                                Next
                            End If
                            ' Restores the stored ServerSoundcardTxt selection, and any error from
                            ' doing so is ignored.
                            Try
                                ServerSoundCardsCombo.Text = ServerSoundcardTxt
                            Catch ex As Exception

                            End Try

                            Main.SetOrganisatie()
                            Main.ShowABRows()
                            SetInputColumns()
                            Main.SetLokDisplay()
                        End If

                        ' YearCalender.TestBlocked runs on every CLientsActive message, outside
                        ' the first-fill block.
                        YearCalender.TestBlocked()
                    End If
                    ' Each file-transfer command writes Fields(3) over the matching "CL_" file and
                    ' reloads it. These commands are acted on only while this form is hidden.
                    ' While it is shown, such messages match no branch and their data is dropped.
                    If Fields(0) = "Clients.Dat" And Me.Visible = False Then
                        ' Encoding.Default turns the text back into bytes with this machine's
                        ' default encoding, so the written file matches the server's bytes only
                        ' when both ends use the same encoding.
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Clients.Dat", ConfigData, False)
                        Main.LoadClients()
                    End If
                    If Fields(0) = "Config.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Config.Dat", ConfigData, False)
                        Main.LoadConfig()
                        ' Config.Dat also triggers SyncPicture_Click, passing the timer as sender
                        ' and Nothing as the event args.
                        SyncPicture_Click(sender, Nothing)   'Databank
                    End If
                    If Fields(0) = "ABData2.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_ABData2.Dat", ConfigData, False)
                        Main.LoadABGrid()
                        ' After the grid is reloaded, the row visibility and room display on Main
                        ' are redrawn so they reflect the new file.
                        Main.ShowABRows()
                        Main.SetLokDisplay()
                    End If
                    If Fields(0) = "GrpData.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_GrpData.Dat", ConfigData, False)
                        Main.LoadGroups()
                    End If
                    If Fields(0) = "Lestijden.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Lestijden.Dat", ConfigData, False)
                        Main.LoadLestijden()
                        ' Lestijden data is loaded into Main's arrays first and then copied into
                        ' this form's grid, so LoadArrayToLTGrid must follow LoadLestijden.
                        ' CountDownTime is then set to -5 and the blocked check is re-run.
                        LoadArrayToLTGrid()
                        CountDownTime = -5
                        YearCalender.TestBlocked()
                    End If
                    If Fields(0) = "AudioStreaming.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_AudioStreaming.Dat", ConfigData, False)
                        Main.LoadAudioStreaming()
                        ' Audio streaming changes also redraw the row display and re-run
                        ' SetInputColumns on this form.
                        Main.ShowABRows()
                        SetInputColumns()
                    End If
                    If Fields(0) = "Users.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Users.Dat", ConfigData, False)
                        Main.LoadUsers()
                    End If
                    If Fields(0) = "Inputs.Dat" And Me.Visible = False Then
                        Dim ConfigData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        My.Computer.FileSystem.WriteAllBytes(DataDir & "CL_Inputs.Dat", ConfigData, False)
                        Main.LoadInputs()

                    End If                  ' Save new Data
                    'This will enter when Config is opened by activation of Config Commando
                    If Fields(0) = "Pretone" Then
                        ' The test is an exact string comparison, so only the text "True"
                        ' activates the pretone. Any other value, including "true", takes the Else
                        ' branch.
                        If Fields(3) = "True" Then              'Activation of Config and dataupdating.
                            PreToneActive = True
                        Else
                            PreToneActive = False
                            ' Audio ports are restarted only when a call is still running and the
                            ' client is in network mode. StartClients runs before SetWavinActive.
                            If CallOn = True And NetwerkRadio.Checked = True Then
                                'If Configuration is open and new Pretone data is saved: Reactivate audioports
                                StartClients(True, True)      'This will enter only if Call is still active and Client is still online.
                                SetWavinActive(True)
                            End If
                        End If
                    End If
                    ' Mirrors "Pretone", but uses CalPreToneActive and restarts audio only while
                    ' CalamiteitenOn is set.
                    If Fields(0) = "CalPretone" Then
                        If Fields(3) = "True" Then
                            CalPreToneActive = True
                        Else
                            CalPreToneActive = False
                            If CalamiteitenOn = True And NetwerkRadio.Checked = True Then
                                'If Configuration is open and new Calamiteiten Pretone data is saved: Reactivate audioports
                                StartClients(True, True)      'This will enter only if Call is still active and Client is still online.
                                SetWavinActive(True)
                            End If
                        End If
                    End If

                    ' The label always shows the received text. The system clock is changed only
                    ' when both DCFActive and ClientClockSync are checked.
                    If Fields(0) = "DCFTime" Then
                        LastDCFSynch.Text = Fields(3)
                        If DCFActive.Checked = True Then
                            ' The implicit String-to-Date conversion uses the current culture.
                            ' Text it cannot read throws and ends this message's handling.
                            Dim DCFtime As Date = Fields(3)
                            If ClientClockSync.Checked = True Then
                                ' Assigning TimeOfDay and DateString sets the computer's clock.
                                ' DateString needs the MM-dd-yyyy layout, which is why the date is
                                ' formatted that way.
                                TimeOfDay = DCFtime
                                DateString = Format(DCFtime, "MM-dd-yyyy")
                            End If
                        End If
                    End If

                    ' Fields(3) is tab-separated: the port names come first, then the two selected
                    ' ports, then one trailing piece. For example, "COM1,COM3,COM3,COM1," with
                    ' tabs in place of the commas splits into 5 parts. That adds "", COM1 and COM3
                    ' to the list, sets row 0 to COM3 and row 1 to COM1, and ignores the empty
                    ' last part.
                    If Fields(0) = "ComPorts" Then          'Transferring Serial Ports from Server to Clients.
                        Dim CoData = System.Text.Encoding.Default.GetBytes(Fields(3))
                        Dim ComPortsString = System.Text.Encoding.Default.GetString(CoData)
                        Dim ComPorts() As String = Split(ComPortsString, vbTab)

                        ' With 3 parts or fewer there is no port name before the two selections,
                        ' so the list and grid are left unchanged.
                        If ComPorts.Length > 3 Then         'Clients.Dat with RS232 in ConfigString(12)
                            RSPort.Items.Clear()
                            RSPort.Items.Add("")
                            For i = 0 To ComPorts.Length - 4
                                RSPort.Items.Add(ComPorts(i))
                            Next
                            RS232Grid("RSPort", 0).Value = ComPorts(ComPorts.Length - 3)
                            RS232Grid("RSPort", 1).Value = ComPorts(ComPorts.Length - 2)
                        End If
                    End If
                    'Updates all Client Connected Cards. Fields(3) contains the 12 chars, 1 = Active,0 = NO Card installed on that address
                    If Fields(0) = "CardStatus1" Then
                        ' Each checkbox whose name starts with "CheckBoxInt" reads the Fields(3)
                        ' character at the position given by the last two characters of its name.
                        ' For example, "CheckBoxInt107" gives Val("07") = 7, so it reads character
                        ' 7. A "1" turns it green and anything else red. A checked box that ends
                        ' up red sets ConfigFout1.
                        ConfigFout1 = False
                        ' Receiving a card status also marks interface 1 active and reloads its
                        ' status countdown to 30.
                        Int1Active = True
                        StatusTimer1 = 30
                        CardStatus1 = Fields(3)
                        For Each ChildInt1 In SlavesInt1GroupBox.Controls
                            If Microsoft.VisualBasic.Left(ChildInt1.Name, 11) = "CheckBoxInt" Then
                                Dim SlaveActiveBox As CheckBox = TryCast(ChildInt1, CheckBox)
                                For i = 0 To 13

                                    If Mid(Fields(3), Val(Microsoft.VisualBasic.Right(SlaveActiveBox.Name, 2)), 1) = "1" Then
                                        SlaveActiveBox.ForeColor = Color.Green
                                    Else
                                        SlaveActiveBox.ForeColor = Color.Red
                                    End If
                                    If SlaveActiveBox.Checked = True And SlaveActiveBox.ForeColor = Color.Red Then
                                        ConfigFout1 = True
                                    End If
                                Next
                            End If
                        Next
                    End If

                    ' Same handling as "CardStatus1", applied to SlavesInt2GroupBox with
                    ' ConfigFout2, Int2Active, StatusTimer2 and CardStatus2.
                    If Fields(0) = "CardStatus2" Then
                        ConfigFout2 = False
                        Int2Active = True
                        StatusTimer2 = 30
                        CardStatus2 = Fields(3)
                        For Each ChildInt2 In SlavesInt2GroupBox.Controls
                            If Microsoft.VisualBasic.Left(ChildInt2.Name, 11) = "CheckBoxInt" Then
                                Dim SlaveActiveBox As CheckBox = TryCast(ChildInt2, CheckBox)
                                For i = 0 To 13
                                    If Mid(Fields(3), Val(Microsoft.VisualBasic.Right(SlaveActiveBox.Name, 2)), 1) = "1" Then
                                        SlaveActiveBox.ForeColor = Color.Green
                                    Else
                                        SlaveActiveBox.ForeColor = Color.Red
                                    End If
                                    If SlaveActiveBox.Checked = True And SlaveActiveBox.ForeColor = Color.Red Then
                                        ConfigFout2 = True
                                    End If
                                Next
                            End If
                        Next
                    End If
                    If Fields(0) = "SystemBusy" Then    'Status updating of Server
                        Try     'This will pick up System Busy Status and System Busy String when client come online
                            ' When busy, Fields(6) is the label text, Fields(7) is an optional
                            ' second line and Fields(8) is read with Val into StilAlarmInput.
                            If CBool(Fields(3)) Then
                                StilAlarmInput = Val(Fields(8))
                                Main.BusyLabel.Text = Fields(6)
                                SystemBusy = True
                                Main.SystemBusyPcture.Image = My.Resources.SystemBusyLedOn
                                ' The silent-alarm text is compared before Fields(7) is appended.
                                ' Appending first would stop the exact match.
                                If Main.BusyLabel.Text = "Stil alarm actief" Then
                                    StilAlarmActive = True
                                Else
                                    StilAlarmActive = False
                                End If
                                If Fields(7) <> "" Then
                                    Main.BusyLabel.Text = Main.BusyLabel.Text & vbCrLf & Fields(7)
                                End If
                            Else
                                Main.BusyLabel.Text = ""
                                StilAlarmActive = False
                                SystemBusy = False
                                Main.SystemBusyPcture.Image = My.Resources.SystemBusyLedOff
                                ' A server that reports not busy cancels a running call on this
                                ' client by setting CallCancel.
                                If CallOn = True Then
                                    CallCancel = True
                                End If
                                ' These flags can only switch the interfaces on here. A False in
                                ' Fields(4) or Fields(5) leaves the current state as it is.
                                If CBool(Fields(4)) Then        'Fields(4) and Fields(5) hold Int1Active and Int2Active
                                    Int1Active = True
                                    StatusTimer1 = 30
                                End If
                                If CBool(Fields(5)) Then
                                    Int2Active = True
                                    StatusTimer2 = 30
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                        ' Skips all the command checks below, since none of them can match once
                        ' this command is handled.
                        Exit Try        'Speed
                    End If
                    ' While MuteLT is checked, LTList messages are not matched here and fall
                    ' through without effect.
                    If MuteLT.Checked = False Then  'This if from here
                        If Fields(0) = "LTList" Then
                            ' Fields(3) has the form index, tab, entry, tab, flag. For example,
                            ' "3", "name", "True" stores "name" in LTPlayList(3). The worker is
                            ' then started if it is idle and today is not blocked. It is also
                            ' started if today is blocked but the flag is True.
                            Dim Enabledfields() As String = Split(Fields(3), vbTab)
                            LTPlayList(Val(Enabledfields(0))) = Enabledfields(1)
                            ' If the worker is already busy, the list entry is still stored but no
                            ' new run is started.
                            If LestijdenBackgroundWorker.IsBusy = False And LTBlockedToday = False Then
                                LestijdenBackgroundWorker.RunWorkerAsync()
                            ElseIf LestijdenBackgroundWorker.IsBusy = False And LTBlockedToday = True And CBool(Enabledfields(2)) Then
                                LestijdenBackgroundWorker.RunWorkerAsync()
                            End If
                            Exit Try        'speed
                        End If
                    End If
                    If Fields(0) = "InputsStat" Then  'Showing active inputs on input grid 1. This if from here.
                        Dim StatusString As String
                        StatusString = Fields(3)
                        ' Characters 1-8 map to grid rows 0-7: a "1" shows the red indicator and
                        ' anything else the green one. For example, "10000001" marks rows 0 and 7
                        ' red. A shorter string makes Mid return "", so the missing rows show
                        ' green.
                        For Teller = 1 To 8
                            If Mid(Fields(3), Teller, 1) = "1" Then
                                Dim LedValue As Object = Int1InputsGrid("Int1InputStatus", Teller - 1).Value
                                Int1InputsGrid("Int1InputStatus", Teller - 1).Value = My.Resources.Indicator_Red
                            Else
                                Dim LedValue As Object = Int1InputsGrid("Int1InputStatus", Teller - 1).Value
                                Int1InputsGrid("Int1InputStatus", Teller - 1).Value = My.Resources.Indicator_Green
                            End If
                        Next
                        Exit Try
                    End If

                    ' Same per-character mapping as "InputsStat", applied to the second inputs
                    ' grid.
                    If Fields(0) = "InputsStat2" Then 'Showing active inputs on input grid 2.
                        Dim StatusString As String
                        StatusString = Fields(3)
                        For Teller = 1 To 8
                            If Mid(Fields(3), Teller, 1) = "1" Then
                                Int2InputsGrid("Int2InputStatus", Teller - 1).Value = My.Resources.Indicator_Red
                            Else
                                Int2InputsGrid("Int2InputStatus", Teller - 1).Value = My.Resources.Indicator_Green
                            End If
                        Next
                        Exit Try
                    End If

                    If Fields(0) = "TimeString" Then
                        ' The nl-NL culture is used only by the DCF branch. The time-server branch
                        ' below reads Fields(3) with CDate in the current culture.
                        Dim dtfi As New Globalization.CultureInfo("nl-NL")
                        If TimeserverActive.Checked = True Then
                            ' Both the time text and the server name must be non-blank, otherwise
                            ' the whole time-server update is skipped.
                            If Trim(Fields(3)) <> "" And Trim(Fields(4)) <> "" Then
                                LastSync.Text = Format(CDate(Fields(3)), "dd-MM-yy  HH:mm:ss")
                                TimeserverTxt.Text = Fields(4)

                                ' The clock is changed only when the configured server address
                                ' differs from this machine's own address, so the server is never
                                ' set from its own broadcast.
                                If MainServerIP.Text <> MyIPCombo.Text Then  'IP Client <> IP Client can be inserted
                                    ' Fields(5) to Fields(10) supply day, month, year, hour,
                                    ' minute and second. The Date constructor takes them in the
                                    ' order year, month, day.
                                    Dim TimeData As Date = New Date(Fields(7), Fields(6), Fields(5),
                                                                    Fields(8), Fields(9), Fields(10))
                                    If ClientClockSync.Checked = True Then
                                        ' Only the time of day is set from TimeData here. The date
                                        ' is not changed.
                                        TimeOfDay = CDate(TimeData)
                                    End If
                                End If
                                ' Each accepted time update also starts Main.NextLTBackground, but
                                ' only if it is idle.
                                If Main.NextLTBackground.IsBusy = False Then
                                    Main.NextLTBackground.RunWorkerAsync()
                                End If
                            End If
                        End If

                        If DCFActive.Checked = True Then
                            ' The server sends its DCF time as Dutch "dd-MM-yy  HH:mm:ss" text.
                            LastDCFSynch.Text = Format(Date.Parse(Fields(3), dtfi), "dd-MM-yy  HH:mm:ss")

                            If MainServerIP.Text <> MyIPCombo.Text Then
                                If ClientClockSync.Checked = True Then
                                    Dim d As Date = Date.Parse(Fields(3), dtfi)
                                    ' Unlike the time-server branch, the DCF branch sets both the
                                    ' date (Today) and the time.
                                    Today = d
                                    TimeOfDay = d
                                End If
                            End If
                        End If
                    End If      'TimeString.Tick
                    If Fields(0) = "BlockSelect" Then   'The timer Timeblock contains all info about Blocked and selected 
                        ' Each visible row takes four Booleans in a fixed order: block, group
                        ' radio, select and select group. Hidden rows consume none. For example,
                        ' two visible rows need 8 entries.
                        Dim splitString() = Split(Fields(3), vbTab)      'rows. Client scans only relevant timeblocks for the actual hour
                        Dim teller = 0
                        For i = 0 To LokalenGrid.RowCount - 1
                            Dim DGRow As System.Windows.Forms.DataGridViewBand = LokalenGrid.Rows(i)
                            If DGRow.Visible = True Then
                                ' Too few entries throw an index error. Rows set before that point
                                ' keep their new values, and the save and redraw below are
                                ' skipped.
                                LokalenGrid("BlockCol", i).Value = CBool(splitString(teller))
                                teller = teller + 1
                                LokalenGrid("GroupRadioCol", i).Value = CBool(splitString(teller))
                                teller = teller + 1
                                LokalenGrid("SelectCol", i).Value = CBool(splitString(teller))
                                teller = teller + 1
                                LokalenGrid("SelectGroupCol", i).Value = CBool(splitString(teller))
                                teller = teller + 1
                            End If
                        Next
                        ' The grid is saved and the room display redrawn only after all visible
                        ' rows have been updated.
                        Main.SaveABGrid(True)   ' all info from server to client. Check will be according speaker option
                        Main.SetLokDisplay()    'Display refresh for Multicoloured Gridview Roomcontrol
                    End If
                    If Fields(0) = "SetRadioRelays" Then
                        ' Switches MusicOn and the music button image in the same way as
                        ' Fields(13) of CLientsActive.
                        If CBool(Fields(3)) Then
                            MusicOn = True
                            Main.MusicButton.Image = My.Resources.SHP8B2_on
                        Else
                            MusicOn = False
                            Main.MusicButton.Image = My.Resources.SHP8B2_Yellow
                        End If
                    End If
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        End Try
        ' Reached even after any failure, because both Catch blocks swallow their exceptions.
        Receiving = False
    End Sub         'Receive from Server
#End Region

End Class
