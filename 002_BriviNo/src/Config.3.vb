' Reads and writes three channels for the Config form: serial frames marked by "I" and "O", a
' microphone button on a serial port's CTS line, and TCP traffic. SerialTimer_Tick cuts frames out
' of ReceiveBuffer into ReceiveQueue, and RS232RelaySend builds a relay frame with an XOR checksum
' in ComBuffer. The Start button drives a Dart.Sockets server that puts each received segment,
' tagged with the sender's IP, on NetwStringQueue and echoes it back. Outgoing messages are fields
' joined by Chr(255) and sent by SendTCPClient, which polls with Application.DoEvents while
' StillSending is True.
Imports System.Net
Imports Dart.Sockets

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Private Sub SerialTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialTimer.Tick
        Dim Eindex As Integer
        Dim S As String
        Dim PLCbegin As Integer
        Dim PLCbuf As String


        ' In demo mode pending serial input is dropped, so nothing is parsed.
        If DemoMode Then ReceiveBuffer = Nothing
        If ReceiveBuffer = Nothing Then Exit Sub

        PLCbuf = ""
Loop1:
        Eindex = 0 : PLCbegin = 0
        ' A frame needs both markers; if either is missing, control goes to exitloop, which clears
        ' the queue.
        If InStr(ReceiveBuffer, "I") = 0 Then GoTo exitloop
        If InStr(ReceiveBuffer, "O") = 0 Then GoTo exitloop
        PLCbegin = InStr(ReceiveBuffer, "I")
        ' Drops everything before the first "I", so "xxI0…O" becomes "I0…O" and the frame starts
        ' at position 1.
        If PLCbegin > 1 Then ReceiveBuffer = Mid$(ReceiveBuffer, PLCbegin)
        Eindex = InStr(ReceiveBuffer, "O")

        ' PLCbuf runs from "I" up to and including the first "O", for example "I010405O" with
        ' Eindex = 8.
        PLCbuf = Strings.Left(ReceiveBuffer, Eindex)

        If Strings.Left(PLCbuf, 1) = "I" Then
            ' The frame "I010405O" is consumed from the buffer but never queued.
            If PLCbuf <> "I010405O" Then ReceiveQueue.Enqueue(PLCbuf)
            ReceiveBuffer = Mid$(ReceiveBuffer, Eindex + 1)
            ' With nothing queued, exitloop starts another pass if a further frame is still in the
            ' buffer.
            If ReceiveQueue.Count = 0 Then GoTo exitloop

            ' The ninth character of the oldest queued frame gives its kind. On "E" the tick ends,
            ' and that frame stays at the head of the queue with the rest of the buffer.
            If Mid$(ReceiveQueue.Peek, 9, 1) = "E" Then Exit Sub
            If Mid$(ReceiveQueue.Peek, 9, 1) = "D" Then ' there is data from CAN

                S = ReceiveQueue.Dequeue

                Dim MSL As String
                Dim MSH As String
                Dim SH As String

                ' The four two-digit hex bytes at positions 12 to 19 come lowest byte first.
                ' Joining them in reverse gives one big-endian hex number, so "78","56","34","12"
                ' becomes "12345678" = &H12345678.
                MSL = Mid$(S, 12, 2)
                MSH = Mid$(S, 14, 2)
                SH = Mid$(S, 16, 2)
                Dim SL As String = Mid$(S, 18, 2)
                Dim CanBin As Integer = Convert.ToInt32(SL & SH & MSH & MSL, 16)

                Dim CanBin2 As String = Main.IntToBin(CanBin)
                ' PadLeft fills only up to 32 characters. Left 30 then drops the last two
                ' characters, and Right 15 keeps characters 16 to 30 of the padded string.
                CanBin2 = CanBin2.PadLeft(32, "0")
                CanBin2 = Strings.Left(CanBin2, 30)
                CanBin2 = Strings.Right(CanBin2, 15)
                ' At most one data frame is handled per tick; later frames wait in the buffer for
                ' the next tick.
                Exit Sub
            End If
        End If

