' Handles traffic with two serial interfaces whose ASCII frames begin with "I", carry hex byte
' pairs and an XOR checksum, and end with "O". Two background workers poll SerialPort1 and
' SerialPort2 every 20 ms, cut complete frames out of a running buffer, carry any incomplete tail
' into the next pass and enqueue the frames on Ser1Queue or Ser2Queue, checking each with
' CalcReceiveChecksum. Outgoing frames go through SendToInt1 and SendToInt2, driven by a button, a
' blinking timer for microphone call LEDs and two one-shot reset timers. A file-deletion handler
' stops and removes a Windows service.
Imports System
Imports System.Management
Imports System.ServiceProcess

Partial Public Class Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends the same frame that MicLedTimer sends to interface 1 when MicCall is 2, and swallows
    ''' any exception.
    ''' </summary>
    Private Sub Button7_Click_1(sender As Object, e As EventArgs) Handles Button7.Click
        Try

            SendToInt1("I0500030C000B01O")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Toggles one LED per tick. MicCall 1 and 2 go to interface 1, and 3 and 4 go to interface 2,
    ''' each with its own on/off flag, so ticks alternate between that call's own "on" frame and the
    ''' shared "off" frame. Any other MicCall value sends nothing, and a flag left True by an
    ''' earlier call is not cleared when MicCall changes.
    ''' </summary>
    Private Sub MicLedTimer1_Tick(sender As Object, e As EventArgs) Handles MicLedTimer.Tick

        If MicCall = 1 Then

            If MicLed1On = False Then
                MicLed1On = True
                SendToInt1("I0500030C00070DO")
            Else
                MicLed1On = False
                SendToInt1("I0500030C000309O")
            End If

        End If

        If MicCall = 2 Then

            If MicLed2On = False Then
                MicLed2On = True
                SendToInt1("I0500030C000B01O")
            Else
                MicLed2On = False
                SendToInt1("I0500030C000309O")
            End If

        End If

        If MicCall = 3 Then

            If MicLed3On = False Then
                MicLed3On = True
                SendToInt2("I0500030C00070DO")
            Else
                MicLed3On = False
                SendToInt2("I0500030C000309O")
            End If

        End If

        If MicCall = 4 Then

            If MicLed4On = False Then
                MicLed4On = True
                SendToInt2("I0500030C000B01O")
            Else
                MicLed4On = False
                SendToInt2("I0500030C000309O")
            End If

        End If

    End Sub


    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
    End Sub

    ''' <summary>
    ''' Skips the leading "I" and XORs each two-character hex pair that comes before the last three
    ''' characters, which must be the two hex digits of that XOR followed by "O". Example:
    ''' "I010203O" has length 8, so rc takes 2 and 4, and &amp;H01 Xor &amp;H02 gives "03". The tail
    ''' "03O" matches, so the result is True. Hex returns upper-case digits, so a lower-case
    ''' checksum fails.
    ''' </summary>
    Public Function CalcReceiveChecksum(Command As String) As Boolean 'return true is okay
        'Checksum berekeningen voor alle ontvangen data

        'I038A7C03

        Dim Checksum As Integer = 0
        Dim Berekend As String = ""
        Dim DataToChecksum As String = Command

        For rc As Integer = 2 To DataToChecksum.Length - 3 Step 2
            Dim bb As String = Mid(DataToChecksum, rc, 2)
            Checksum = Checksum Xor Val("&H" + Mid(DataToChecksum, rc, 2))
        Next

        Berekend = Hex(Checksum).PadLeft(2, "0")

        If Strings.Right(DataToChecksum, 3) = (Hex(Checksum).PadLeft(2, "0") + "O") Then
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' The open check runs only once, before the loop, and a closed port jumps straight to the
    ''' sleep and still enters the loop. Each later pass relies on the Try block: any error is
    ''' swallowed, and the loop sleeps and polls again.
    ''' </summary>
    Private Sub Serial1InBackground_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Serial1InBackground.DoWork

        Dim ResultBuffer As String = "" 'MID CAL MSG BUS
        Dim OutputBuffer As String

        If SerialPort1.IsOpen = False Then GoTo NextPoll1

        Do
            Try

                ' Copies the count into a local, so the lambda that BeginInvoke marshals to the UI
                ' thread shows this value and not a later one.
                Dim Waiting As String = CStr(SerialPort1.BytesToRead)
                Label37.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() Label37.Text = Waiting))

                If SerialPort1.BytesToRead > 0 Then


                    Dim endTime As Date
                    ' Busy-waits 30 ms (no messages pumped on this worker thread), so more of a
                    ' frame is in the receive buffer before ReadExisting.
                    endTime = Now.AddMilliseconds(30) 'Vertragen voor voldoende bytes in ontvangstbuffer 
                    While endTime > Now
                        DoEventsOnUi()
                    End While

                    ResultBuffer = ResultBuffer + SerialPort1.ReadExisting()

                    ' Only a buffer holding both markers is split. A buffer lacking either marker
                    ' is left to the check below, which keeps it only when it starts with "I".
                    If InStr(ResultBuffer, "I") <> 0 And InStr(ResultBuffer, "O") <> 0 Then

                        'Buffer opbouwen van bestaande buffer en huidige buffer

                        If Strings.Right(ResultBuffer, 1) <> "O" Then 'Geqeued is opgesplitst
                            ' Saves the text after the last "O", the start of a frame split across
                            ' reads. Example: "I0101OI02" keeps "I02", enqueues "I0101O", and the
                            ' next read appends the rest of "I02".
                            OutputBuffer = Mid(ResultBuffer, InStrRev(ResultBuffer, "O") + 1)
                        End If

                        If Strings.Left(ResultBuffer, 1) = "I" Then
                            Dim ss() As String = Split(ResultBuffer, "O")

                            ' Stops at Length - 2 because the last element of the split is
                            ' whatever follows the final "O". That is empty when the buffer ends
                            ' with "O", and otherwise it is the tail already saved in
                            ' OutputBuffer.
                            For z As Integer = 0 To ss.Length - 2
                                Ser1Queue.Enqueue(ss(z) + "O")

                                If CalcReceiveChecksum(ss(z) + "O") = False Then
                                End If

                            Next
                        Else
                            ' Exit Try skips the buffer reset below, so ResultBuffer and
                            ' OutputBuffer carry over unchanged into the next pass.
                            Exit Try
                        End If

                    Else
                        'Ungarbeld data

                    End If
                Else

                End If

                ' Runs on every pass, except while the buffer starts a frame whose end marker has
                ' not arrived yet. Only the saved tail survives, and any other data is dropped.
                If Strings.Left(ResultBuffer, 1) <> "I" Or InStr(ResultBuffer, "O") <> 0 Then
                    ResultBuffer = OutputBuffer
                End If

                Dim Shown As String = ResultBuffer
                Label33.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub() Label33.Text = Shown))

                ' Cleared so that a tail saved on this pass is not reused on a later pass that
                ' saves none.
                OutputBuffer = ""

            Catch ex As Exception

            End Try

