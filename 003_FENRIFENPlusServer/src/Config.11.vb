Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Net
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports NAudio
Imports NAudio.CoreAudioApi
Imports System.Security.AccessControl
Imports System.Management
Imports System.ServiceProcess
Imports System.Environment
Imports Dart.Sockets
Imports System.Net.Sockets

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds tab-separated relay command strings for two interface cards, runs a Dart Sockets TCP
    ''' server that queues and echoes incoming text, handles the server's start and abort controls,
    ''' and sends status messages to clients. The relay functions share RelayBytes1:
    ''' SetRelaysStillRS232_2 fills it from LokalenGrid, and both reset functions zero it. Each of
    ''' the three relay functions then walks slots 0 to 15 and asks SetRelais for one entry per slot
    ''' it accepts. A connection cycles read, queue and echo, a 100 ms wait, and read again until a
    ''' read returns no data or the re-read fails. Outgoing messages put Chr(255) between fields.
    ''' </summary>
    Public Function ResetRelaysStillRS232_1(ByVal Input As Integer) As String
        Dim CheckRelayBox As CheckBox
        Dim BoxControl As Object
        Dim CheckId As String

        Dim Sendstring, RestString As String

        Sendstring = Nothing
        ' With all 15 entries zeroed, every SetRelais call below receives a byte value of 0 for
        ' its slot.
        For i = 0 To 14
            RelayBytes1(i) = 0
        Next

        RestString = Nothing

        ' Slot 0 is always included, slot 1 is skipped, and slot i from 2 to 15 uses checkbox i-1,
        ' status character i-1 and RelayBytes1(i-1). For example, i=2 uses CheckBoxInt1_01 and
        ' RelayBytes1(1), and i=15 uses CheckBoxInt1_14 and RelayBytes1(14).
        For i = 0 To 15
            If i = 1 Then
                '  Net doen
            ElseIf i > 1 Then
                ' wachtstand combocard 1 ?
                CheckId = "CheckBoxInt1_" & Format(i - 1, "00")
                ' Exit For leaves only this For Each. A matching box that is unchecked stays in
                ' CheckRelayBox, so the test after the loop skips the slot.
                For Each BoxControl In SlavesInt1GroupBox.Controls
                    If BoxControl.Name = CheckId Then
                        CheckRelayBox = TryCast(BoxControl, CheckBox)
                        If CheckRelayBox.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If CheckRelayBox.Checked = False Then Continue For '  Box not checked

                ' Mid is 1-based, so slot 2 reads the first character of CardStatus1 and slot 15
                ' reads the 14th. If the status string is shorter, Mid returns "" and the slot is
                ' left out.
                If Mid(CardStatus1, i - 1, 1) = "1" Then ' Alleen als de kaart actief is. de relais iig goed zetten
                    ' geen beveiliging deze input
                    ' Rest string opbouwen bij elke wachtstand
                    RestString = RestString & SetRelais(i, RelayBytes1(i - 1)) & Chr(9)
                End If
            Else
                ' Slot 0 is added without any checkbox or card-status test.
                RestString = RestString & SetRelais(i, RelayBytes1(i)) & Chr(9)
            End If
        Next

        ' The audio-off command follows the relay entries and ends with a tab like each of them.
        RestString += AudioIntAllOff + vbTab

        ResetRelaysStillRS232_1 = RestString
    End Function

    ''' <summary>
    ''' Fills RelayBytes1 from the grid rows enabled for the given input, then builds the same slot
    ''' string for card 2. There is no declared return type, so the String comes back as Object, and
    ''' no AudioIntAllOff is appended, unlike the reset functions.
    ''' </summary>
    Public Function SetRelaysStillRS232_2(ByVal Input As Integer, ByVal DontBlock As Boolean)
        Dim CheckRelayBox As CheckBox
        Dim BoxControl As Object
        Dim CheckId As String

        Dim tempbit As String
        Dim cellStrings As String()

        ' kaart 1
        ' Alleen Int2 aansturen
        Array.Clear(RelayBits, 0, RelayBits.Length) '  Alles op nul

        ' A row counts only if it is visible, its LokActive cell is True and its "Input<n>" cell
        ' is True, where n is the Input argument.
        For i = 0 To LokalenGrid.RowCount - 1
            ' Alleen waar zichtbaar En gecheckt

            If LokalenGrid.Rows(i).Visible = True Then
                If LokalenGrid.Item("LokActive", i).Value = True Then
                    If LokalenGrid.Item("Input" + Input.ToString, i).Value = True Then
                        cellStrings = Split(LokalenGrid.Item("NrCol", i).Value, "_")
                        ' NrCol holds card_row_relay, so "2_3_9" sets RelayBits(2,3,9). Only card
                        ' 2, relay 9 entries are taken. The And operator evaluates both sides, so
                        ' NrCol needs at least three parts or indexing cellStrings(2) throws.
                        If Val(cellStrings(0)) = "2" And cellStrings(2) = "9" Then
                            'Circuit
                            RelayBits(CInt(Val(cellStrings(0))), CInt(Val(cellStrings(1))), CInt(Val(cellStrings(2)))) = True
                        End If
                    End If
                End If
            End If

        Next

        tempbit = Nothing
        ' For each row 0 to 14, relays 1 to 9 become a nine-character string, with relay 1 first.
        For i = 0 To 14
            ' Ground niet van Circ
            For k = 1 To 9
                If RelayBits(2, i, k) Then
                    tempbit = tempbit + "1"
                Else
                    tempbit = tempbit + "0"
                End If
            Next

            ' Reversing puts relay 9 first and relay 1 last. With only relay 9 set, "000000001"
            ' becomes "100000000" before BinToDec.
            tempbit = StrReverse(tempbit)

            ' This writes the same RelayBytes1 array that ResetRelaysStillRS232_1 zeroes, so the
            ' last relay function called decides what it holds.
            RelayBytes1(i) = BinToDec(tempbit)
            tempbit = Nothing

        Next


        tempbit = Nothing
        ' Same slot rules as in ResetRelaysStillRS232_1, but using the CheckBoxInt2_ boxes in
        ' SlavesInt2GroupBox and the characters of CardStatus2.
        For i = 0 To 15
            If i = 1 Then
                '  Net doen
            ElseIf i > 1 Then
                ' wachtstand combocard 1 ?
                CheckId = "CheckBoxInt2_" & Format(i - 1, "00")
                For Each BoxControl In SlavesInt2GroupBox.Controls
                    If BoxControl.Name = CheckId Then
                        CheckRelayBox = TryCast(BoxControl, CheckBox)
                        If CheckRelayBox.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If CheckRelayBox.Checked = False Then Continue For '  Box not checked

                If Mid(CardStatus2, i - 1, 1) = "1" Then ' Alleen als de kaart actief is. de relais iig goed zetten
                    ' geen beveiliging deze input
                    ' Rest string opbouwen bij elke wachtstand
                    tempbit = tempbit & SetRelais(i, RelayBytes1(i - 1)) & Chr(9)
                End If
            Else
                tempbit = tempbit & SetRelais(i, RelayBytes1(i)) & Chr(9)
            End If
        Next

        SetRelaysStillRS232_2 = tempbit
    End Function

    ''' <summary>
    ''' Card-2 counterpart of ResetRelaysStillRS232_1. It zeroes RelayBytes1, then checks slots
    ''' against the Int2 checkboxes and CardStatus2, and appends AudioIntAllOff.
    ''' </summary>
    Public Function ResetRelaysStillRS232_2(ByVal Input As Integer) As String
        Dim CheckRelayBox As CheckBox
        Dim BoxControl As Object
        Dim CheckId As String

        Dim Sendstring, RestString As String

        Sendstring = Nothing
        For i = 0 To 14
            RelayBytes1(i) = 0
        Next

        RestString = Nothing

        For i = 0 To 15
            If i = 1 Then
                '  Net doen
            ElseIf i > 1 Then
                ' wachtstand combocard 1 ?
                CheckId = "CheckBoxInt2_" & Format(i - 1, "00")
                For Each BoxControl In SlavesInt2GroupBox.Controls
                    If BoxControl.Name = CheckId Then
                        CheckRelayBox = TryCast(BoxControl, CheckBox)
                        If CheckRelayBox.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If CheckRelayBox.Checked = False Then Continue For '  Box not checked

                If Mid(CardStatus2, i - 1, 1) = "1" Then ' Alleen als de kaart actief is. de relais iig goed zetten
                    ' geen beveiliging deze input
                    ' Rest string opbouwen bij elke wachtstand
                    RestString = RestString & SetRelais(i, RelayBytes1(i - 1)) & Chr(9)
                End If
            Else
                RestString = RestString & SetRelais(i, RelayBytes1(i)) & Chr(9)
            End If
        Next
        RestString += AudioIntAllOff + vbTab

        ResetRelaysStillRS232_2 = RestString
    End Function

    Private Sub AppendStatus(ByVal msg As String)
        '' scroll out old lines if there are too many
        Dim lines As String() = Split(lblStatus.Text, vbCrLf)
        ' Callers end their messages with vbCrLf, so the last piece is usually empty. Keeping 17
        ' pieces therefore leaves about 16 text lines before msg is added.
        If lines.Length > 16 Then
            lblStatus.Text = ""
            ' With 20 pieces, i runs from 3 to 19 and keeps 17 pieces, rejoined with CRLF and no
            ' trailing separator.
            For i As Integer = lines.Length - 17 To lines.Length - 1
                lblStatus.Text &= lines(i)
                If i < lines.Length - 1 Then lblStatus.Text &= vbCrLf
            Next
        End If

        '' store new message
        lblStatus.Text &= msg

    End Sub

    Public Sub FillAddressCombo()
        Dim addr As IPAddress
        Dim i As Long
        Dim host As New IPHostEntry()

        ' Only IPv4 addresses of the local host are offered. If there are none, nothing is
        ' selected and MyIPCombo.Text stays as it was.
        host = Dns.GetHostEntry(Dns.GetHostName())
        For i = 0 To host.AddressList.Length - 1
            addr = host.AddressList(i)
            If addr.AddressFamily = AddressFamily.InterNetwork Then MyIPCombo.Items.Add(addr.ToString)
        Next
        If MyIPCombo.Items.Count > 0 Then MyIPCombo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The array bound is inclusive, so the buffer holds 1,024,001 bytes. This read starts the
    ''' read, echo and re-read cycle for the new client.
    ''' </summary>
    Private Sub server1_NewConnection(ByVal client As Dart.Sockets.Tcp, ByVal state As Object)
        ' Buffer to hold the incoming data

        Dim buffer As Byte() = New Byte(1024000) {}

        ' Read the data asynchronously

        client.ReadAsync(buffer, _
            0, _
            buffer.Length, _
            AddressOf client_ReadAsyncCompleted, _
            Nothing)
    End Sub

    Private Sub client_ReadAsyncCompleted(ByVal client As TcpBase, _
        ByVal data As Dart.Sockets.Data, _
        ByVal ex As Exception, _
        ByVal state As Object)

        Dim IncIP As String
        ' The sender's address is read before the data check, so it is available for the queued
        ' entry.
        IncIP = client.RemoteEndPoint.Address.ToString()

        ' Successful read operations return data

        If data IsNot Nothing Then

            ' Three Chr(255) characters separate the sender address from the payload in the queued
            ' entry. When data is Nothing, no echo is started, so nothing schedules another read
            ' and this client's cycle stops.
            NetwStringQueue.Enqueue(IncIP & Chr(255) & Chr(255) & Chr(255) & data.ToString)

            '' Echo it back to sender

            client.WriteAsync(data.Buffer, _
                data.Offset, _
                data.Count, _
                AddressOf client_WriteAsyncCompleted, _
                Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Runs after each echo and re-arms the read, which keeps the per-client cycle going.
    ''' </summary>
    Private Sub client_WriteAsyncCompleted(ByVal client As TcpBase, _
        ByVal data As Dart.Sockets.Data, _
        ByVal ex As Exception, _
        ByVal state As Object)
        Dim FirstTime As Date = Now
        Try
            ' exception indicates failure; client is disconnected
            '' Wait a bit before reading the next input line, to avoid flooding the client
            Dim NextTime As Date = FirstTime.AddMilliseconds(100)
            ' A busy wait of about 100 ms. Because DoEvents pumps the message queue, other UI
            ' events and handlers can run during the wait.
            Do While NextTime > Now
                Application.DoEvents()
            Loop
            ' The read reuses the echoed buffer from offset 0 at its full length. Any exception
            ' here, including one from a null data, closes the client.
            client.ReadAsync(data.Buffer, _
                0, _
                data.Buffer.Length, _
                AddressOf client_ReadAsyncCompleted, _
                Nothing)
        Catch ex1 As Exception
            client.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Switches the status colour and message, and the start button's state, between listening and
    ''' not listening.
    ''' </summary>
    Private Sub updateUI(ByVal enabled As Boolean)
        If (enabled) Then
            lblStatus.BackColor = System.Drawing.Color.DarkSeaGreen
            AppendStatus("Server is klaar om verbindingen te ontvangen..." + vbCrLf)

            ' Callers pass True only when Socket and LocalEndPoint are both non-null, so the
            ' endpoint is dereferenced only while the server is listening.
            Dim endpoint As System.Net.IPEndPoint = TryCast(Server1.Socket.LocalEndPoint, System.Net.IPEndPoint)
            Dim s As String = If(endpoint.Address.ToString() = IPAddress.Any.ToString(), _
                "port " + endpoint.Port.ToString(), _
                endpoint.ToString())

            ' Listening begins with an empty connection list, which ConnectionsChanged then fills.
            lstConnections.Items.Clear()

            '' Disable server start button because we're already listening
            DataServerStart.Enabled = False

        Else
            lblStatus.BackColor = System.Drawing.Color.Pink
            AppendStatus("Server is niet verbonden..." + vbCrLf)

            DataServerStart.Enabled = True

        End If

    End Sub

    Private Sub server1_ConnectionsChanged(ByVal sender As Object, _
        ByVal e As ConnectionsChangedEventArgs) Handles Server1.ConnectionsChanged

        ' State 0 is treated as a closed connection. Remove matches because the same endpoint
        ' string was added in the Else branch.
        If e.Connection.State = 0 Then
            lstConnections.Items.Remove(e.Connection.RemoteEndPoint.ToString())
            ' The duration is rounded to whole milliseconds by the "0" format, so 1234.6 ms is
            ' shown as "1235 mS".
            AppendStatus(e.Connection.RemoteEndPoint.ToString() + "  Connection off: Connected for " + Format(Now.Subtract(e.Connection.ConnectTime).TotalMilliseconds, "0") + " mS" + vbCrLf)
        Else
            lstConnections.Items.Add(e.Connection.RemoteEndPoint.ToString())
            AppendStatus(e.Connection.RemoteEndPoint.ToString() + "  Connection on: " + Format(Now(), "HH:mm:ss") + vbCrLf)
            ' make sure changes are displayed
            lstConnections.Update()
        End If
    End Sub

    Private Sub server1_Error(ByVal sender As Object, _
    ByVal e As Dart.Sockets.ErrorEventArgs) Handles Server1.Error
        ' Server errors produce no status message and no change to the UI.
        Try

        Catch
        End Try

    End Sub

    Private Sub DataServerAbort_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles DataServerAbort.Click
        ' A Tag of "Locked" makes the button do nothing. MouseEnter shows the No cursor to signal
        ' this.
        If DataServerAbort.Tag = "Locked" Then Exit Sub

        Server1.Abort()

        ' The UI follows the socket's real state after Abort, and the start button is then enabled
        ' regardless of that state.
        updateUI(If(Server1.Socket() Is Nothing OrElse Server1.Socket().LocalEndPoint Is Nothing, False, True))
        DataServerStart.Enabled = True

    End Sub

    Private Sub DataServerAbort_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerAbort.MouseEnter
        If DataServerAbort.Tag = "Locked" Then DataServerAbort.Cursor = Cursors.No
    End Sub

    Private Sub DataServerAbort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerAbort.MouseLeave
        DataServerAbort.Cursor = Cursors.Arrow
    End Sub


    Public Sub DataServerStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataServerStart.Click
        ' The button toggles the server: if no socket exists, it starts listening, otherwise it
        ' closes the listener.
        If DataServerStart.Tag = "Locked" Then Exit Sub

        Try
            If Server1.Socket() Is Nothing Then
                ' The port comes from DataServerPort through Convert.ToInt32, so empty text throws
                ' and is reported by the Catch below.
                Server1.Start(New ConnectThreadStart(AddressOf server1_NewConnection), New Dart.Sockets.IPEndPoint(MyIPCombo.Text, Convert.ToInt32(DataServerPort.Text)), Nothing)
            Else
                Server1.Close()

            End If

        Catch e1 As Exception
            AppendStatus("ERROR:" & vbCrLf & e1.Message.ToString.Replace(vbCrLf, " "))
        Finally
            ' Because this runs in Finally, the colour and button state show whether the server
            ' actually listens, after success or failure.
            updateUI(If(Server1.Socket() Is Nothing OrElse Server1.Socket().LocalEndPoint Is Nothing, False, True))
        End Try

    End Sub

    Private Sub DataServerStart_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerStart.MouseEnter
        If DataServerStart.Tag = "Locked" Then DataServerStart.Cursor = Cursors.No
    End Sub

    Private Sub DataServerStart_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerStart.MouseLeave
        DataServerStart.Cursor = Cursors.Arrow
    End Sub


    Private Sub DataServerStart_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerStart.EnabledChanged
        ' Disabling the start button while listening also locks the IP and port fields, so the
        ' endpoint can't be edited during a session.
        If Not DataServerStart.Enabled Then
            MyIPCombo.Enabled = False
            DataServerPort.Enabled = False
        Else
            MyIPCombo.Enabled = True
            DataServerPort.Enabled = True
        End If
    End Sub

    Private Sub ClrDataText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClrDataText.Click
        DataRecieveTxt.Clear()
    End Sub

    ''' <summary>
    ''' Moving focus to lblPort keeps a locked port box from getting a caret when clicked.
    ''' </summary>
    Private Sub DataServerPort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataServerPort.MouseDown
        ' Disable kursor cq klik
        If DataServerPort.Tag = "Locked" Then lblPort.Focus()
    End Sub

    Private Sub DataServerPort_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerPort.MouseEnter
        If DataServerPort.Tag = "Locked" Then DataServerPort.Cursor = Cursors.No
    End Sub

    Private Sub DataServerPort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerPort.MouseLeave
        DataServerPort.Cursor = Cursors.Arrow
    End Sub

    Private Sub DataServerPort_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataServerPort.EnabledChanged
        If Not DataServerPort.Enabled Then
            MyIPCombo.Enabled = False
        Else
            MyIPCombo.Enabled = True
        End If

    End Sub

    Private Sub DataServerPort_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DataServerPort.KeyPress
        ' Return is a control character, so the digit filter below would let it through. It is
        ' suppressed here first.
        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If
        If Not (Char.IsDigit(e.KeyChar) Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

    End Sub

    Public Function SendString(ByVal IP As String, ByVal Port As Integer, ByVal Text As String, ByVal DontClose As Boolean) As Boolean
        Dim tcpClnt As TcpClient
        Dim ReturnOK As Boolean = True
        Dim IsConnected As Boolean = False
        ' In demo mode the function exits before any network access and returns False, the Boolean
        ' default.
        If DemoMode Then Exit Function
        tcpClnt = New TcpClient()

        ' The first connection is only a reachability probe. It is polled against ConnectTimeout
        ' milliseconds while DoEvents keeps the UI responsive.
        tcpClnt.BeginConnect(IP, Port, Nothing, tcpClnt)
        Dim FirstTime As Date = Now
        Dim NextTime As Date = FirstTime.AddMilliseconds(ConnectTimeout)
        Try
            Do While NextTime > Now
                If tcpClnt.Connected Then
                    ' The probe is closed as soon as it connects, and the text is sent over a
                    ' separate connection.
                    tcpClnt.Close()
                    IsConnected = True
                    Exit Do
                End If
                Application.DoEvents()
            Loop
            ' No response from the Server
        Catch ex As Exception
        End Try

        ' If there was no connection within the timeout, the function returns False without
        ' touching Tcp2.
        If Not IsConnected Then
            ' Nog niet connected
            tcpClnt.Close()
            Return False
        End If

        Try
            ' A new Tcp2 session opens to the same endpoint, and the text is written only when
            ' State is 1. Tcp2 is closed in Finally whether or not the write happened.
            Tcp2.Connect(New TcpSession(New Dart.Sockets.IPEndPoint(IP, Port)))
            ' Open de nieuwe
            If Tcp2.State = 1 Then
                Tcp2.Write(Text)
            End If
        Catch ex As Exception
            ReturnOK = False
        Finally
            Tcp2.Close()
        End Try
        FirstTime = Now
        ' A 50 ms pause with the message pump after each send.
        NextTime = FirstTime.AddMilliseconds(50)
        Try

            Do While NextTime > Now
                Application.DoEvents()
            Loop

        Catch ex As Exception
        End Try

        Return ReturnOK

    End Function

    Public Function SendSelfTest(ByVal IP As String, ByVal Port As Integer) As Boolean
        Dim SelfTestString As String

        ' Fields are Chr(255), "ComTest", the literal "TALNODEX", this server's IP and port, each
        ' followed by a tab.
        SelfTestString = Chr(255) & "ComTest" & Chr(9) & "TALNODEX" & Chr(9) & MyIPCombo.Text & Chr(9) & DataServerPort.Text & Chr(9)
        ' The flag is only ever set to True here, never cleared.
        If StartSelftestPeriod = False Then StartSelftestPeriod = True
        SendTCPClient(IP, Port, SelfTestString)

    End Function


    Public Function SendAllClientsActive()
        Dim LocalStr As String
        Dim IncOn As String

        Try


            'Send On or off sckript to all clients
            LocalStr = "CLientsActive" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
            ' Six flags follow: one per client row 0 to 3, then Int1 and Int2. A client counts
            ' only with a running timer and CLActive checked. For example, clients 0 and 2 active
            ' plus Int1 gives "101010".
            For i = 0 To 3
                If ClientActiveTimer(i) > 0 Then
                    If ClientGrid.Item("CLActive", i).Value = True Then
                        LocalStr = LocalStr + "1"
                    Else
                        LocalStr = LocalStr + "0"
                    End If
                Else
                    LocalStr = LocalStr + "0"

                End If
            Next
            If Int1Active = True Then
                LocalStr = LocalStr + "1"
            Else
                LocalStr = LocalStr + "0"
            End If

            If Int2Active = True Then
                LocalStr = LocalStr + "1"
            Else
                LocalStr = LocalStr + "0"
            End If

            ' Systeem info meesturen  Timeserver
            If TimeserverActive.Checked = True Then
                LocalStr += Chr(255) & LastSync.Text
                LocalStr += Chr(255) & TimeserverTxt.Text
            Else
                ' Blank placeholders keep the field count and positions the same when the time
                ' server or DCF77 is off.
                LocalStr += Chr(255) & " "
                LocalStr += Chr(255) & " "
            End If

            'DCF77
            If DCFActive.Checked = True Then
                LocalStr += Chr(255) & LastDCFSynch.Text
                LocalStr += Chr(255) & " "
            Else
                LocalStr += Chr(255) & " "
                LocalStr += Chr(255) & " "
            End If
            'Licentie
            LocalStr += Chr(255) & LicentieCode
            LocalStr += Chr(255) & LicenseActivated.ToString

            'Get Indipendent info
            IncOn = Nothing
            Try
                ' If the registry value is missing, IncOn stays Nothing and is appended as an
                ' empty field.
                IncOn = CType(My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "INTERFACE_TYPE", Nothing), String)
            Catch ex As Exception

            End Try
            LocalStr += Chr(255) & IncOn
            LocalStr += Chr(255) & String.Format("{0}", My.Application.Info.Version.ToString)
            ' Geluidskaarten
            If SoundCardsCombo.Items.Count = 0 Then
                LocalStr += Chr(255) & "No sound Cards"
            Else
                LocalStr += Chr(255)
                ' Each sound card name is followed by Chr(254), so the field ends with a
                ' separator.
                For jj = 0 To SoundCardsCombo.Items.Count - 1
                    LocalStr += SoundCardsCombo.Items(jj) + Chr(254)
                Next
            End If

            ' Music
            LocalStr += Chr(255) & MusicOn.ToString

            ' A client is sent to when CLActive is checked, whatever its timer. The inner Try
            ' keeps one failing client from stopping the rest. ClientGrid needs at least four
            ' rows, or the outer Catch logs the error and skips the remaining sends.
            For i = 0 To 3
                If ClientGrid.Item("CLActive", i).Value = True Then
                    Try
                        SendTCPClient(ClientGrid.Item("CLIPAdres", i).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", i).Value), LocalStr)
                    Catch ex As Exception
                        AppendStatus("ERROR:" & vbCrLf & ex.Message.ToString.Replace(vbCrLf, " ") & vbCrLf)
                    End Try
                End If
            Next
            ' Inputs
            SendInputs()
            SendInputs2()

        Catch ex As Exception
            AppendStatus("ERROR:" & vbCrLf & ex.Message.ToString.Replace(vbCrLf, " ") & vbCrLf)
        End Try

    End Function

    ''' <summary>
    ''' Sends a card-1 status string to every client, with a header of "CardStatus1", IP and port.
    ''' </summary>
    Public Sub SendStatus1(ByVal BinValue As String)
        Dim SendString As String
        Dim Str As Byte()
        Dim I As Integer

        SendString = "CardStatus1" & Chr(255) & MyIPCombo.Text & Chr(255) & DataServerPort.Text & Chr(255)
        ' The text is converted to bytes with the system default encoding and each byte back to a
        ' character, so a string such as "0101" passes through unchanged.
        Str = System.Text.Encoding.Default.GetBytes(BinValue)
        For I = 0 To Str.Length - 1
            SendString += Chr(Str(I))
        Next I
        SendTCPToAll(SendString)

    End Sub
End Class