exitloop:
        ' The loop repeats while the buffer still holds both markers; otherwise queued frames are
        ' discarded.
        If InStr(ReceiveBuffer, "I") = 0 Or InStr(ReceiveBuffer, "O") = 0 Then
            ReceiveQueue.Clear()
            Exit Sub
        End If
        GoTo Loop1
    End Sub

    ''' <summary>
    ''' Only builds the frame in ComBuffer; nothing is written to the port here.
    ''' </summary>
    Private Sub RS232RelaySend()
        Dim X, Y As Integer
        Dim S As Byte
        Dim A As String
        Dim B As String

        If DemoMode Then Exit Sub
        If SerialPort1.IsOpen = False Then Exit Sub

        S = 0
        A = Nothing

        ' Each relay byte becomes two hex digits, with a leading zero below 16. RelaisBits1 = 5
        ' and RelaisBits2 = 200 give "05C8".
        B = Hex(RelaisBits1).ToString
        If RelaisBits1 < 16 Then
            A = "0" + B
        Else
            A = B
        End If

        B = Hex(RelaisBits2).ToString
        If RelaisBits2 < 16 Then
            A = A + "0" + B
        Else
            A = A + B
        End If

        ' The 9-character header plus 4 relay digits makes 13 characters, so the hex bytes after
        ' "I" occupy positions 2 to 13.
        ComBuffer = "I05030A00" & A
        ' XORs the six bytes 05, 03, 0A, 00 and the two relay bytes. For "05C8": 05^03=06, ^0A=0C,
        ' ^00=0C, ^05=09, ^C8=C1, giving the frame "I05030A0005C8C1O".
        For X = 2 To 12 Step 2
            S = S Xor Val("&H" & Mid$(ComBuffer, X, 2))
        Next
        ' The checksum is padded to two digits before the "O" end marker is appended.
        If S < 16 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(S).ToString & "O"

    End Sub

#Region "RS 232 Grid"

    ''' <summary>
    ''' Greys the grid when disabled and restores its colours when enabled. Selection is cleared in
    ''' both cases so no cell stays highlighted.
    ''' </summary>
    Private Sub RS232Grid_EnabledChanged(sender As Object, e As System.EventArgs) Handles RS232Grid.EnabledChanged
        If RS232Grid.Enabled = False Then
            Me.RS232Grid.DefaultCellStyle.BackColor = Color.LightGray
            Me.RS232Grid.DefaultCellStyle.ForeColor = Color.Gray
            Me.RS232Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.FromArgb(180, 180, 180)
            RS232Grid.ClearSelection()
        Else
            Me.RS232Grid.DefaultCellStyle.BackColor = Color.White
            Me.RS232Grid.DefaultCellStyle.ForeColor = Color.Black
            Me.RS232Grid.ColumnHeadersDefaultCellStyle.BackColor = Color.Blue
            RS232Grid.ClearSelection()
        End If
    End Sub

    Private Sub RS232Grid_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles RS232Grid.CellValueChanged
        ' While StartupFlag is set, value changes cause no refresh of the main form or the input
        ' columns.
        If StartupFlag = True Then Exit Sub
        Main.ShowABRows()
        SetInputColumns()
    End Sub

    Private Sub RS232Grid_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles RS232Grid.CellMouseUp
        ' Ending the edit on mouse up commits the checkbox at once, so CellValueChanged fires
        ' without leaving the cell.
        If sender.columns(e.ColumnIndex).name = "RS232Active" Then
            RS232Grid.EndEdit()
        End If
    End Sub

    Private Sub RS232Grid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles RS232Grid.EditingControlShowing
        ' The grid reuses its editing control, so the handler is removed before it is added. This
        ' keeps the handler attached only once however often the editor is shown.
        If RS232Grid.Columns(RS232Grid.CurrentCell.ColumnIndex).Name = "RSPort" Then
            Dim comboBoxView As ComboBox = CType(e.Control, ComboBox)
            If comboBoxView IsNot Nothing Then
                RemoveHandler comboBoxView.SelectionChangeCommitted, AddressOf ComboBox_SelectionChangeCommitted
                AddHandler comboBoxView.SelectionChangeCommitted, AddressOf ComboBox_SelectionChangeCommitted
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the chosen text into the current cell and ends the edit, so the port choice commits
    ''' as soon as it is picked.
    ''' </summary>
    Private Sub ComboBox_SelectionChangeCommitted(sender As Object, e As EventArgs)
        Dim comboBox As ComboBox = DirectCast(sender, ComboBox)
        Dim row As Integer = RS232Grid.CurrentCell.RowIndex
        Dim selectedValue As String = comboBox.Text
        RS232Grid.CurrentCell.Value = comboBox.Text
        RS232Grid.EndEdit()
    End Sub

#End Region

    Private Sub USBComMic_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles USBComMic.SelectedIndexChanged
        Dim junk As String

        ' An empty selection just closes the microphone port.
        If USBComMic.Text = "" Then
            SerialPort1.Close()
            Exit Sub
        End If
        Try
            SerialPort1.Close()
            ' The port name is the first six characters, trimmed: "COM12 USB" gives "COM12".
            SerialPort1.PortName = Trim(Strings.Left(USBComMic.Text, 6))
            SerialPort1.Open()
            ' Reading right after opening throws away anything already buffered on the port.
            junk = SerialPort1.ReadExisting
            MicDtrEnabled = True
            MicRtsEnabled = True
        Catch ex As Exception
            ' On failure the message is shown and the DTR/RTS flags keep their previous values.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' SerialPort raises PinChanged on a worker thread. Any pin change re-reads CTS, so even a
    ''' non-CTS change enqueues the current state again. MicButtonDown holds the latest state, and
    ''' MicButtonQueue records every "DOWN"/"UP" transition.
    ''' </summary>
    Private Sub SerialPort1_PinChanged(ByVal sender As Object, ByVal e As System.IO.Ports.SerialPinChangedEventArgs) Handles SerialPort1.PinChanged
        If SerialPort1.IsOpen = False Then Exit Sub
        Try
            If SerialPort1.CtsHolding = True Then
                MicButtonDown = True
                MicButtonQueue.Enqueue("DOWN")
            Else
                MicButtonDown = False
                MicButtonQueue.Enqueue("UP")
            End If

        Catch ex As Exception

        End Try
    End Sub

