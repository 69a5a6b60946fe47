' Pushes the server's data files to one client over TCP and runs the background jobs for NTP time
' and for the queued Lestijd play list. SendAllData reads a row of ClientGrid for the address and
' port, then sends a DemoMode notice followed by one message per existing .Dat file.
' LestijdenBackgroundWorker_DoWork walks Variables.LTPlayList slots 1 to 8: it switches the
' interfaces, plays the matching MP3 and waits for PlayAudio_DonePlayEvent or a timeout, then
' resets the relays. Variables.LestijdCancel is the shared flag between the done event and that
' wait. RunWorkerCompleted then resends any buffered music commands.
Imports VB = Microsoft.VisualBasic
Imports System.ServiceProcess
Imports VCProX
Imports System.Threading
Imports System.Environment
Imports System.Data.SqlClient
Imports System.Management


Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Client is a row index into ClientGrid; its "CLIPAdres" and "CLDataPort" cells give the
    ''' target. A non-numeric port makes Convert.ToUInt32 throw, and the surrounding Try then skips
    ''' that block silently.
    ''' </summary>
    Sub SendAllData(ByVal Client As Integer)
        Dim n As Integer
        ' Reused for every file message, so each block overwrites it with a fresh header before
        ' appending bytes.
        Dim DataTotaal As String = Nothing
        Dim bytes As Byte() = Nothing

        Try
            ' This send shares the first Try with Clients.Dat, so if it throws, Clients.Dat is not
            ' sent either; the later files still go out.
            SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), "DemoMode" & VB.Chr(255) & Variables.DemoMode.ToString)
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "Clients.Dat") Then
                ' Each message has the form name, Chr(255), server IP text, Chr(255), data port
                ' text, Chr(255), then the raw file content, so the receiver can split the header
                ' on Chr(255).
                DataTotaal = "Clients.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "Clients.Dat")
                For n = 0 To bytes.Length - 1
                    ' Each byte becomes one character by repeated string concatenation, so the
                    ' cost grows with the square of the file size.
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                ' A missing file is skipped without any message, so the client keeps whatever copy
                ' it already has.
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        ' Every file has its own Try, so a read or send failure on one file does not stop the
        ' files after it. The send order is fixed: Clients, Config, ABData2, AudioStreaming,
        ' GrpData, Users, Lestijden, Inputs.
        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "Config.Dat") Then
                DataTotaal = "Config.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "Config.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "ABData2.Dat") Then
                DataTotaal = "ABData2.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "ABData2.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "AudioStreaming.Dat") Then
                DataTotaal = "AudioStreaming.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "AudioStreaming.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "GrpData.Dat") Then
                DataTotaal = "GrpData.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "GrpData.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "Users.Dat") Then
                DataTotaal = "Users.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "Users.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "Lestijden.Dat") Then
                DataTotaal = "Lestijden.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "Lestijden.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

        Try
            If My.Computer.FileSystem.FileExists(Variables.DataDir & "Inputs.Dat") Then
                DataTotaal = "Inputs.Dat" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
                bytes = My.Computer.FileSystem.ReadAllBytes(Variables.DataDir & "Inputs.Dat")
                For n = 0 To bytes.Length - 1
                    DataTotaal = DataTotaal & Chr(bytes(n))
                Next
                SendTCPClient(ClientGrid.Item("CLIPAdres", Client).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", Client).Value), DataTotaal)
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub NTPBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles NTPBackgroundWorker.DoWork
        ' Runs on the worker thread so the time query does not block the form.
        GetNTPTime()
    End Sub

    Private Sub LestijdenBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles LestijdenBackgroundWorker.DoWork
        Dim Tijd As Date
        Dim ExpireTime As Date
        Dim OldVolume As Integer
        Dim Dag As Integer
        Dim LTArray() As String
        Dim SndStatus As String
        Dim Int1Playlist As String
        Dim Int2Playlist As String
        Dim SoundBuf As String()
        Dim Volume As Single
        Dim Beep As Boolean

        ' Array.Clear(…, 0, 9) empties slots 0 through 8, so a blocked run discards everything
        ' queued instead of playing it later. These exits happen before the volume is saved, so
        ' the volume is left untouched.
        If Variables.DemoMode = True Then
            Array.Clear(Variables.LTPlayList, 0, 9)
            Exit Sub
        End If

        ' A running calamity worker or any active alarm flag takes priority over the Lestijd
        ' sounds.
        If CalamiteitenBackgroundWorker.IsBusy Then
            Array.Clear(Variables.LTPlayList, 0, 9)
            Exit Sub
        End If

        If Variables.AlarmOn = True Then
            Array.Clear(Variables.LTPlayList, 0, 9)
            Exit Sub
        End If

        If Variables.BHVAlarmOn = True Then
            Array.Clear(Variables.LTPlayList, 0, 9)
            Exit Sub
        End If

        If Variables.StilAlarmOn = True Then
            Array.Clear(Variables.LTPlayList, 0, 9)
            Exit Sub
        End If

        ' Saved here and restored after the loop, so volume changes made during playback do not
        ' persist.
        OldVolume = VolumeControl.GetPlayVolume(vcPlayDest.vcWaveOut)

        ' Slot 0 is never played; only slots 1 to 8 are checked in order, so a lower slot plays
        ' before a higher one.
        For LestijdenBackgroundWorkerLoop = 1 To 8
            ' Reset for each slot, so a done event left over from the previous sound cannot cut
            ' this one short.
            Variables.LestijdCancel = False
            If Variables.LTPlayList(LestijdenBackgroundWorkerLoop) <> "" Then
                SendBusy(True, "Lestijd " & LestijdenBackgroundWorkerLoop.ToString & " actief", LTInput.ToString)
                Variables.LTOn = True
                ' A slot holds two parts split by Chr(255) & Chr(255). The first part splits on
                ' Chr(255) into the sound name (LTArray(0)) and the tab-separated interface 1 data
                ' (LTArray(1)). The second part (SndStatus) is the tab-separated interface 2 data.
                SoundBuf = Split(Variables.LTPlayList(LestijdenBackgroundWorkerLoop), Chr(255) & Chr(255))
                LTArray = Split(SoundBuf(0), Chr(255))
                SndStatus = SoundBuf(1)
                Int1Playlist = Nothing
                Int2Playlist = Nothing
                SendLT(LestijdenBackgroundWorkerLoop.ToString & vbTab & LTArray(0) & vbTab & Variables.ManualLT.ToString)
                Dag = Weekday(Now, FirstDayOfWeek.Sunday)
                If Dag = 1 Then
                    Dag = 7
                Else
                    Dag -= 1
                End If
                Beep = True
                Dim LTDataBuf As String() = Nothing
                ' Only the first grid row whose sound name matches is used, because of the Exit
                ' For below. If no row matches, nothing is sent or played, but the wait, relay
                ' reset and slot clearing below still run.
                For n = 0 To Me.SoundsGrid.RowCount - 1
                    If LTArray(0) = Me.SoundsGrid.Item("SoundsCombo", n).Value Then
                        Volume = Me.SoundsGrid.Item("RS232Volume", n).Value
                        Int1Playlist = Nothing
                        If Variables.Int1Active = True Then
                            LTDataBuf = Split(LTArray(1), vbTab)
                            ' Stopping at Length - 2 drops the last split element. For example,
                            ' "A\tB\t" splits to {"A","B",""} and concatenates to "AB".
                            For LevelLoop = 0 To LTDataBuf.Length - 2
                                Int1Playlist &= LTDataBuf(LevelLoop)
                            Next
                            If NetwerkRadio.Checked = True Then
                                Int1Playlist += AudioIntIpam
                            Else
                                Int1Playlist += AudioIntPC
                            End If
                        End If
                        Int2Playlist = Nothing
                        If Variables.Int2Active = True Then
                            LTDataBuf = Split(SndStatus, vbTab)
                            For LevelLoop = 0 To LTDataBuf.Length - 2
                                Int2Playlist &= LTDataBuf(LevelLoop)
                            Next
                            If NetwerkRadio.Checked = True Then
                                Int2Playlist += AudioIntIpam
                            Else
                                Int2Playlist += AudioIntPC
                            End If
                        End If
                        Try
                            If Variables.Int1Active Then SendToInt1(Int1Playlist)
                            If Variables.Int2Active Then SendToInt2(Int2Playlist)

                            ' Command layout is "S", the 1-based sound index in three digits, the
                            ' volume times 100 in three digits, then "0". For example, combo index
                            ' 4 and volume 0.8 give "S0050800".
                            If Variables.Int1Active Then SendToInt1("S" & Format((SoundsCombo.Items.IndexOf(Me.SoundsGrid.Item("SoundsCombo", n).Value) + 1), "000") & Format((Me.SoundsGrid.Item("RS232Volume", n).Value * 100), "000") & "0")
                            If Variables.Int2Active Then SendToInt2("S" & Format((SoundsCombo.Items.IndexOf(Me.SoundsGrid.Item("SoundsCombo", n).Value) + 1), "000") & Format((Me.SoundsGrid.Item("RS232Volume", n).Value * 100), "000") & "0")

                        Catch ex As Exception

                        End Try

                        ' This gives the interfaces 1500 ms to switch before playback starts.
                        ' It busy-waits (no messages pumped on this worker thread).
                        If NetwerkRadio.Checked = True Then
                            Tijd = Now
                            ExpireTime = Tijd.AddMilliseconds(1500)
                            Do While ExpireTime > Now
                                DoEventsOnUi()
                            Loop
                        End If

                        If SerieleRadio.Checked = True Then
                            Tijd = Now
                            ExpireTime = Tijd.AddMilliseconds(1500)
                            Do While ExpireTime > Now
                                DoEventsOnUi()
                            Loop
                        End If

                        Try
                            ' With network audio the local player runs at volume 0.
                            If NetwerkRadio.Checked = True Then Volume = 0
                            PlayMP3.PlayerMP3(Application.StartupPath + "\Geluiden\" + Me.SoundsGrid.Item("SoundsCombo", n).Value + ".mp3", SoundCardsCombo.SelectedIndex, Volume, False)
                        Catch ex As Exception

                        End Try

                        Exit For
                    End If
                Next

                Dim Cnt As Integer = 0
                ' Polls every 50 ms for at most 1800 rounds, so about 90 seconds at least, unless
                ' PlayAudio_DonePlayEvent sets LestijdCancel first.
                Do Until Variables.LestijdCancel = True Or Cnt >= 1800
                    Cnt += 1
                    DoEventsOnUi()
                    Thread.Sleep(50)
                Loop
                PlayMP3.PlayerMP3Stop()
                Int1Playlist = Nothing
                ' The reset sequence is built the same way as the play lists, with the trailing
                ' element dropped and AudioIntAllOff appended. It is sent to both interfaces
                ' regardless of Int1Active and Int2Active.
                LTDataBuf = Split(ResetRelaysLTRS232_1(), vbTab)
                For LevelLoop = 0 To LTDataBuf.Length - 2
                    Int1Playlist &= LTDataBuf(LevelLoop)
                Next
                Int1Playlist += AudioIntAllOff
                SendToInt1(Int1Playlist)
                Int1Playlist = Nothing
                LTDataBuf = Split(ResetRelaysLTRS232_2(), vbTab)
                For LevelLoop = 0 To LTDataBuf.Length - 2
                    Int1Playlist &= LTDataBuf(LevelLoop)
                Next
                Int1Playlist += AudioIntAllOff
                SendToInt2(Int1Playlist)
                ' Gives the relays one second to settle before the next slot starts.
                Tijd = Now
                ExpireTime = Tijd.AddMilliseconds(1000)
                Do While ExpireTime > Now
                    DoEventsOnUi()
                Loop

            End If
            ' The slot is cleared whether or not it held anything, so each entry plays at most
            ' once per run.
            Variables.LTPlayList(LestijdenBackgroundWorkerLoop) = ""
        Next
        ' Busy state, LTOn and the saved volume are restored only after all eight slots are done.
        SendBusy(False, "", "")
        Variables.LTOn = False
        VolumeControl.SetPlayVolume(vcPlayDest.vcWaveOut, OldVolume)
    End Sub

    Private Sub LestijdenBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles LestijdenBackgroundWorker.RunWorkerCompleted
        ' Runs after every DoWork exit, including the early blocked returns, and resends any music
        ' command buffered for each interface.
        If Variables.MusicOnBuf1 <> "" Then SendToInt1(Variables.MusicOnBuf1)
        If Variables.MusicOnBuf2 <> "" Then SendToInt2(Variables.MusicOnBuf2)
    End Sub

    Private Sub PlayAudio_DonePlayEvent(ByVal sender As Object, ByVal e As EventArgs)
        ' Ends the wait loop in LestijdenBackgroundWorker_DoWork early, so the next slot starts
        ' once playback finishes.
        Variables.LestijdCancel = True
    End Sub

End Class
