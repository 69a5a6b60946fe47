' Handles the main window's closing, the next-schedule countdown, the pressed look of its image
' buttons and two dialog buttons. On closing it stops receiving, tells the main server the client
' is no longer active, then keeps pumping messages for two seconds. A background worker scans
' today's schedule entries of the active groups and keeps the seconds until the nearest later one
' in CountDownTime. Buttons shrink on left mouse down and get their stored size and position back
' on mouse up. The manual button opens a choice dialog and sends the chosen Tag to the main
' server.
Imports BriviNo.Variables
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.ComponentModel

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub Main_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'disconnect FENRIFEN
        If DemoMode Then Exit Sub

        ' The receive timer is stopped before the inactive message is sent, so no further incoming
        ' data is handled while the form shuts down.
        Config.ReceiveTimer.Enabled = False
        Config.SendClientActive(Config.MainServerIP.Text, CInt(Config.MainServerPort.Text), False, False)

        Dim Tijd As Date = Now
        Dim MaxTijd As Date = Tijd.AddMilliseconds(2000)

        ' This busy loop holds the close for two seconds while still processing window messages,
        ' so queued events can run before the form goes away.
        While Now() < MaxTijd
            Application.DoEvents()
        End While
    End Sub

    Private Sub NextLTBackground_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles NextLTBackground.DoWork
        Dim team As Integer = 0
        Dim NextTime As Long = 0
        Dim Msg As String = Nothing
        ' Reset first so a stale value never survives: it stays 0 when no interphone is active or
        ' no later entry is found.
        CountDownTime = 0
        'exit if no interphone is active
        If Int1Active = False And Int2Active = False Then Exit Sub

        ' Groups are numbered 1 to 8 in LTGrp but 0 to 7 in GroupsActive.
        For gr As Integer = 1 To 8
            If Not GroupsActive(gr - 1) Then Continue For
            ' An exception, such as an entry CDate cannot parse, ends only this group's scan; the
            ' other groups are still checked.
            Try
                For x As Integer = 0 To 99
                    ' (DayOfWeek + 6) Mod 7 makes Monday 0 and Sunday 6. The entry is compared as
                    ' text to "HH:mm", which orders correctly for zero-padded times, e.g. "14:05"
                    ' > "13:59".
                    If LTGrp(gr, (Now.DayOfWeek + 6) Mod 7, x) > Format(Now, "HH:mm") Then
                        Dim SchedTime As Date = CDate(LTGrp(gr, (Now.DayOfWeek + 6) Mod 7, x))
                        Dim nxTime As Date = Format(Now, "HH:mm:ss")
                        Dim VeldenTijd() As String = Split(LTGrp(gr, (Now.DayOfWeek + 6) Mod 7, x), Chr(255))
                        Msg = ""
                        ' E.g. now 13:59:30 and entry 14:05 gives 330 seconds.
                        NextTime = DateDiff(DateInterval.Second, nxTime, SchedTime)
                        If NextTime = 0 Then Continue For
                        ' Keeps the smallest positive difference over all active groups and slots.
                        If CountDownTime = 0 Or NextTime < CountDownTime Then CountDownTime = NextTime
                    End If
                Next
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Moves the button 4 pixels right and down and shrinks it by 4 in height and 8 in width to
    ''' look pressed.
    ''' </summary>
    Private Sub Command_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DeselectButton.MouseDown, MinimizeButton.MouseDown, ManLtButton.MouseDown, ConfigButton.MouseDown, CalamiteitenButton.MouseDown, CallButton.MouseDown, MusicButton.MouseDown, AlarmButton.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.Top = sender.Top + 4
            sender.left = sender.left + 4

            sender.height = sender.height - 4
            sender.width = sender.width - 8
        End If
    End Sub

    Private Sub Command_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DeselectButton.MouseUp, MinimizeButton.MouseUp, ManLtButton.MouseUp, ConfigButton.MouseUp, CalamiteitenButton.MouseUp, CallButton.MouseUp, MusicButton.MouseUp, AlarmButton.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Each array holds width, height, left and top at indexes 0 to 3; some buttons use
            ' arrays with other names, e.g. MinimizeButton uses CloseButtonLocatie.
            If sender.name = "MusicButton" Then
                sender.width = MusicButtonLocatie(0)
                sender.height = MusicButtonLocatie(1)
                sender.left = MusicButtonLocatie(2)
                sender.top = MusicButtonLocatie(3)
            End If

            If sender.name = "AlarmButton" Then
                sender.width = AlarmButtonLocatie(0)
                sender.height = AlarmButtonLocatie(1)
                sender.left = AlarmButtonLocatie(2)
                sender.top = AlarmButtonLocatie(3)
            End If

            If sender.name = "CallButton" Then
                sender.width = CallButtonLocatie(0)
                sender.height = CallButtonLocatie(1)
                sender.left = CallButtonLocatie(2)
                sender.top = CallButtonLocatie(3)
            End If
            If sender.name = "CalamiteitenButton" Then
                sender.width = DisconButtonLocatie(0)
                sender.height = DisconButtonLocatie(1)
                sender.left = DisconButtonLocatie(2)
                sender.top = DisconButtonLocatie(3)
            End If
            If sender.name = "ConfigButton" Then
                sender.width = ConfigButtonLocatie(0)
                sender.height = ConfigButtonLocatie(1)
                sender.left = ConfigButtonLocatie(2)
                sender.top = ConfigButtonLocatie(3)
            End If
            If sender.name = "ManLtButton" Then
                sender.width = InfoButtonLocatie(0)
                sender.height = InfoButtonLocatie(1)
                sender.left = InfoButtonLocatie(2)
                sender.top = InfoButtonLocatie(3)
            End If
            If sender.name = "DeselectButton" Then
                sender.width = DeselectButtonLocatie(0)
                sender.height = DeselectButtonLocatie(1)
                sender.left = DeselectButtonLocatie(2)
                sender.top = DeselectButtonLocatie(3)
            End If
            If sender.name = "MinimizeButton" Then
                sender.width = CloseButtonLocatie(0)
                sender.height = CloseButtonLocatie(1)
                sender.left = CloseButtonLocatie(2)
                sender.top = CloseButtonLocatie(3)
            End If
        End If
    End Sub

    Private Sub ManLtButton_Click(sender As System.Object, e As System.EventArgs) Handles ManLtButton.Click
        If Int1Active = False And Int2Active = False Then Exit Sub
        ' No manual choice while the busy label shows an alarm or calamity.
        If InStr(BusyLabel.Text, "alarm") <> 0 Then Exit Sub
        If InStr(BusyLabel.Text, "Calamiteiten") <> 0 Then Exit Sub
        ' Puts the button back to its stored geometry before the modal dialog opens.
        sender.width = InfoButtonLocatie(0)
        sender.height = InfoButtonLocatie(1)
        sender.left = InfoButtonLocatie(2)
        sender.top = InfoButtonLocatie(3)
        ' Not opened inside SecondsTimer's tick, so the clock and keep-alive go on while it is open.
        If ClickedInTick(AddressOf ManLtButton_Click, sender, e) Then Exit Sub

        If AlarmOn Or CalamiteitenOn Then Exit Sub

        LTchoice.ShowDialog()
        ' As after the settings: texts set while the dialog was open came out empty.
        Config.SetButtonText()
        ' "Exit" in Tag means the user left the dialog; any other Tag is the choice sent to the
        ' server.
        If LTchoice.Tag = "Exit" Then Exit Sub 'user clicked escape

        Config.SendManLT(Config.MainServerIP.Text, CInt(Config.MainServerPort.Text), LTchoice.Tag)
        ' Cleared so the next opening does not start with the previous choice.
        LTchoice.Tag = ""

    End Sub

    Private Sub InfoButton_Click(sender As System.Object, e As System.EventArgs) Handles InfoButton.Click
        If ClickedInTick(AddressOf InfoButton_Click, sender, e) Then Exit Sub
        About.ShowDialog()
    End Sub


End Class