#Region "TCP/IP Keuzehulp.vb"
    ''' <summary>
    ''' If the label splits into more than 14 lines, only the last 15 pieces are kept before msg is
    ''' appended. Because messages end in vbCrLf, the last piece is usually empty.
    ''' </summary>
    Private Sub AppendStatus(ByVal msg As String)
        Dim lines() As String = Split(lblStatus.Text, vbCrLf)
        If lines.Length > 14 Then
            lblStatus.Text = ""
            For i As Integer = lines.Length - 15 To lines.Length - 1
                lblStatus.Text += lines(i)
                If i < lines.Length - 1 Then lblStatus.Text += vbCrLf
            Next
        End If
        lblStatus.Text &= msg
    End Sub

    Public Sub FillAddressCombo()
        Dim Ip As IPAddress
        Dim myIPs As New IPHostEntry
        myIPs = Dns.GetHostEntry(Dns.GetHostName)
        For CntrIP As Long = 0 To myIPs.AddressList.Length - 1
            Ip = myIPs.AddressList(CntrIP)
        Next
    End Sub

    ''' <summary>
    ''' Each connection gets its own buffer of 1,024,001 bytes, since VB arrays include the upper
    ''' bound. Its first asynchronous read completes in client_ReadAsyncCompleted.
    ''' </summary>
    Private Sub server1_NewConnection(client As Tcp, state As Object)
        Dim buffer(1024000) As Byte
        client.ReadAsync(buffer, 0, buffer.Length, AddressOf client_ReadAsyncCompleted, Nothing)
    End Sub

    Private Sub client_ReadAsyncCompleted(client As TcpBase, segmentData As Dart.Sockets.Data, ex As Exception, state As Object)
        ' Each segment is queued as the client IP, three Chr(255), then the data text, and echoed
        ' back to the sender. A Nothing segment starts no further read, so that client's
        ' read/write cycle stops.
        Dim clientip As String = client.RemoteEndPoint.Address.ToString
        If segmentData IsNot Nothing Then
            NetwStringQueue.Enqueue(clientip & Chr(255) & Chr(255) & Chr(255) & segmentData.ToString)
            client.WriteAsync(segmentData.Buffer, segmentData.Offset, segmentData.Count, AddressOf client_WriteAsyncCompleted, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Waits about 100 ms while pumping messages, then reads again into the same buffer from offset
    ''' 0, so reads and writes alternate. Any exception closes the client.
    ''' </summary>
    Private Sub client_WriteAsyncCompleted(client As TcpBase, segmentData As Dart.Sockets.Data, ex As Exception, state As Object)
        Dim dt As DateTime = Now
        Try

            dt = dt.AddMilliseconds(100)
            Do While dt > Now
                Application.DoEvents()
            Loop

            client.ReadAsync(segmentData.Buffer, 0, segmentData.Buffer.Length, AddressOf client_ReadAsyncCompleted, Nothing)
        Catch ex1 As Exception
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The True case shows green with a ready message, empties the connection list and disables
    ''' Start. Through DataServerStart_EnabledChanged, disabling Start also locks the IP and port
    ''' fields.
    ''' </summary>
    Private Sub updateUI(enabled As Boolean)
        If enabled Then
            lblStatus.BackColor = Color.DarkSeaGreen
            AppendStatus("Server is klaar om verbindingen te ontvangen..." & vbCrLf)
            Dim localEndPoint As System.Net.IPEndPoint = TryCast(Server1.Socket.LocalEndPoint, System.Net.IPEndPoint)
            Dim ip As String
            If localEndPoint.Address.ToString() = IPAddress.Any.ToString() Then
                ip = "port " + localEndPoint.Port.ToString()
            Else
                ip = localEndPoint.ToString()
            End If
            lstConnections.Items.Clear()
            DataServerStart.Enabled = False
        Else
            lblStatus.BackColor = Color.Pink
            AppendStatus("Server is niet verbonden..." & vbCrLf)
            DataServerStart.Enabled = True
        End If
    End Sub

    Private Sub server1_ConnectionsChanged(sender As Object, e As ConnectionsChangedEventArgs) Handles Server1.ConnectionsChanged
        Try
            ' A closed connection is removed by its endpoint text and its connected time is logged
            ' in milliseconds. Any other state is treated as a new connection.
            If e.Connection.State = Dart.Sockets.ConnectionState.Closed Then
                lstConnections.Items.Remove(e.Connection.RemoteEndPoint.ToString)
                AppendStatus(e.Connection.RemoteEndPoint.ToString + "  Connection off: Connected for " + Format((Now - e.Connection.ConnectTime).TotalMilliseconds, "0") + " mS" + vbCrLf)
            Else
                lstConnections.Items.Add(e.Connection.RemoteEndPoint.ToString)
                AppendStatus(e.Connection.RemoteEndPoint.ToString + "  Connection on: " + Format(Now, "HH:mm:ss") + vbCrLf)
                lstConnections.Update()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub server1_Error(sender As Object, e As Dart.Sockets.ErrorEventArgs) Handles Server1.Error
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataServerAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerAbort.Click
        ' A Tag of "Locked" blocks the button without disabling it.
        If DataServerAbort.Tag = "Locked" Then Exit Sub
        Server1.Abort()
        ' updateUI reflects whether a socket is still bound after Abort; Start is re-enabled
        ' either way.
        Me.updateUI(Not Server1.Socket Is Nothing AndAlso Not Server1.Socket.LocalEndPoint Is Nothing)
        DataServerStart.Enabled = True
    End Sub

    Private Sub DataServerAbort_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerAbort.MouseEnter
        If DataServerAbort.Tag = "Locked" Then
            ' The No cursor signals the lock; MouseLeave always restores the arrow.
            DataServerAbort.Cursor = System.Windows.Forms.Cursors.No
        End If
    End Sub

    Private Sub DataServerAbort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerAbort.MouseLeave
        DataServerAbort.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    Sub DataServerStart_Click(sender As Object, e As EventArgs) Handles DataServerStart.Click
        ' The same button toggles the server. With no socket it listens on the MyIPCombo address
        ' and DataServerPort port, with server1_NewConnection as the per-connection callback;
        ' otherwise it closes the server.
        If DataServerStart.Tag = "Locked" Then Exit Sub
        Try
            If Server1.Socket Is Nothing Then Server1.Start(AddressOf server1_NewConnection, New Dart.Sockets.IPEndPoint(MyIPCombo.Text, Convert.ToInt32(DataServerPort.Text)), Nothing) Else Server1.Close()
        Catch ex As Exception
            ' Start errors, such as an empty or bad port, are logged on one line, and Finally
            ' refreshes the UI in every case.
            Me.AppendStatus("ERROR:" & vbCrLf + ex.Message.ToString().Replace(vbCrLf, " "))
        Finally
            Me.updateUI(Not Server1.Socket Is Nothing AndAlso Not Server1.Socket.LocalEndPoint Is Nothing)
        End Try
    End Sub

    Private Sub DataServerStart_MouseEnter(sender As Object, e As EventArgs) Handles DataServerStart.MouseEnter
        If DataServerStart.Tag = "Locked" Then
            DataServerStart.Cursor = System.Windows.Forms.Cursors.No
        End If
    End Sub

    Private Sub DataServerStart_MouseLeave(sender As Object, e As EventArgs) Handles DataServerStart.MouseLeave
        DataServerStart.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub DataServerStart_EnabledChanged(sender As Object, e As EventArgs) Handles DataServerStart.EnabledChanged
        ' The address and port can only change while Start is enabled, so they are locked while
        ' the server runs.
        If DataServerStart.Enabled = False Then
            MyIPCombo.Enabled = False
            DataServerPort.Enabled = False
        Else
            MyIPCombo.Enabled = True
            DataServerPort.Enabled = True
        End If
    End Sub

    Private Sub ClrDataText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClrDataText.Click
        DataRecieveTxt.Clear()
    End Sub

    Private Sub DataServerPort_MouseDown(sender As Object, e As MouseEventArgs) Handles DataServerPort.MouseDown
        ' When locked, a click moves focus to lblPort so the field cannot be edited.
        If DataServerPort.Tag = "Locked" Then lblPort.Focus()
    End Sub

    Private Sub DataServerPort_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerPort.MouseEnter
        If DataServerPort.Tag = "Locked" Then
            DataServerPort.Cursor = System.Windows.Forms.Cursors.No
        End If
    End Sub

    Private Sub DataServerPort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerPort.MouseLeave
        DataServerPort.Cursor = System.Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub DataServerPort_EnabledChanged(sender As Object, e As EventArgs) Handles DataServerPort.EnabledChanged
        If DataServerPort.Enabled = False Then
            MyIPCombo.Enabled = False
        Else
            MyIPCombo.Enabled = True
        End If
    End Sub

    Private Sub DataServerPort_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DataServerPort.KeyPress
        ' Enter is a control character, so it is swallowed separately. Otherwise only digits and
        ' control keys such as Backspace reach the box.
        If e.KeyChar = Chr(13) Then e.Handled = True
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Connects asynchronously and polls Connected until ConnectTimeout milliseconds pass, pumping
    ''' messages; StillSending stays True throughout. On connect it jumps to SendData, waits 50 ms,
    ''' writes the text and closes the stream.
    ''' </summary>
    Public Function SendTCPClient(ByVal IP As String, ByVal Port As Integer, ByVal Text As String) As Boolean
        Dim Successful As Boolean = True
        StillSending = True
        Dim clientSocket As New System.Net.Sockets.TcpClient()
        clientSocket.SendBufferSize = 512000
        Dim serverStream As System.Net.Sockets.NetworkStream = Nothing
        clientSocket.BeginConnect(IP, Port, Nothing, clientSocket)
        Try
            Dim dt As DateTime = Now
            dt = dt.AddMilliseconds(ConnectTimeout)
            Try
                Do While dt > Now
                    If clientSocket.Connected Then GoTo SendData
                    Application.DoEvents()
                Loop
            Catch ex As Exception
            End Try
            ' Reached only when the connect wait runs out; this path ends in False.
            StillSending = False
            clientSocket.Close()
            serverStream.Flush()
            ' (0 = -1) evaluates to False; Return 1 later converts to True.
            Return (0 = -1)
SendData:
            Try
                serverStream = clientSocket.GetStream()
                ' Encoding.Default uses the system ANSI code page, so Chr(255) separators leave as
                ' single bytes.
                Dim outStream As Byte() = System.Text.Encoding.Default.GetBytes(Text)
                dt = Now
                dt = dt.AddMilliseconds(50)
                Do While dt > Now
                    Application.DoEvents()
                Loop
                serverStream.Write(outStream, 0, outStream.Length)
                serverStream.Flush()
                serverStream.Close()
            Catch ex As Exception
                clientSocket.Close()
                StillSending = False
                Return (0 = -1)
            End Try

            StillSending = False
            Return 1

        Catch ex As Exception
            clientSocket.Close()
            StillSending = False
            Return (0 = -1)
        End Try
    End Function

    ''' <summary>
    ''' Runs the same connect, wait, write and close sequence as SendTCPClient, with the same
    ''' True/False results.
    ''' </summary>
    Public Function SendTCPClient2(ByVal IP As String, ByVal Port As Integer, ByVal Text As String) As Boolean
        Dim Successful As Boolean = True
        StillSending = True
        Dim clientSocket As New System.Net.Sockets.TcpClient()
        clientSocket.SendBufferSize = 512000
        Dim serverStream As System.Net.Sockets.NetworkStream = Nothing
        clientSocket.BeginConnect(IP, Port, Nothing, clientSocket)
        Try
            Dim dt As DateTime = Now
            dt = dt.AddMilliseconds(ConnectTimeout)
            Try
                Do While dt > Now
                    If clientSocket.Connected Then GoTo SendData
                    Application.DoEvents()
                Loop
            Catch ex As Exception
            End Try
            StillSending = False
            clientSocket.Close()
            serverStream.Flush()
            Return (0 = -1)
SendData:
            Try
                serverStream = clientSocket.GetStream()
                Dim outStream As Byte() = System.Text.Encoding.Default.GetBytes(Text)
                dt = Now
                dt = dt.AddMilliseconds(50)
                Do While dt > Now
                    Application.DoEvents()
                Loop
                serverStream.Write(outStream, 0, outStream.Length)
                serverStream.Flush()
                serverStream.Close()
            Catch ex As Exception
                clientSocket.Close()
                StillSending = False
                Return (0 = -1)
            End Try

            StillSending = False
            Return 1

        Catch ex As Exception
            clientSocket.Close()
            StillSending = False
            Return (0 = -1)
        End Try
    End Function

    Public Function SendClientActive(ip As String, port As Integer, Active As Boolean, Force As Boolean) As Boolean
        Dim outstr As String
        Dim x As Integer
        ' Fields are joined by Chr(255): command, own IP, own port, ClientTrue/ClientFalse, Force
        ' as "True"/"False", four status digits and then five single-space fields.
        outstr = "ClientActive" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
        If Active Then
            outstr = outstr & "ClientTrue"
        Else
            outstr = outstr & "ClientFalse"
        End If
        outstr = outstr & Chr(255) & Force.ToString & Chr(255)
        ' For clients 1 to 4 (grid rows 0 to 3): "1" if its LED is visible and CLActive is
        ' checked, "2" if the LED is visible and unchecked, and "0" when the LED is hidden. Two
        ' active clients, one inactive and one hidden give "1120".
        For x = 1 To 4
            If Main.Controls("CLLedOn" & x.ToString).Visible And ClientGrid.Item("CLActive", x - 1).Value = True Then
                outstr = outstr & "1"
            ElseIf ClientGrid.Item("CLActive", x - 1).Value = False And Main.Controls("CLLedOn" & x.ToString).Visible Then
                outstr = outstr & "2"
            Else
                outstr = outstr & "0"
            End If
        Next
        outstr = outstr & Chr(255) & " " & Chr(255) & " " & Chr(255) & " " & Chr(255) & " " & Chr(255) & " "
        If Not SendTCPClient(ip, port, outstr) Then Return False Else Return True
    End Function

    Public Function SendSetRadio(ip As String, port As Integer, Data As String) As Boolean
        Dim outstr As String = "SetRadioRelays" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
        ' Data goes in unchanged as one field followed by MusicOn, so any Chr(255) inside Data
        ' would create an extra field.
        outstr = outstr + Data & Chr(255) & MusicOn.ToString
        Return SendTCPClient(ip, port, outstr)
    End Function

    Public Function SendSetCall(ip As String, port As Integer, Data As String) As Boolean
        Dim outstr As String = "SetCallRelays" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
        ' Unlike SendSetRadio, the on flag (CallOn) comes before Data.
        outstr = outstr & CallOn.ToString & Chr(255)
        outstr = outstr & Data
        Return SendTCPClient(ip, port, outstr)
    End Function

#End Region

End Class
