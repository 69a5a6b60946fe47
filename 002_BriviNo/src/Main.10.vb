' Click handlers for the main window's loudspeaker panel: group buttons that cycle through states,
' the settings button with its PIN check, paging through 30 loudspeaker tiles at a time, and a
' deselect button that treats single and double clicks differently. The button colours mirror
' flags kept in Config's LokalenGrid and GrpDescrpGrid. Each handler that changes those flags
' rebuilds them and then calls SaveGroups and Config.SendBlockSelect, so the stored groups and the
' main server follow every change. SetLokDisplay repaints the tiles from the grids and is called
' after paging or clearing.
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Threading
Imports NAudio
Imports NAudio.Wave.Compression
Imports System.Runtime.InteropServices

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'functie designer elementen op formulieren
#Region " Form elementen "
    ''' <summary>
    ''' Handles a click on a group button. The button's colour cycles White, then LightGreen
    ''' (selected), then Yellow (music group, as the messages say), then White again.
    ''' </summary>
    Private Sub Group_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The group number is read from the control name after its first eight characters, so
        ' "GroupPic3" gives 3 and a zero-based index of 2. Buttons above Config.MaxGrp are
        ' ignored.
        Dim GrpToDel As Integer = CInt(Val(Mid(sender.name, 9)) - 1)
        If GrpToDel + 1 > Val(Config.MaxGrp.Text) Then
            Exit Sub
        End If
        Dim grpsel As Boolean

        ' While a call is on, no group can change state.
        If CallOn Then Exit Sub
        If CallOn And sender.BackColor = Color.LightGreen Then Exit Sub
        ' With music on, a yellow group cannot be turned white and a green group cannot be turned
        ' yellow.
        If MusicOn And sender.backcolor = Color.Yellow Then
            MessageboxShow("Schakel eerst de muziek uit om een muziekgroep te verwijderen", False, True, False)
            Exit Sub
        End If
        If MusicOn And sender.backcolor = Color.LightGreen Then
            MessageboxShow("Schakel eerst de muziek uit om een muziekgroep te te voegen", False, True, False)
            Exit Sub
        End If
        grpsel = False
        ' A group may only become green or yellow if at least one loudspeaker row has that group's
        ' column checked.
        If sender.backcolor = Color.White Or sender.backcolor = Color.LightGreen Then
            For i = 0 To Config.LokalenGrid.RowCount - 1
                If Config.LokalenGrid.Item("Group" & (GrpToDel + 1).ToString, i).Value = True Then grpsel = True
            Next
            If Not grpsel Then
                MessageboxShow("Er is geen luidspreker uitgang in deze groep geselecteerd.", False, True, False)
                Exit Sub
            End If
        End If
        If sender.backcolor = Color.White Then
            sender.backcolor = Color.LightGreen
        Else
            If sender.backcolor = Color.LightGreen Then
                sender.backcolor = Color.Yellow
            Else
                If sender.backcolor = Color.Yellow Then
                    sender.backcolor = Color.White
                End If
            End If
        End If
        ' The per-row group flags are cleared and rebuilt from every button's colour. A row in a
        ' green group gets SelectGroupCol, and a row in a yellow group gets GroupRadioCol. A row
        ' in both groups gets both flags.
        For i = 0 To Config.LokalenGrid.RowCount - 1
            Config.LokalenGrid.Item("SelectGroupCol", i).Value = False
            Config.LokalenGrid.Item("GroupRadioCol", i).Value = False
        Next
        For iGrp As Integer = 1 To Val(Config.MaxGrp.Text)
            If Me.Controls.Item("GroupPic" & iGrp.ToString).BackColor = Color.LightGreen Then
                For i = 0 To Config.LokalenGrid.RowCount - 1
                    If Config.LokalenGrid.Item("Group" & iGrp.ToString, i).Value = True Then Config.LokalenGrid.Item("SelectGroupCol", i).Value = True
                Next
            End If
        Next
        For iGrp As Integer = 1 To Val(Config.MaxGrp.Text)
            If Me.Controls.Item("GroupPic" & iGrp.ToString).BackColor = Color.Yellow Then
                For i = 0 To Config.LokalenGrid.RowCount - 1
                    If Config.LokalenGrid.Item("Group" & iGrp.ToString, i).Value = True Then Config.LokalenGrid.Item("GroupRadioCol", i).Value = True
                Next
            End If
        Next

        ' The clicked group's descriptor row is cleared first. It then gets GroupSelected when the
        ' button is green or GroupRadio when it is yellow, and stays all False when it is white.
        Config.GrpDescrpGrid.Item("GroupRadio", GrpToDel).Value = False
        Config.GrpDescrpGrid.Item("GroupSelected", GrpToDel).Value = False
        If Me.Controls.Item(sender.name).BackColor = Color.LightGreen Then
            Config.GrpDescrpGrid.Item("GroupRadio", GrpToDel).Value = False
            Config.GrpDescrpGrid.Item("GroupSelected", GrpToDel).Value = True
        End If
        If Me.Controls.Item(sender.name).BackColor = Color.Yellow Then
            Config.GrpDescrpGrid.Item("GroupRadio", GrpToDel).Value = True
            Config.GrpDescrpGrid.Item("GroupSelected", GrpToDel).Value = False

        End If
        ' The new state is stored and sent to the main server on its configured IP and port.
        SaveGroups()
        Config.SendBlockSelect(Config.MainServerIP.Text, Config.MainServerPort.Text)
    End Sub

    Private Sub ConfigButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigButton.Click
        ' The button's width, height, left and top are restored from ConfigButtonLocatie, in that
        ' order.
        sender.width = ConfigButtonLocatie(0)
        sender.height = ConfigButtonLocatie(1)
        sender.left = ConfigButtonLocatie(2)
        sender.top = ConfigButtonLocatie(3)
        ' Not opened inside SecondsTimer's tick, so the keep-alive goes on while they are open.
        If ClickedInTick(AddressOf ConfigButton_Click, sender, e) Then Exit Sub
        If SystemBusy Then Exit Sub
        Dim userok As Boolean = False
        PasswordUser = Nothing
        Try
            ' Only the first five user rows are checked. The PIN dialog is shown only if one of
            ' them is active and has a non-empty password.
            For i = 0 To 4
                If Config.UserGrid.Item("UserActive", i).Value = True And Config.UserGrid.Item("Password", i).Value <> "" Then
                    userok = True
                    Exit For
                End If
            Next

            If userok Then
                Password.ShowDialog()
                ' A fresh pad (empty PIN, PINOK reset on Load) next time.
                Password.Dispose()
            End If
            ' Settings open when the PIN was accepted or when no user needs a password. The main
            ' server is told that configuration is open, except in demo mode.
            If PINOK Or (Not userok) Then
                ' The seconds timer is paused only while the server message is sent. It is on
                ' again before the dialog opens.
                SecondsTimer.Enabled = False
                If Not DemoMode Then
                    If Config.SendConfigOpen(Config.MainServerIP.Text, Config.MainServerPort.Text, True, PasswordUser) Then
                    End If
                End If
                SecondsTimer.Enabled = True
                ' Under Mono the check box in cell (0,0) of these EditOnEnter grids is in edit mode
                ' since the rows were made, holding False; ended with a commit when the form opens
                ' or closes, that would replace the loaded value. The stale edit is dropped.
                Config.ClientGrid.CancelEdit()
                Config.UserGrid.CancelEdit()
                Config.ShowDialog()
                ' Under Mono this window is disabled while the settings are open, so the button
                ' texts set on closing came out empty; they are set again now it is enabled.
                Config.SetButtonText()
            End If
        Catch ex As Exception
            ' Any failure turns the seconds timer back on, so it is not left off if the exception
            ' came during the send.
            SecondsTimer.Enabled = True
        End Try
    End Sub

    Private Sub MinimizeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MinimizeButton.Click
        Me.Visible = False
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub RightPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RightPage.Click
        ' Pages hold 30 tiles. With 45 visible rows, page 1 gives 30 < 44, so page 2 opens,
        ' showing rows 30 to 59. Rows 45 and above appear as disabled, empty tiles.
        If CInt(Val(PaginaNr.Text) * 30) < VisibleRows.Count - 1 Then
            PaginaNr.Text = Val(PaginaNr.Text) + 1
            SetLokDisplay()
        End If
    End Sub

    Private Sub LeftPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LeftPage.Click
        If Val(PaginaNr.Text) > 1 Then
            PaginaNr.Text = Val(PaginaNr.Text) - 1
            SetLokDisplay()
        End If
    End Sub
    Public Sub SetLokDisplay()
        ' loktel is the first VisibleRows index on this page: page 2 starts at 30. Tiles LokPic1
        ' to LokPic30 map onto loktel to loktel+29.
        Dim loktel As Integer = (Val(PaginaNr.Text) - 1) * 30
        Dim iLok As Integer
        Dim iLokPic As Integer
        ' Any error, such as a missing control, ends the tile loop and is silently ignored. Later
        ' tiles then keep their old look.
        Try
            iLokPic = 1
            For iLok = loktel To loktel + 29
                Me.Controls.Item("LokPic" & iLokPic.ToString).BackColor = Color.White
                ' Tiles past the end of VisibleRows get the disabled image and no name.
                If iLok > VisibleRows.Count - 1 Then
                    Me.Controls.Item("LokPic" & iLokPic.ToString).BackgroundImage = My.Resources.LoudspDisabled
                    Me.Controls.Item("Loknm" & iLokPic.ToString).Text = ""
                Else
                    ' VisibleRowIndex maps a visible position to its LokalenGrid row. VisibleRows
                    ' holds the name shown when that row has no description.
                    If Config.LokalenGrid.Item("LokActive", VisibleRowIndex.Item(iLok)).Value = True Then
                        Me.Controls.Item("LokPic" & iLokPic.ToString).BackgroundImage = My.Resources.Loudsp
                    Else
                        Me.Controls.Item("LokPic" & iLokPic.ToString).BackgroundImage = My.Resources.LoudspDisabled
                    End If
                    If Config.LokalenGrid.Item("SelectCol", VisibleRowIndex.Item(iLok)).Value = True Then Me.Controls.Item("LokPic" & iLokPic.ToString).BackColor = Color.LightGreen
                    ' Blocked is checked after selected, so a row that is both selected and
                    ' blocked shows the red colour.
                    If Config.LokalenGrid.Item("BlockCol", VisibleRowIndex.Item(iLok)).Value = True Then Me.Controls.Item("LokPic" & iLokPic.ToString).BackColor = Color.FromArgb(255, 120, 120)
                    If Config.LokalenGrid.Item("DescriptionCol", VisibleRowIndex.Item(iLok)).Value = "" Then
                        Me.Controls.Item("Loknm" & iLokPic.ToString).Text = VisibleRows.Item(iLok)
                    Else
                        Me.Controls.Item("Loknm" & iLokPic.ToString).Text = Config.LokalenGrid.Item("DescriptionCol", VisibleRowIndex.Item(iLok)).Value
                    End If
                End If
                iLokPic += 1
            Next
        Catch ex As Exception
        End Try
        Try
            ' Group labels are filled from GrpDescrpGrid. A missing Groupnm control ends the loop
            ' quietly.
            For iGrp = 0 To Config.GrpDescrpGrid.RowCount - 1
                Me.Controls.Item("Groupnm" & (iGrp + 1).ToString).Text = Config.GrpDescrpGrid.Item("GrpDescr", iGrp).Value
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A first click only starts DblClickTimer. A second click before it ticks counts as a double
    ''' click and clears the music (yellow) groups. If no second click comes, the tick clears the
    ''' selection instead.
    ''' </summary>
    Private Sub DeselectButton_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DeselectButton.MouseClick
        If DblClickTimer.Enabled Then
            ' Refused while music plays. The timer keeps running here, so the single-click
            ' clearing in the tick still follows.
            If MusicOn Then
                MessageboxShow("Deselecteren is niet mogelijk als er een muziek groep actief is.", False, True, False)
                Exit Sub
            End If

            For i = 0 To Config.LokalenGrid.RowCount - 1
                Config.LokalenGrid.Item("GroupRadioCol", i).Value = False
            Next
            For i = 0 To Config.GrpDescrpGrid.RowCount - 1
                If Me.Controls.Item("GroupPic" & (i + 1).ToString).BackColor = Color.Yellow Then
                    Config.GrpDescrpGrid.Item("GroupRadio", i).Value = False
                    Me.Controls.Item("GroupPic" & (i + 1).ToString).BackColor = Color.White
                End If
            Next


            ' Stopping the timer keeps the tick's single-click clearing from also running after a
            ' double click.
            DblClickTimer.Enabled = False
            SaveGroups()
            Config.SendBlockSelect(Config.MainServerIP.Text, Config.MainServerPort.Text)
        Else

            If Not DblClickTimer.Enabled Then DblClickTimer.Enabled = True
        End If
    End Sub

    Private Sub DblClickTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DblClickTimer.Tick
        ' The timer is one-shot: it switches itself off on its first tick.
        DblClickTimer.Enabled = False
        ' Single-click clearing is refused during a call.
        If CallOn Then
            MessageboxShow("Deselecteren is niet mogelijk als er een omroep groep actief is.", False, True, False)
            Exit Sub
        End If
        ' Clears both group selection and individual selection on every loudspeaker row, then
        ' repaints the tiles.
        For i = 0 To Config.LokalenGrid.RowCount - 1
            Config.LokalenGrid.Item("SelectGroupCol", i).Value = False
            Config.LokalenGrid.Item("SelectCol", i).Value = False
        Next
        SetLokDisplay()
        For iGrp = 0 To Config.GrpDescrpGrid.RowCount - 1
            Config.GrpDescrpGrid.Item("GroupSelected", iGrp).Value = False
            ' Yellow (music) groups keep their colour. Every group loses GroupSelected, and the
            ' other group buttons go white.
            If Me.Controls.Item("GroupPic" & (iGrp + 1).ToString).BackColor <> Color.Yellow Then
                Me.Controls.Item("GroupPic" & (iGrp + 1).ToString).BackColor = Color.White
            End If
        Next
        ' As after a group click, the cleared state is stored and sent to the main server.
        SaveGroups()
        Config.SendBlockSelect(Config.MainServerIP.Text, Config.MainServerPort.Text)
    End Sub

#End Region

End Class
