' Handles the Config form's timer ticks and client-grid events, sharing state with the main form
' through Variables. MessageTimer takes one queued message per tick and writes a timestamped line
' at the top of the receive log. SendQeueuTimer turns microphone button events into the start or
' end of a call. CallDisconTimer ends a call that is still active through Main. The grid handlers
' keep this computer's own client row active and recompute Variables.MeClient when an IP cell
' changes.
Imports System.Threading
Imports System.ComponentModel
Imports System.Net.Sockets
Imports Dart.Sockets

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles at most one message per tick. Fields are split on Chr(255), and field 3 picks the
    ''' kind of message. Messages with four or fewer fields are dropped. Any exception, such as a
    ''' missing field, is swallowed, and because the message was already dequeued it is lost.
    ''' </summary>
    Private Sub MessageTimer_Tick(sender As System.Object, e As System.EventArgs) Handles MessageTimer.Tick
        Dim Comand As String
        Dim Commands As String()
        Dim Clientlist As String = Nothing

        Try
            If Variables.MessageQueue.Count > 0 Then
                ' Example: "a", "b", "c", "DemoMode" and "1" joined by Chr(255) gives five fields
                ' and logs "DemoMode = 1".
                Commands = Split(Variables.MessageQueue.Dequeue, Chr(255))
                Comand = ""
                If Commands.Length > 3 Then
                    ' InStr returns the match position, and any nonzero value counts as True.
                    ' InputsStat, CardStatus and LTList messages are consumed without being
                    ' logged.
                    If InStr(Commands(3), "InputsStat") Then
                    ElseIf InStr(Commands(3), "CardStatus") Then
                    ElseIf Commands(3) = "LTList" Then
                    ElseIf Commands(3) = "DemoMode" Then
                        Comand = Comand & "DemoMode = " & Commands(4)
                        ' Each new line is prepended, so the log reads newest first.
                        DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & Comand & vbCrLf & DataRecieveTxt.Text
                    ElseIf Commands(3) = "CLientsActive" Then
                        Comand = Comand & "Status  Clients actief="
                        ' Characters 1 to 4 are client flags, and characters 5 and 6 are the two
                        ' intercom flags. "101101" logs "1011  Int.1=0  Int.2=1". Mid past the end
                        ' returns "", so a short string logs "0".
                        Clientlist = Commands(6)
                        For i As Integer = 1 To 4
                            If Mid(Clientlist, i, 1) = "1" Then
                                Comand &= "1"
                            Else
                                Comand &= "0"
                            End If
                        Next
                        Comand &= "  Int.1="
                        If Mid(Clientlist, 5, 1) = "1" Then Comand &= "1" Else Comand &= "0"
                        Comand &= "  Int.2="
                        If Mid(Clientlist, 6, 1) = "1" Then Comand &= "1" Else Comand &= "0"
                        DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & Comand & vbCrLf & DataRecieveTxt.Text
                    ElseIf Commands(3) = "ConfigAcces" Then
                        Comand = "Configuratie "
                        ' Field 6 is converted implicitly to Boolean. A value that cannot be
                        ' converted throws and ends up in the Catch.
                        If Commands(6) Then Comand &= "Openen " Else Comand &= "Sluiten"
                        Comand = Comand & "    " & Commands(4) & ":" & Commands(5)
                        DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & Comand & vbCrLf & DataRecieveTxt.Text
                    ElseIf Commands(3) = "SystemBusy" Then
                        ' Reads field 8, so the message needs at least nine fields or it is
                        ' dropped by the Catch.
                        If Commands(8) Then Comand &= "Systeem bezet" Else Comand &= "Systeem niet bezet"
                        DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & Comand & vbCrLf & DataRecieveTxt.Text
                    Else
                        Comand = Commands(3)
                        ' Any other message kind is logged as is. Names containing ".Dat" get the
                        ' "Ontvangen" prefix.
                        If InStr(Comand, ".Dat") Then
                            DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & "Ontvangen " & Comand & vbCrLf & DataRecieveTxt.Text
                        Else
                            DataRecieveTxt.Text = Format(Now(), "dd-MM-yy  HH:mm:ss   ") & Comand & vbCrLf & DataRecieveTxt.Text
                        End If
                    End If
                End If
            End If
            Exit Sub
        Catch ex As Exception
        End Try

    End Sub
    

    ''' <summary>
    ''' Handles one microphone event per tick.
    ''' </summary>
    Private Sub SendQeueuTimer_Tick(sender As System.Object, e As System.EventArgs) Handles SendQeueuTimer.Tick
        'micbutton: down=spreken actief; up=spreken NIET actief

        If Variables.MicButtonQueue.Count = 0 Then Exit Sub
        ' If neither intercom is active, all pending presses are thrown away.
        If Not Variables.Int1Active And Not Variables.Int2Active Then
            Variables.MicButtonQueue.Clear()
            Exit Sub
        End If
        ' Keeps only the two newest events. For example, DOWN,UP,DOWN,UP becomes DOWN,UP.
        Do While Variables.MicButtonQueue.Count > 2
            Variables.MicButtonQueue.Dequeue()
        Loop

        ' In serial mode the queue is left in place, not consumed here.
        If SerieleRadio.Checked Then Exit Sub

        ' Only "DOWN" starts a call. Any other value is treated as a release.
        Select Case Variables.MicButtonQueue.Peek
            Case "DOWN"
                Variables.MicButtonQueue.Dequeue()
                ' CallOn stops a repeated DOWN from sending the relay command again. The worker is
                ' started only if it is idle.
                If Not Variables.CallOn Then
                    Variables.CallOn = True

                    'start call:
                    SendSetCall(MainServerIP.Text, MainServerPort.Text, Main.SetRelaysOmroepUSB_1 + "HAGO" + Main.SetRelaysOmroepUSB_2)
                    If Not CallBackgroundWorker.IsBusy Then CallBackgroundWorker.RunWorkerAsync()
                End If
            Case Else
                ' A release clears CallOn and sets CallCancel even when no call was started, and
                ' it always sends the relay reset.
                Variables.MicButtonQueue.Dequeue()
                Variables.CallOn = False
                Variables.CallCancel = True
                If NetwerkRadio.Checked Then
                    StopAudioClient()
                End If

                'end call:
                SendSetCall(MainServerIP.Text, CInt(MainServerPort.Text), Main.ResetRelaysOmroepUSB_1 + "HAGO" + Main.ResetRelaysOmroepUSB_2)

                ' Music that was on is switched by clearing MusicOn first and then running Main's
                ' music button handler.
                If Variables.MusicOn Then 
                    Variables.MusicOn = False
                    Main.MusicButton_Click(sender, Nothing)
                End If
        End Select

    End Sub

    Private Sub CallDisconTimer_Tick(sender As System.Object, e As System.EventArgs) Handles CallDisconTimer.Tick
        If Not Variables.CallOn Then Exit Sub
        ' The timer disables itself before ending the call, so it fires only once per call. It
        ' does nothing while no call is on.
        CallDisconTimer.Enabled = False
        Main.CallButton_Click(sender, Nothing)
    End Sub

    Private Sub TimeserverTxt_TextChanged(sender As System.Object, e As System.EventArgs) Handles TimeserverTxt.TextChanged, LastSync.TextChanged
        Try
            ' Handles both text boxes. The OK image shows only when a sync time exists and a time
            ' server is filled in.
            If LastSync.Text <> "N/A" _
            And Trim(TimeserverTxt.Text) <> "" Then
                Main.SyncStatusPicture.Image = My.Resources.TimeSyncOK
            Else
                Main.SyncStatusPicture.Image = My.Resources.TimeSyncBad
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles YearcalenderButton.Click
        ' Not opened inside SecondsTimer's tick, so the keep-alive goes on while it is open.
        If ClickedInTick(AddressOf ToolStripButton1_Click, sender, e) Then Exit Sub
        ' ShowDialog blocks, so TestBlocked runs only after the calendar is closed.
        YearCalender.ShowDialog()
        YearCalender.TestBlocked()
    End Sub

    Private Sub ClientGrid_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles ClientGrid.CellMouseUp
        'requires setting the checkboxes -> MOUSEUP event !!!
        Dim GridType As Type

        If e.ColumnIndex = -1 Then Exit Sub 'se we do not select a full row

        ' Stops the user from clearing the active checkbox of the row whose IP and data port match
        ' this computer.
        If e.RowIndex >= 0 AndAlso ClientGrid("CLActive", e.RowIndex).Value = True And e.ColumnIndex = 0 Then
            If Trim(ClientGrid("CLIPAdres", e.RowIndex).Value) = MyIPCombo.Text And Trim(ClientGrid("CLDataPort", e.RowIndex).Value) = DataServerPort.Text Then
                ClientGrid("CLActive", e.RowIndex).Value = True 'need to correct the error introduced by the mouse/endedit
                ClientGrid.RefreshEdit()
                ClientGrid.EndEdit()
                MsgBox("U kunt uw eigen client computer niet deactiveren")
            End If
        End If

        ' Commits a checkbox click at once instead of waiting until the cell loses focus.
        GridType = ClientGrid.Columns(e.ColumnIndex).GetType
        If GridType.Name = "DataGridViewCheckBoxColumn" Then
            ClientGrid.EditMode = DataGridViewEditMode.EditOnKeystroke 'needed to change 'dirty' property
            ClientGrid.EndEdit()
            ClientGrid.EditMode = DataGridViewEditMode.EditOnEnter
            ClientGrid.Select() 'remove focus from control-> meanwhile corrects 'dirty'
        End If

    End Sub

    Private Sub ClientGrid_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ClientGrid.CellValueChanged
        'requires setting enable in designer-> CELL event !!!
        If sender.columns(e.ColumnIndex).name = "CLIPAdres" Then
            ' MeClient becomes the 1-based row of the last matching row, or stays -1 if no row
            ' matches. A match at row index 2 gives 3.
            Variables.MeClient = -1
            Dim ClientInfo As String = Nothing
            For i = 0 To ClientGrid.RowCount - 1
                If MyIPCombo.Text = ClientGrid("CLIPAdres", i).Value And DataServerPort.Text = ClientGrid("CLDataPort", i).Value Then Variables.MeClient = i + 1
            Next
        End If
    End Sub


End Class
