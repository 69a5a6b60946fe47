' Serial traffic for Int1 and Int2: a timer takes queued text messages from Ser1Queue one at a
' time and routes them by their ninth character to clock sync, card status display or input
' handling, while three senders build fixed-format commands for Int2. Every frame shown starts
' with "I", continues with hex byte pairs, ends with a two-digit XOR checksum of those pairs and
' closes with "O". Input handling keeps the last input string (InputMask) and per-position change
' flags (InputChanged1) in form-level state between ticks. Mic key presses start calls on
' background workers, and a key release cancels them and waits for them. Exceptions are swallowed
' everywhere, so a bad message is dropped and processing goes on.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Private Sub SerialTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialTimer.Tick
        Dim Ch As Object
        ' Set on every tick, including ticks with an empty queue or demo mode, so it shows that
        ' this timer is still firing.
        WatchdogCounter2 = 1
        If DemoMode Then
            ' In demo mode the queue is emptied, so the count check below always jumps straight to
            ' re-enabling the timer.
            Ser1Queue.Clear()
        End If
        ' The timer stays off while one message is handled, so the Application.DoEvents calls
        ' below cannot fire this handler again mid-message; every path, including a swallowed
        ' exception, ends at LoopOut1, which turns it back on.
        SerialTimer.Enabled = False
        If Ser1Queue.Count = 0 Then GoTo LoopOut1
        Dim Buffer1 As String
        Dim InpTRue(9) As Boolean
        Dim StatusOmroep As String
        Dim Bufdate As String
        Buffer1 = ""
        StatusOmroep = ""
        Try
            ' Only the newest nine messages are kept: with 12 queued, 4 are discarded here, one is
            ' handled now and 7 wait for later ticks.
            Do While Ser1Queue.Count > 8
                Ser1Queue.Dequeue()
            Loop
            Buffer1 = Ser1Queue.Dequeue
            If Microsoft.VisualBasic.Left(Buffer1, 1) = "I" Then
                ' The ninth character picks the message kind: "E" for time, "D" for card status,
                ' "1" for input states; other messages are dropped without effect.
                If Mid(Buffer1, 9, 1) = "E" Then
                    Try
                        Bufdate = Buffer1
                        DCFTimeDate = DCFTimeConversion(Bufdate)
                        ' And binds tighter than Or, so this reads (SyncDay <> today And
                        ' SyncMinute = current minute) Or label is "N/A". With SyncDay 5, today 6,
                        ' SyncMinute 30 and the clock at minute 30 it syncs; afterwards SyncDay is
                        ' 6, so the next sync waits for the next day.
                        If SyncDay <> Now.Day And SyncMinute = Now.Minute Or LastDCFSynch.Text = "N/A" Then
                            If DCFActive.Checked Then
                                ' Assigning TimeOfDay sets the system clock's time of day to the
                                ' decoded time.
                                TimeOfDay = DCFTimeDate
                                SyncDay = DCFTimeDate.Day
                                LastDCFSynch.Text = Format(DCFTimeDate, "dd-MM-yy  HH:mm:ss")
                            End If
                            ' This runs even when DCFActive is off; then SyncDay and the label do
                            ' not change, so the condition keeps matching and the time is sent
                            ' again on each matching message.
                            SendTimeToAll()
                        End If
                    Catch ex As Exception
                    End Try
                    GoTo LoopOut1
                ElseIf Mid(Buffer1, 9, 1) = "D" Then
                    Try
                        Dim InpDate As String
                        Dim InpStr1 As String
                        Dim InpStr2 As String
                        Dim InpStr3 As String
                        Dim InpStr4 As String
                        Dim InpNum As Integer
                        Dim InpConfig As String
                        InpDate = Buffer1
                        ' The four hex byte pairs at positions 12-19 are joined in reverse order:
                        ' "01020304" gives "04030201" before conversion.
                        InpStr4 = Mid(InpDate, 12, 2)
                        InpStr3 = Mid(InpDate, 14, 2)
                        InpStr2 = Mid(InpDate, 16, 2)
                        InpStr1 = Mid(InpDate, 18, 2)
                        InpNum = Convert.ToInt32(InpStr1 & InpStr2 & InpStr3 & InpStr4, 16)
                        InpConfig = IntToBin(InpNum)
                        ' Padding to 32 places, keeping places 16-30 and reversing them gives a
                        ' 15-place string in which place 1 was place 30 of the padded binary
                        ' string.
                        InpConfig = InpConfig.PadLeft(32, "0"c)
                        InpConfig = Microsoft.VisualBasic.Left(InpConfig, 30)
                        InpConfig = Microsoft.VisualBasic.Right(InpConfig, 15)
                        InpConfig = StrReverse(InpConfig)
                        CardStatus1 = InpConfig
                        ' First mark every CheckBoxInt box red; the next pass turns green those
                        ' whose place in the status string is "1".
                        For Each Ch In SlavesInt1GroupBox.Controls
                            If Microsoft.VisualBasic.Left(Ch.Name, 11) = "CheckBoxInt" Then
                                Dim SingleCheck As CheckBox
                                SingleCheck = TryCast(Ch, CheckBox)
                                SingleCheck.ForeColor = Color.Red
                            End If
                        Next
                        For Each Ch In SlavesInt1GroupBox.Controls
                            If Microsoft.VisualBasic.Left(Ch.Name, 11) = "CheckBoxInt" Then
                                Dim SingleCheck As CheckBox
                                SingleCheck = TryCast(Ch, CheckBox)
                                For j As Integer = 0 To 13
                                    ' The last two characters of the name pick the place:
                                    ' "CheckBoxInt07" reads place 7 of InpConfig. The test does
                                    ' not depend on j, so repeating it gives the same colour.
                                    If Mid(InpConfig, Val(Microsoft.VisualBasic.Right(SingleCheck.Name, 2)), 1) = "1" Then SingleCheck.ForeColor = Color.Green
                                Next
                            End If
                        Next
                        Dim Fout As Boolean
                        Fout = False
                        For Each Ch In SlavesInt1GroupBox.Controls
                            If Microsoft.VisualBasic.Left(Ch.Name, 11) = "CheckBoxInt" Then
                                Dim SingleCheck As CheckBox
                                SingleCheck = TryCast(Ch, CheckBox)
                                ' A box that is checked but still red is configured yet not
                                ' reported by the status string.
                                If SingleCheck.ForeColor = Color.Red And SingleCheck.Checked Then Fout = True
                            End If
                        Next
                        ' ConfigFoutTimer1 runs only while such a mismatch exists; a clean status
                        ' also resets Reset1Done to 0.
                        If Fout Then
                            ConfigFoutTimer1.Enabled = True
                        Else : ConfigFoutTimer1.Enabled = False
                            Reset1Done = 0
                        End If
                        ' StatusTimer1 is reloaded to 20 on each status message; SendGetInputs1
                        ' runs only for the first status received while FirstGetStatus1 is set.
                        If (AudioStreamingGrid("AudioIntActive", 0).Value = True Or SerieleRadio.Checked) Then
                            Int1Active = True
                            StatusTimer1 = 20
                            SendStatus1(CardStatus1)
                            If FirstGetStatus1 Then
                                FirstGetStatus1 = False
                                SendGetInputs1()
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                    GoTo LoopOut1
                ElseIf Mid(Buffer1, 9, 1) = "1" Then
                    Dim InputDate As String
                    Dim InputStr2 As String
                    Dim InputStr1 As String
                    Dim InputNum As Integer
                    Dim InputStatus As String
                    InputDate = Buffer1
                    ' Two hex pairs are swapped before conversion: positions 12-15 "3412" become
                    ' "1234", giving a 16-place binary string that is then reversed.
                    InputStr1 = Mid(InputDate, 12, 2)
                    InputStr2 = Mid(InputDate, 14, 2)
                    InputNum = Convert.ToInt32(InputStr2 & InputStr1, 16)
                    InputStatus = IntToBin(InputNum)
                    InputStatus = InputStatus.PadLeft(16, "0"c)
                    InputStatus = Microsoft.VisualBasic.Left(InputStatus, 16)
                    InputStatus = StrReverse(InputStatus)
                    ' Places 12-16 of the reversed string must all be "0"; any other value drops
                    ' the whole message.
                    If Microsoft.VisualBasic.Right(InputStatus, 5) <> "00000" Then GoTo LoopOut1
                    ' Each place that differs from the stored mask is flagged as changed; an empty
                    ' or shorter InputMask makes Mid return "", so every place is flagged on the
                    ' first message.
                    If InputMask <> InputStatus Then
                        For i As Integer = 0 To Len(InputStatus) - 1
                            If Mid(InputMask, i + 1, 1) <> Mid(InputStatus, i + 1, 1) Then
                                InputChanged1(i + 1) = True
                            End If
                        Next
                        InputMask = InputStatus
                    End If
                    ' The status countdown is refreshed only while it is already running, never
                    ' started here.
                    If StatusTimer1 > 0 Then StatusTimer1 = 20
                    Label39.Text = InputStatus.ToString
                    Dim j As Integer
                    For j = 1 To 9
                        ' The four tests form a NO/NC table: with mask "0" (NO) an input is active
                        ' at "1", with mask "1" (NC) it is active at "0". A place missing from the
                        ' mask leaves InpTRue False, since the array is new each tick.
                        If Mid(InputStatus, j, 1) = "1" And Mid(InputsInt1_NO_NC_Mask, j, 1) = "0" Then 'No
                            InpTRue(j) = True
                        End If
                        If Mid(InputStatus, j, 1) = "1" And Mid(InputsInt1_NO_NC_Mask, j, 1) = "1" Then 'Nc
                            InpTRue(j) = False
                        End If
                        If Mid(InputStatus, j, 1) = "0" And Mid(InputsInt1_NO_NC_Mask, j, 1) = "0" Then 'No
                            InpTRue(j) = False
                        End If
                        If Mid(InputStatus, j, 1) = "0" And Mid(InputsInt1_NO_NC_Mask, j, 1) = "1" Then 'Nc
                            InpTRue(j) = True
                        End If
                        If j < 9 Then
                            ' Only inputs 1-8 are acted on. A changed input whose grid row is
                            ' inactive keeps its flag set, so it is handled once the row is
                            ' activated and the flag is seen again.
                            If InputChanged1(j) And Int1InputsGrid("Int1InputActive", j - 1).Value = True Then
                                InputChanged1(j) = False
                                If j < 9 Then
                                    If InpTRue(j) Then
                                        Int1InputsGrid("Int1InputStatus", j - 1).Value = My.Resources.Indicator_Red
                                        StatusOmroep += "1"
                                    Else
                                        Int1InputsGrid("Int1InputStatus", j - 1).Value = My.Resources.Indicator_Green
                                        StatusOmroep += "0"
                                    End If
                                End If
                                If j = 9 Then
                                    If InpTRue(j) Then
                                        StatusOmroep += "1"
                                    Else
                                        StatusOmroep += "0"
                                    End If
                                End If
                                ' SendInputs is called once per changed active input, so several
                                ' changes in one message send several times.
                                SendInputs()

                                ' Each function name in the grid column calls its handler with the
                                ' active state; "Lestijd" functions are only triggered on
                                ' activation and have no release call.
                                If InpTRue(j) Then
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Muziek" Then SetMuziek(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Ontruiming" Then SetOntruiming(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Stil alarm" Then SetStilAlarm(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 1" Then SetBHV(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 2" Then SetBHV(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 3" Then SetBHV(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Omroep" Then SetOmroep(True, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Calamiteiten omroep" Then SetOmroep(True, j)
                                    If Microsoft.VisualBasic.Left(Int1InputsGrid("Int1InputFunction", j - 1).Value, 7) = "Lestijd" Then SetInpLT(j)
                                Else
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Muziek" Then SetMuziek(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Ontruiming" Then SetOntruiming(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Stil alarm" Then SetStilAlarm(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 1" Then SetBHV(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 2" Then SetBHV(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "BHV 3" Then SetBHV(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Omroep" Then SetOmroep(False, j)
                                    If Int1InputsGrid("Int1InputFunction", j - 1).Value = "Calamiteiten omroep" Then SetOmroep(False, j)
                                End If
                            End If
                        End If
                    Next
                    ' Place 10 of the input string is the key of mic 1; the flag is cleared at
                    ' once so each edge is handled once.
                    If InputChanged1(10) = True Then
                        InputChanged1(10) = False
                        SendStatus1(CardStatus1)
                        ' A mic 1 call can start or stop only when no client call is running and
                        ' mic 2, 3 or 4 are not in a call.
                        If ClientCall = -1 And MicCall <> 2 And MicCall <> 3 And MicCall <> 4 Then
                            ' Key pressed: the call starts only if the system is idle and no
                            ' alarm, BHV alarm, LT or silent alarm is on.
                            If Mid(InputMask, 10, 1) = "1" Then
                                If SystemBusy = False Then
                                    If AlarmOn = False And BHVAlarmOn = False And LTOn = False And StilAlarmOn = False Then
                                        CallOn = True
                                        MicCall = 1
                                        If VoorToonActive.Checked Then
                                            If NetwerkRadio.Checked Then
                                                SendToInt1("BLINKLED1")
                                            End If
                                            If SerieleRadio.Checked Then
                                                MicLedTimer.Enabled = True
                                            End If

                                        End If
                                        Dim InpOmroepCheckIndex As Integer
                                        ' If any input announcement is selected in InpOmroepCheck,
                                        ' its relay pattern is used; otherwise the mic 1 pattern.
                                        ' Both halves are joined with "HAGO".
                                        InpOmroepCheckIndex = Array.IndexOf(InpOmroepCheck, True)
                                        If InpOmroepCheckIndex <> -1 Then
                                            If InpOmroepCheck.Length > 245 Then
                                                CalamiteitenBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                            Else
                                                CallBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                            End If
                                        Else
                                            CallBuffer = SetRelaysOmroepRS232_MicInt1(1) + "HAGO" + SetRelaysOmroepRS232_MicInt2(1)
                                        End If
                                        ' The array length alone picks the worker: above 245
                                        ' entries the calamity worker runs, otherwise the call
                                        ' worker; a worker that is already busy is not restarted.
                                        If InpOmroepCheck.Length > 245 Then
                                            If CalamiteitenBackgroundWorker.IsBusy <> True Then
                                                CalamiteitenBackgroundWorker.RunWorkerAsync()
                                            End If
                                        Else
                                            If CallBackgroundWorker.IsBusy <> True Then
                                                CallBackgroundWorker.RunWorkerAsync()
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Key released: only a call that mic 1 itself started is ended.
                                If MicCall = 1 Then
                                    CallOn = False
                                    CallCancel = True
                                    MicCall = -1
                                    Dim Teller As Integer
                                    Teller = 0
                                    ' Waits up to 200 × 50 ms = 10 seconds for both workers to
                                    ' stop, keeping the UI responsive and setting both cancel
                                    ' flags on each pass.
                                    Do While (CallBackgroundWorker.IsBusy Or CalamiteitenBackgroundWorker.IsBusy) And Teller < 200
                                        Teller += 1
                                        Application.DoEvents()
                                        System.Threading.Thread.Sleep(50)
                                        CallCancel = True
                                        CalamiteitenCancel = True
                                    Loop
                                    ' Both cancel flags are cleared after the wait, even if a
                                    ' worker is still busy after 10 seconds.
                                    CallCancel = False
                                    CalamiteitenCancel = False
                                End If
                            End If
                        End If
                    End If
                    ' Same handling for mic 2 at place 11, using MicCall 2, BLINKLED2 and the mic
                    ' 2 relay pattern, and blocked while mic 1, 3 or 4 are in a call.
                    If InputChanged1(11) Then
                        InputChanged1(11) = False
                        SendStatus1(CardStatus1)
                        If ClientCall = -1 And MicCall <> 1 And MicCall <> 3 And MicCall <> 4 Then
                            If Mid(InputMask, 11, 1) = "1" Then
                                If SystemBusy = False Then
                                    If AlarmOn = False And BHVAlarmOn = False And LTOn = False And StilAlarmOn = False Then
                                        CallOn = True
                                        MicCall = 2
                                        If VoorToonActive.Checked Then
                                            If NetwerkRadio.Checked Then
                                                SendToInt1("BLINKLED2")
                                            End If
                                            If SerieleRadio.Checked Then
                                                MicLedTimer.Enabled = True
                                            End If

                                        End If
                                        Dim InpOmroepCheckIndex As Integer
                                        InpOmroepCheckIndex = Array.IndexOf(InpOmroepCheck, True)
                                        If InpOmroepCheckIndex <> -1 Then
                                            If InpOmroepCheck.Length > 245 Then
                                                CalamiteitenBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                            Else
                                                CallBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                            End If
                                        Else
                                            CallBuffer = SetRelaysOmroepRS232_MicInt1(2) + "HAGO" + SetRelaysOmroepRS232_MicInt2(2)
                                        End If
                                        If InpOmroepCheck.Length > 245 Then
                                            If CalamiteitenBackgroundWorker.IsBusy <> True Then
                                                CalamiteitenBackgroundWorker.RunWorkerAsync()
                                            End If
                                        Else
                                            If CallBackgroundWorker.IsBusy <> True Then
                                                CallBackgroundWorker.RunWorkerAsync()
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                If MicCall = 2 Then
                                    CallOn = False
                                    CallCancel = True
                                    MicCall = -1
                                    Dim Teller As Integer
                                    Teller = 0
                                    Do While (CallBackgroundWorker.IsBusy Or CalamiteitenBackgroundWorker.IsBusy) And Teller < 200
                                        Teller += 1
                                        Application.DoEvents()
                                        System.Threading.Thread.Sleep(50)
                                        CallCancel = True
                                        CalamiteitenCancel = True
                                    Loop
                                    CallCancel = False
                                    CalamiteitenCancel = False
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            Application.DoEvents()
        Catch ex As Exception
        End Try
LoopOut1:
        Application.DoEvents()
        SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Sends the two relay bytes to Int2 as "I05030A00" plus two hex pairs plus a checksum:
    ''' RelaisBits1 = 1 and RelaisBits2 = 128 give 05 xor 03 xor 0A xor 00 xor 01 xor 80 = 8D, so
    ''' "I05030A0001808DO".
    ''' </summary>
    Private Sub RS232RelaySend2()
        Dim ComCheck As Byte
        Dim ComHexOut As String
        Dim ComHex As String
        ' In demo mode nothing is sent; the jump goes straight to the end of the method.
        If DemoMode Then GoTo loopout
        If SerialPort2.IsOpen = False Then Exit Sub
        ComCheck = 0 'Checkcalculatie
        ComHexOut = Nothing
        ComHex = Hex(RelaisBits1).ToString
        ' Values below 16 get a leading "0" so each relay byte takes exactly two hex digits and
        ' the fixed checksum positions stay aligned.
        If RelaisBits1 < 16 Then
            ComHexOut = "0" & ComHex
        Else
            ComHexOut = ComHex
        End If
        ComHex = Hex(RelaisBits2).ToString
        If RelaisBits2 < 16 Then
            ComHexOut += "0" & ComHex
        Else
            ComHexOut += ComHex
        End If
        ComBuffer = "I05030A00" & ComHexOut
        Dim Teller As Integer
        Teller = 2
        ' XORs the six pairs starting at positions 2, 4, ..., 12, which is every byte after "I";
        ' the closing "O" is added after the checksum.
        Do Until Teller > 12
            ComCheck = ComCheck Xor Val("&H" & Mid(ComBuffer, Teller, 2))
            Teller += 2
        Loop
        ' The checksum is padded to two digits in the same way.
        If ComCheck < 16 Then ComBuffer += "0"
        ComBuffer += Hex(ComCheck).ToString & "O"
        SendToInt2(ComBuffer)
        Return
loopout:
    End Sub

    ''' <summary>
    ''' Sends a fixed request frame to Int2 with its checksum worked out at run time.
    ''' </summary>
    Sub SendSatReq2()
        If DemoMode Then Return
        ' Returns early only when SerialPort2 is closed while NetwerkRadio is selected.
        If SerialPort2.IsOpen = False And NetwerkRadio.Checked = True Then
            Return
        End If
        Dim CheckSum As Byte
        Dim Teller As Integer
        Dim MessageLen As Integer
        Try
            CheckSum = 0
            ComBuffer = "I0400010D00"
            MessageLen = ComBuffer.Length
            ' Steps over the five pairs at positions 2-10: 04 xor 00 xor 01 xor 0D xor 00 = 08, so
            ' the frame sent is "I0400010D0008O".
            For Teller = 2 To MessageLen Step 2
                CheckSum = CheckSum Xor Val("&H" & Mid(ComBuffer, Teller, 2))
            Next
            If CheckSum < 16 Then ComBuffer += "0"
            ComBuffer += Hex(CheckSum).ToString & "O"
            SendToInt2(ComBuffer)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stops music, waits one second, sends the reset frame to Int2 and appends a line to the log
    ''' file.
    ''' </summary>
    Sub SendReset2()
        If DemoMode Then Return
        ' Returns early only when SerialPort2 is closed while SerieleRadio is selected.
        If SerialPort2.IsOpen = False And SerieleRadio.Checked = True Then
            Return
        End If
        Try
            ' Music state and both music buffers are cleared and the radio turned off before the
            ' reset is sent.
            MusicOn = False
            SendSetRadio(False)
            MusicOnBuf1 = ""
            MusicOnBuf2 = ""
            Dim WaitTime As Date
            WaitTime = Now
            ' A one-second busy wait that keeps processing window messages, so other handlers can
            ' run during it.
            WaitTime = WaitTime.AddMilliseconds(1000)
            Do While Date.Compare(WaitTime, Now) > 0
                Application.DoEvents()
            Loop
            ' The frame already holds its checksum under the same rule: 02 xor 00 xor FE = FC.
            SendToInt2("I0200FEFCO")
            ' Appends a timestamped line (format dd-MM-yy  HH:mm:ss) to Log.txt in DataDir; a
            ' failed write is swallowed like any other error here.
            My.Computer.FileSystem.WriteAllText(DataDir & "Log.txt", Format(Now, "dd-MM-yy  HH:mm:ss") & _
                              "      Config fout reset int. 2" & vbCrLf, True)
        Catch ex As Exception
        End Try
    End Sub

End Class
