' This code sends commands and audio-stream setup from the Config form, and handles the grids'
' editing behaviour. Each Send function and ClockSync builds a command string with a leading
' command word, this machine's IP from MyIPCombo and the DataServerPort text, all separated by
' Chr(255). It then passes the string to SendTCPClient and returns that call's result.
' StartClients, StartAudioClient1/2, StopAudioClient and SetWavinActive bring the shared waveIn
' capture and the two ipClient streams up and down in a fixed order, using the ClientNSetupFailed
' flags. The grid handlers reorder rows, commit checkbox clicks at once, limit description width
' and push group names to Main.
Imports VCProX
Imports System.Resources
Imports NAudio.Wave
Imports NAudio.Codecs
Imports System.Windows.Forms

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The header carries the CalamiteitenOn state and ends with Chr(255), so Data is appended as
    ''' the remaining fields.
    ''' </summary>
    Public Function SendSetCalamiTeiten(ByVal ip As String, ByVal port As Integer, ByVal Data As String) As Boolean
        Dim DataToSend As String
        DataToSend = "SetCalamiteitenRelays" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255) & CalamiteitenOn.ToString & Chr(255)
        DataToSend = DataToSend & Data
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' Unlike the other senders, this one takes no Data. The Open flag and User name are the last
    ''' fields, and a trailing Chr(255) follows them.
    ''' </summary>
    Public Function SendConfigOpen(ByVal ip As String, ByVal port As Integer, ByVal Open As Boolean, ByVal User As String) As Boolean
        Dim DataToSend As String
        DataToSend = "ConfigAcces" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255) & Open.ToString & Chr(255) & User & Chr(255)
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' BhvOn, CurrentBhv and MeClient come before Data here, while SetAlarm places its own state
    ''' after Data, so the field order differs between the two commands.
    ''' </summary>
    Public Function SendSetBhv(ByVal ip As String, ByVal port As Integer, ByVal Data As String) As Boolean
        Dim DataToSend As String
        DataToSend = "SetBhv" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255) & BhvOn.ToString & Chr(255) & CurrentBhv.ToString & Chr(255) & MeClient.ToString & Chr(255)
        DataToSend = DataToSend & Data
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' Data sits between the header and the AlarmOn/MeClient fields, and no separator follows
    ''' MeClient.
    ''' </summary>
    Public Function SendSetAlarm(ByVal ip As String, ByVal port As Integer, ByVal Data As String) As Boolean
        Dim DataToSend As String
        DataToSend = "SetAlarm" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255)
        DataToSend = DataToSend & Data & Chr(255) & AlarmOn.ToString & Chr(255) & MeClient.ToString
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' Only the common header is added; Data is appended verbatim.
    ''' </summary>
    Public Function SendManLT(ByVal ip As String, ByVal port As Integer, ByVal Data As String) As Boolean
        Dim DataToSend As String
        DataToSend = "ManLT" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255)
        DataToSend = DataToSend & Data
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' Port arrives as a string and CInt converts it, so non-numeric text throws before anything is
    ''' sent. If both checkboxes are ticked, the DCF test runs second and its command wins. If
    ''' neither is ticked, DataToSend stays Nothing when it is passed on.
    ''' </summary>
    Public Function ClockSync(ByVal IP As String, ByVal Port As String) As Boolean
        Dim DataToSend As String = Nothing
        If TimeserverActive.Checked = True Then
            DataToSend = "ClockSync" & Chr(255) & MyIPCombo.Text & Chr(255) & _
            DataServerPort.Text & Chr(255)
        End If
        If DCFActive.Checked = True Then
            DataToSend = "ClockSyncDCF" & Chr(255) & MyIPCombo.Text & Chr(255) & _
            DataServerPort.Text & Chr(255)
        End If
        Return SendTCPClient(IP, CInt(Port), DataToSend)
    End Function

    ''' <summary>
    ''' Each visible row adds four 0/1 flags, each followed by a tab, in the order Block,
    ''' GroupRadio, Select, SelectGroup. Hidden rows add nothing, so positions in the message count
    ''' visible rows only. For example, a visible row with only Block ticked adds "1\t0\t0\t0\t".
    ''' </summary>
    Public Function SendBlockSelect(ByVal ip As String, ByVal port As Integer) As Boolean
        Dim DataToSend As String
        DataToSend = "BlockSelect" & Chr(255) & MyIPCombo.Text & Chr(255) & _
        DataServerPort.Text & Chr(255)
        Dim i As Integer
        Dim MyRow As DataGridViewBand
        For i = 0 To LokalenGrid.RowCount - 1
            MyRow = LokalenGrid.Rows(i)
            If MyRow.Visible = True Then
                ' An empty cell and an unticked cell both give "0", and any other value gives "1".
                ' Or is not short-circuiting, so both comparisons are evaluated.
                If LokalenGrid.Item("BlockCol", i).Value = Nothing Or LokalenGrid.Item("BlockCol", i).Value = False Then
                    DataToSend = DataToSend & "0"
                Else
                    DataToSend = DataToSend & "1"
                End If
                DataToSend = DataToSend & vbTab
                If LokalenGrid.Item("GroupRadioCol", i).Value = Nothing Or LokalenGrid.Item("GroupRadioCol", i).Value = False Then
                    DataToSend = DataToSend & "0"
                Else
                    DataToSend = DataToSend & "1"
                End If
                DataToSend = DataToSend & vbTab
                If LokalenGrid.Item("SelectCol", i).Value = Nothing Or LokalenGrid.Item("SelectCol", i).Value = False Then
                    DataToSend = DataToSend & "0"
                Else
                    DataToSend = DataToSend & "1"
                End If
                DataToSend = DataToSend & vbTab
                If LokalenGrid.Item("SelectGroupCol", i).Value = Nothing Or LokalenGrid.Item("SelectGroupCol", i).Value = False Then
                    DataToSend = DataToSend & "0"
                Else
                    DataToSend = DataToSend & "1"
                End If
                DataToSend = DataToSend & vbTab
            End If
        Next
        Return SendTCPClient(ip, port, DataToSend)
    End Function

    ''' <summary>
    ''' Registers the consumer with the provider through AddConsumer.
    ''' </summary>
    Public Sub SetLink(ByRef provider As IvcproProvider, ByRef consumer As IvcproConsumer)
        provider.AddConsumer(consumer)
    End Sub

    ''' <summary>
    ''' Maps AudioCodec positions 0 to 5 onto NAudio WaveFormatEncoding values as integers. Any
    ''' other index, including -1 when nothing is selected, yields Unknown.
    ''' </summary>
    Private Function CodecTag() As Integer
        If AudioCodec.SelectedIndex = 0 Then
            Return NAudio.Wave.WaveFormatEncoding.Pcm
        ElseIf AudioCodec.SelectedIndex = 1 Then
            Return NAudio.Wave.WaveFormatEncoding.Adpcm
        ElseIf AudioCodec.SelectedIndex = 2 Then
            Return NAudio.Wave.WaveFormatEncoding.ALaw
        ElseIf AudioCodec.SelectedIndex = 3 Then
            Return NAudio.Wave.WaveFormatEncoding.MuLaw
        ElseIf AudioCodec.SelectedIndex = 4 Then
            Return NAudio.Wave.WaveFormatEncoding.Gsm610
        ElseIf AudioCodec.SelectedIndex = 5 Then
            Return NAudio.Wave.WaveFormatEncoding.MpegLayer3
        Else
            Return NAudio.Wave.WaveFormatEncoding.Unknown
        End If
    End Function

    ''' <summary>
    ''' These flags are set only in the Catch blocks of StartAudioClient1/2. StartClients reads them
    ''' to decide whether to activate each ipClient.
    ''' </summary>
    Private Client1SetupFailed As Boolean = False
    Private Client2SetupFailed As Boolean = False

    ''' <summary>
    ''' The capture device and codec1 are configured first, mono at the AudioRate sample rate. This
    ''' happens outside any Try, so non-numeric AudioRate text makes the whole sub throw before
    ''' either client starts.
    ''' </summary>
    Public Sub StartClients(ByVal Start1 As Boolean, ByVal Start2 As Boolean)
        waveIn.DeviceId = cbInDevice1.SelectedIndex
        waveIn.PcmSamplesPerSec = Convert.ToInt32(AudioRate.Text)
        codec1.PcmSamplesPerSec = Convert.ToInt32(AudioRate.Text)
        codec1.FormatTag = CodecTag()
        codec1.PcmNumChannels = 1
        Try
            If Start1 And Int1Active = True Then
                StartAudioClient1()
                ' This loop waits about 150 ms while still processing window messages, so the UI
                ' keeps responding between setup and activation.
                Dim dtime1 As DateTime = Now.AddMilliseconds(150)
                While dtime1 > Now
                    Application.DoEvents()
                End While
                ' An incomplete grid row makes StartAudioClient1 exit without setting the failure
                ' flag, so this line still activates ipClient1 with whatever host and port it
                ' already had.
                If Client1SetupFailed = False Then ipClient1.Active = True
            End If
        Catch ex As Exception
        End Try
        ' A separate Try lets client 2 start even when client 1 threw.
        Try
            If Start2 And Int2Active = True Then
                StartAudioClient2()
                Dim dtime2 As DateTime = Now.AddMilliseconds(150)
                While dtime2 > Now
                    Application.DoEvents()
                End While
                If Client2SetupFailed = False Then ipClient2.Active = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses row 0 of AudioStreamingGrid for interface 1. The proto, port and host are copied into
    ''' ipClient1 and mirrored in the textboxes. After a short message-pumping pause, a LIST request
    ''' is sent. Any exception marks the setup as failed.
    ''' </summary>
    Sub StartAudioClient1()
        Client1SetupFailed = False
        Try
            ' A cell holding Nothing compares equal to "" here, so a never-filled IP or data-port
            ' cell counts as blank and ends setup silently.
            If AudioStreamingGrid.Item("AudioIntIP", 0).Value = "" Or AudioStreamingGrid.Item("AudioIntDataPort", 0).Value = "" _
            Or AudioStreamingGrid.Item("AudioIntActive", 0).Value = False Then Exit Sub
            ipClient1.Proto = cbClientProto1.SelectedIndex
            ipClient1.Port = CStr(AudioStreamingGrid.Item("AudioIntAudioPort", 0).Value)
            tbClientPort1.Text = CStr(AudioStreamingGrid.Item("AudioIntAudioPort", 0).Value)
            tbHost1.Text = CStr(AudioStreamingGrid.Item("AudioIntIP", 0).Value)
            ipClient1.Host = CStr(AudioStreamingGrid.Item("AudioIntIP", 0).Value)
            Dim dtime1 As DateTime = Now.AddMilliseconds(150)
            While dtime1 > Now
                Application.DoEvents()
            End While
            ' Val takes the leading number and Format pads it to five digits, so audio port 4000
            ' sends "LIST04000".
            SendToInt1("LIST" & Format(Val(AudioStreamingGrid.Item("AudioIntAudioPort", 0).Value), "00000"))
        Catch ex As Exception
            Client1SetupFailed = True
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors StartAudioClient1 for row 1, ipClient2 and SendToInt2.
    ''' </summary>
    Sub StartAudioClient2()
        Client2SetupFailed = False
        Try
            If AudioStreamingGrid.Item("AudioIntIP", 1).Value = "" Or AudioStreamingGrid.Item("AudioIntDataPort", 1).Value = "" _
            Or AudioStreamingGrid.Item("AudioIntActive", 1).Value = False Then Exit Sub
            ipClient2.Proto = cbClientProto2.SelectedIndex
            ipClient2.Port = CStr(AudioStreamingGrid.Item("AudioIntAudioPort", 1).Value)
            tbClientPort2.Text = CStr(AudioStreamingGrid.Item("AudioIntAudioPort", 1).Value)
            tbHost2.Text = CStr(AudioStreamingGrid.Item("AudioIntIP", 1).Value)
            ipClient2.Host = CStr(AudioStreamingGrid.Item("AudioIntIP", 1).Value)
            Dim dtime2 As DateTime = Now.AddMilliseconds(150)
            While dtime2 > Now
                Application.DoEvents()
            End While
            SendToInt2("LIST" & Format(Val(AudioStreamingGrid.Item("AudioIntAudioPort", 1).Value), "00000"))
        Catch ex As Exception
            Client2SetupFailed = True
        End Try
    End Sub

    ''' <summary>
    ''' Capture stops first, then END goes to each active interface, and then both clients are
    ''' deactivated. A single Try wraps these steps, so an exception from SendToInt1 skips every
    ''' step after it.
    ''' </summary>
    Sub StopAudioClient()
        SetWavinActive(False)
        Try
            If Int1Active = True Then SendToInt1("END")
            If Int2Active = True Then SendToInt2("END")
            ipClient1.Active = False
            ipClient2.Active = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Interfaces 1 and 2 share one waveIn. It is switched on after a 50 ms message-pumping pause
    ''' if either interface is active. The Active test means the second block only adds the delay
    ''' once the first has already started capture.
    ''' </summary>
    Sub SetWavinActive(ByVal Active As Boolean)
        If Active = True Then
            Try
                If Int1Active = True Then
                    Dim dtime As DateTime = Now.AddMilliseconds(50)
                    While dtime > Now
                        Application.DoEvents()
                    End While
                    If waveIn.Active = False Then waveIn.Active = True
                End If
            Catch ex As Exception
            End Try
            Try
                If Int2Active = True Then
                    Dim dtime As DateTime = Now.AddMilliseconds(50)
                    While dtime > Now
                        Application.DoEvents()
                    End While
                    If waveIn.Active = False Then waveIn.Active = True
                End If
            Catch ex As Exception
            End Try
        Else
            Try
                If waveIn.Active = True Then waveIn.Active = False
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Greys the grid and its headers while disabled and restores white/blue when enabled.
    ''' ClearSelection drops the highlighted cell in both states.
    ''' </summary>
    Private Sub AudioStreamingGrid_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AudioStreamingGrid.EnabledChanged
        If AudioStreamingGrid.Enabled = False Then
            AudioStreamingGrid.DefaultCellStyle.BackColor = Color.LightGray
            AudioStreamingGrid.DefaultCellStyle.ForeColor = Color.Gray
            AudioStreamingGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(180, 180, 180)
            AudioStreamingGrid.ClearSelection()
        Else
            AudioStreamingGrid.DefaultCellStyle.BackColor = Color.White
            AudioStreamingGrid.DefaultCellStyle.ForeColor = Color.Black
            AudioStreamingGrid.ColumnHeadersDefaultCellStyle.BackColor = Color.Blue
            AudioStreamingGrid.ClearSelection()
        End If
    End Sub

    ''' <summary>
    ''' StartupFlag stops these refreshes while the form is being filled. After that, each edit
    ''' refreshes Main's rows and the input columns.
    ''' </summary>
    Private Sub AudioStreamingGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles AudioStreamingGrid.CellValueChanged
        If StartupFlag = True Then Exit Sub
        Main.ShowABRows()
        SetInputColumns()
    End Sub

    ''' <summary>
    ''' Column -1 is the row header. Switching EditMode around EndEdit commits a checkbox click
    ''' immediately, which fires CellValueChanged, instead of waiting until the cell is left.
    ''' </summary>
    Private Sub LokalenGrid_CellMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LokalenGrid.CellMouseUp
        If e.ColumnIndex = -1 Then Exit Sub
        Dim DataType As Type = LokalenGrid.Columns(e.ColumnIndex).GetType()
        If DataType.Name = "DataGridViewCheckBoxColumn" Then
            LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
            LokalenGrid.EndEdit()
            LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter
            LokalenGrid.Select()
        End If
    End Sub

    ''' <summary>
    ''' A right-click makes the clicked cell current, so the column context-menu items act on the
    ''' clicked column.
    ''' </summary>
    Private Sub LokalenGrid_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles LokalenGrid.CellMouseDown
        If e.RowIndex = -1 Then Exit Sub
        If e.Button = Windows.Forms.MouseButtons.Right Then
            LokalenGrid.CurrentCell = LokalenGrid.Rows(e.RowIndex).Cells(e.ColumnIndex)
        End If
    End Sub

    ''' <summary>
    ''' Shift+Up or Shift+Down swaps every cell value of the current row with the nearest visible
    ''' row above or below, skipping hidden rows. For example, with row 3 hidden, Shift+Up on row 4
    ''' swaps with row 2. If no visible row exists in that direction, StopRow stays -1, and the
    ''' indexer throws into the empty Catch.
    ''' </summary>
    Private Sub LokalenGrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles LokalenGrid.KeyDown
        Dim TempDescr As String = Nothing
        Dim i, k, r As Integer
        r = LokalenGrid.CurrentCell.RowIndex
        Dim StopRow As Integer = -1
        Dim StartRow As Integer = -1
        Try
            If My.Computer.Keyboard.ShiftKeyDown Then
                TempDescr = Nothing
                If e.KeyCode = Keys.Up Then
                    If LokalenGrid.CurrentCell.RowIndex > 0 Then
                        ' Scanning upward from row 0 and stopping at r leaves StopRow on the last
                        ' visible row before r.
                        For i = 0 To LokalenGrid.RowCount - 1
                            If i = r Then Exit For
                            If LokalenGrid.Rows(i).Visible = True Then
                                StopRow = i
                            End If
                        Next
                        For k = 0 To LokalenGrid.ColumnCount - 1
                            TempDescr = LokalenGrid.Item(k, StopRow).Value
                            LokalenGrid.Item(k, StopRow).Value = LokalenGrid.Item(k, r).Value
                            LokalenGrid.Item(k, r).Value = TempDescr
                        Next
                    End If
                End If
                If e.KeyCode = Keys.Down Then
                    ' Shift+Down is ignored from row 242 onward.
                    If r < 242 Then
                        ' Scanning from the bottom and stopping at r leaves StopRow on the first
                        ' visible row after r.
                        For i = LokalenGrid.RowCount - 1 To 0 Step -1
                            If i = r Then Exit For
                            If LokalenGrid.Rows(i).Visible = True Then
                                StopRow = i
                            End If
                        Next
                        For k = 0 To LokalenGrid.ColumnCount - 1
                            TempDescr = LokalenGrid.Item(k, StopRow).Value
                            LokalenGrid.Item(k, StopRow).Value = LokalenGrid.Item(k, r).Value
                            LokalenGrid.Item(k, r).Value = TempDescr
                        Next
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The RMLokalen menu is offered only over data cells of checkbox columns. Headers and other
    ''' columns get no context menu.
    ''' </summary>
    Private Sub LokalenGrid_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LokalenGrid.CellMouseEnter
        Dim DataType As Type = LokalenGrid.Columns(e.ColumnIndex).GetType()
        If e.RowIndex = -1 Or DataType.Name <> "DataGridViewCheckBoxColumn" Then
            LokalenGrid.ContextMenuStrip = Nothing
        Else
            LokalenGrid.ContextMenuStrip = RMLokalen
        End If
    End Sub

    ''' <summary>
    ''' Changes made while the form is hidden, such as loading, do not set ABChanged.
    ''' </summary>
    Private Sub LokalenGrid_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles LokalenGrid.CellValueChanged
        If Me.Visible = True Then ABChanged = True
    End Sub

    ''' <summary>
    ''' The grid reuses its editing TextBox between cells. Removing the handler before adding it
    ''' keeps exactly one KeyPress handler attached.
    ''' </summary>
    Private Sub LokalenGrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles LokalenGrid.EditingControlShowing
        Dim valueColumnIndex As Integer = LokalenGrid.CurrentCell.ColumnIndex
        If LokalenGrid.Columns(valueColumnIndex).Name = "DescriptionCol" Then
            Dim tBox As TextBox = e.Control
            e.Control.Font = LokalenGrid.DefaultCellStyle.Font
            RemoveHandler tBox.KeyPress, AddressOf TextBox_KeyPress
            AddHandler tBox.KeyPress, AddressOf TextBox_KeyPress
        End If
    End Sub

    ''' <summary>
    ''' A printable key is rejected once the existing text measures over 200 pixels in Main.Loknm1's
    ''' font. The measurement is taken before the new character is added, so the final text can pass
    ''' 200 by one character; for example, text measuring 205 px blocks the next letter. Control
    ''' keys are always let through.
    ''' </summary>
    Private Sub TextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Dim Data As String = Nothing
        If Not Char.IsControl(e.KeyChar) Then
            Data = sender.text
            Dim MySize As Size = TextRenderer.MeasureText(Data, Main.Loknm1.Font)
            If MySize.Width > 200 And e.KeyChar <> ChrW(Keys.Back) Then
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the current column to True in every row, hidden rows included. The EditMode/EndEdit
    ''' switch commits the values as in CellMouseUp.
    ''' </summary>
    Private Sub SelecteerKolomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SelecteerKolomToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To LokalenGrid.RowCount - 1
            LokalenGrid.Item(LokalenGrid.CurrentCell.ColumnIndex, i).Value = True
        Next
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
        LokalenGrid.EndEdit()
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter
    End Sub

    ''' <summary>
    ''' Clears the current column in every row, hidden ones included, and commits the change the
    ''' same way.
    ''' </summary>
    Private Sub DeselecteerKolomToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DeselecteerKolomToolStripMenuItem.Click
        Dim i As Integer
        For i = 0 To LokalenGrid.RowCount - 1
            LokalenGrid.Item(LokalenGrid.CurrentCell.ColumnIndex, i).Value = False
        Next
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnKeystroke
        LokalenGrid.EndEdit()
        LokalenGrid.EditMode = DataGridViewEditMode.EditOnEnter
    End Sub

    ''' <summary>
    ''' StartupFlag and Me.Visible keep loading from triggering the updates and GroupsChanged. Any
    ''' GrpDescr edit rewrites all group labels on Main, with row i feeding control Groupnm(i+1);
    ''' for example, row 0 feeds Groupnm1.
    ''' </summary>
    Private Sub GrpDescrpGrid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrpDescrpGrid.CellValueChanged
        Dim i As Integer
        If StartupFlag = True Then Exit Sub
        If Me.Visible = True Then GroupsChanged = True
        If GrpDescrpGrid.Columns(e.ColumnIndex).Name <> "GrpDescr" Then Exit Sub
        For i = 0 To GrpDescrpGrid.RowCount - 1
            Main.Controls("Groupnm" + (i + 1).ToString).Text = CStr(GrpDescrpGrid.Item("GrpDescr", i).Value)
        Next
    End Sub


    ''' <summary>
    ''' The same reuse-safe pattern attaches TextBox_KeyPress2 once to the GrpDescr editor.
    ''' </summary>
    Private Sub GrpDescrpGrid_EditingControlShowing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles GrpDescrpGrid.EditingControlShowing
        Dim valueColumnIndex As Integer = GrpDescrpGrid.CurrentCell.ColumnIndex
        If GrpDescrpGrid.Columns(valueColumnIndex).Name = "GrpDescr" Then
            Dim tBox As TextBox = e.Control
            e.Control.Font = GrpDescrpGrid.DefaultCellStyle.Font
            RemoveHandler tBox.KeyPress, AddressOf TextBox_KeyPress2
            AddHandler tBox.KeyPress, AddressOf TextBox_KeyPress2
        End If
    End Sub

End Class