NextPoll1:
            System.Threading.Thread.Sleep(20)

        Loop

    End Sub

    ''' <summary>
    ''' Uses the same framing as the first worker, with a 20 ms wait and no label updates.
    ''' SendGetInputs2 is called on unbalanced markers or a failed checksum.
    ''' </summary>
    Private Sub Serial2InBackground_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles Serial2InBackground.DoWork
        Dim ResultBuffer As String = "" 'MID CAL MSG BUS
        Dim OutputBuffer As String


        If SerialPort2.IsOpen = False Then GoTo NextPoll2

        Do

            Try

                If SerialPort2.BytesToRead > 0 Then

                    Dim endTime As Date
                    endTime = Now.AddMilliseconds(20) 'Vertragen voor voldoende bytes in ontvangstbuffer 
                    While endTime > Now
                        DoEventsOnUi()
                    End While


                    ResultBuffer = ResultBuffer + SerialPort2.ReadExisting()

                    Dim StartCount As Integer = 0
                    Dim SlutCount As Integer = 0

                    ' Split length minus one counts the occurrences. Example: "I01OI02" has two
                    ' "I" and one "O", so SendGetInputs2 is called while a frame is still
                    ' incomplete.
                    StartCount = ResultBuffer.Split("I").Length - 1
                    SlutCount = ResultBuffer.Split("O").Length - 1

                    If StartCount <> SlutCount Then
                        SendGetInputs2()
                    End If

                    If InStr(ResultBuffer, "I") <> 0 And InStr(ResultBuffer, "O") <> 0 Then

                        'Buffer opbouwen van bestaande buffer en huidige buffer

                        If Strings.Right(ResultBuffer, 1) <> "O" Then 'Geqeued is opgesplitst
                            OutputBuffer = Mid(ResultBuffer, InStrRev(ResultBuffer, "O") + 1)
                        End If

                        If Strings.Left(ResultBuffer, 1) = "I" Then
                            Dim ss() As String = Split(ResultBuffer, "O")

                            For z As Integer = 0 To ss.Length - 2

                                ' This tests each frame, so only a frame starting "I0204" is
                                ' skipped.
                                If Strings.Left(ss(z), 5) <> "I0204" Then
                                    Ser2Queue.Enqueue(ss(z) + "O")

                                    If CalcReceiveChecksum(ss(z) + "O") = False Then
                                        SendGetInputs2()
                                    End If
                                End If

                            Next

                        Else
                            Exit Try
                        End If

                    Else
                        'Ungarbeld data

                    End If
                Else

                End If
                If Strings.Left(ResultBuffer, 1) <> "I" Or InStr(ResultBuffer, "O") <> 0 Then
                    ResultBuffer = OutputBuffer
                End If
                OutputBuffer = ""

            Catch ex As Exception

            End Try

NextPoll2:
            System.Threading.Thread.Sleep(20)

        Loop


    End Sub

    ''' <summary>
    ''' When a watched file is deleted, this stops the service if it is running and then deletes it
    ''' with sc. Shell gets Wait=False, so neither command is awaited, and the delete starts right
    ''' after the stop is launched.
    ''' </summary>
    Private Sub FileSystemWatcher1_Deleted(sender As Object, e As IO.FileSystemEventArgs) Handles FileSystemWatcher1.Deleted

        If (CheckIfServiceIsRunning("SHP8Plusserver")) Then
            Shell("Net stop SHP8Plusserver", AppWinStyle.Hide, False)

        End If

        Shell("sc delete SHP8PlusServer", AppWinStyle.Hide, False)

    End Sub

    ''' <summary>
    ''' Disables itself first, so it fires once per enable. Reset1Done allows two rounds in all (0
    ''' to 1, then 1 to 2), and this handler never lowers it. SendReset1 runs once for each red,
    ''' checked CheckBoxInt box, so several such boxes send several resets in one tick.
    ''' </summary>
    Private Sub ConfigFoutTimer1_Tick(sender As Object, e As EventArgs) Handles ConfigFoutTimer1.Tick
        ConfigFoutTimer1.Enabled = False

        If Reset1Done < 2 Then
            Reset1Done = Reset1Done + 1
            For Each ctrl In SlavesInt1GroupBox.Controls
                If Microsoft.VisualBasic.Left(ctrl.Name, 11) = "CheckBoxInt" Then
                    Dim bmCTRL As CheckBox = TryCast(ctrl, CheckBox)

                    If bmCTRL.ForeColor = Color.Red And bmCTRL.Checked = True Then
                        SendReset1()
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ConfigFoutTimer1_Tick for interface 2, with its own Reset2Done counter and group
    ''' box.
    ''' </summary>
    Private Sub ConfigFoutTimer2_Tick(sender As Object, e As EventArgs) Handles ConfigFoutTimer2.Tick
        ConfigFoutTimer2.Enabled = False

        If Reset2Done < 2 Then
            Reset2Done = Reset2Done + 1
            For Each ctrl In SlavesInt2GroupBox.Controls
                If Microsoft.VisualBasic.Left(ctrl.Name, 11) = "CheckBoxInt" Then
                    Dim bmCTRL As CheckBox = TryCast(ctrl, CheckBox)

                    If bmCTRL.ForeColor = Color.Red And bmCTRL.Checked = True Then
                        SendReset2()
                    End If
                End If
            Next
        End If

    End Sub

    Private Sub YearcalenderButton_Click(sender As Object, e As EventArgs) Handles YearcalenderButton.Click
        ' Not opened inside a timer's tick, so the bells and the watchdog go on while it is open.
        If ClickedInTick(AddressOf YearcalenderButton_Click, sender, e) Then Exit Sub
        ' ShowDialog blocks this handler until the calendar form closes.
        YearCalender.ShowDialog()
    End Sub

    ''' <summary>
    ''' Waits at most 1000 ms while pumping UI messages, and returns early once
    ''' Variables.SendToAllBusy is False. The caller is not told whether the wait timed out.
    ''' </summary>
    Private Sub TestIfSendToAllBusy()

        Dim EndTime As Date = Now.AddMilliseconds(1000)

        While EndTime > Now
            Application.DoEvents()
            If Variables.SendToAllBusy = False Then
                Exit While
            End If
        End While

    End Sub

End Class
