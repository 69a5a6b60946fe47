' Handles the second interface card's serial traffic on the configuration form. A timer tick takes
' at most one queued message, and the character at position 9 picks a time frame, a slave presence
' frame or a card input frame. Time frames are decoded by DCFTimeConversion and may set the system
' clock. Presence frames recolor the slave check boxes and can start a configuration fault timer.
' Input frames are compared with a stored mask to drive the input grid, the Muziek, Ontruiming,
' Stil alarm, BHV, Omroep and Lestijd actions, and buzzer calls run on background workers.
' SendGetDCF and SendGetInputs2 build request frames with an XOR checksum, and shared state sits
' in Variables and in form fields such as MicCall.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles at most one message from Ser2Queue per tick. Every exception inside is swallowed, so
    ''' processing of a bad frame simply stops and the timer is still re-enabled at the end.
    ''' </summary>
    Private Sub SerialTimer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SerialTimer2.Tick
        Dim Buffer As String
        Dim InputStatus As String
        Dim LastStatus As Boolean()
        Dim DCFstr As String
        Dim MyDate As String

        ' Set before the demo and empty-queue checks, so it is refreshed on every tick even when
        ' nothing is processed.
        Variables.WatchdogCounter3 = 1


        ' In demo mode incoming frames are thrown away, so the empty-queue branch below is always
        ' taken.
        If Variables.DemoMode Then
            Variables.Ser2Queue.Clear()
        End If

        ' The timer is stopped while a message is handled because the DoEvents calls below pump
        ' messages and could otherwise start a nested tick on the same queue.
        SerialTimer2.Enabled = False
        If Variables.Ser2Queue.Count = 0 Then
            'if there's no message for me, then just exit
        Else
            Dim Str As String
            Str = ""
            ' Indices 1 to 9 hold the per-input active state; ReDim resets them all to False for
            ' each message.
            ReDim LastStatus(9)
            Buffer = ""
            Try
                ' Drops the oldest entries of Ser1Queue until six remain, before the next
                ' Ser2Queue message is taken.
                While Variables.Ser1Queue.Count > 6
                    Variables.Ser1Queue.Dequeue()
                End While
                Str = Variables.Ser2Queue.Dequeue
                ' Only frames starting with 'I' are handled. The character at position 9 is the
                ' frame type, the same position where SendGetDCF puts 'E' and SendGetInputs2 puts
                ' '1'.
                If Microsoft.VisualBasic.Left(Str, 1) = "I" Then
                    If Mid(Str, 9, 1) = "E" Then
                        Try
                            DCFstr = Str
                            ' Any error from the conversion or the clock update is swallowed by
                            ' this Try, and only this frame is dropped.
                            Variables.DCFTimeDate = DCFTimeConversion(DCFstr)
                            ' And binds tighter than Or here. The clock is synced once a day when
                            ' the current minute equals SyncMinute, or whenever LastDCFSynch still
                            ' reads N/A. SendTimeToAll runs in both cases, even when DCFActive is
                            ' unchecked.
                            If SyncDay <> Now.Day And SyncMinute = Now.Minute Or LastDCFSynch.Text = "N/A" Then
                                If DCFActive.Checked Then
                                    ' Assigning TimeOfDay sets the system clock. Storing SyncDay
                                    ' blocks a second sync on the same day.
                                    TimeOfDay = Variables.DCFTimeDate
                                    SyncDay = Variables.DCFTimeDate.Day
                                    LastDCFSynch.Text = Format(Variables.DCFTimeDate, "dd-MM-yy  HH:mm:ss")
                                End If
                                SendTimeToAll()
                            End If
                        Catch ex As Exception

                        End Try
                    ElseIf Mid(Str, 9, 1) = "D" Then
                        Try
                            Dim Str1 As String
                            Dim SH As String
                            Dim SL As String
                            Dim MSH As String
                            Dim MSL As String
                            Dim InputInt As Integer
                            Dim LatchInt As Integer
                            Dim InputBin As String
                            Str1 = Str
                            ' Four hex byte pairs at positions 12 to 19 arrive least significant
                            ' first, and joining them in reverse builds the 32-bit value. For
                            ' example, '01020304' gives MSL 01, MSH 02, SH 03 and SL 04, which
                            ' becomes 04030201 hex.
                            MSL = Mid(Str1, 12, 2)
                            MSH = Mid(Str1, 14, 2)
                            SH = Mid(Str1, 16, 2)
                            SL = Mid(Str1, 18, 2)
                            InputInt = Convert.ToInt32(SL + SH + MSH + MSL, 16)
                            InputStatus = IntToBin(InputInt)
                            ' After padding to 32 characters, Left 30 and then Right 15 keep
                            ' characters 16 to 30. StrReverse then moves character 30 to position
                            ' 1, so CardStatus2 holds 15 slave flags.
                            InputStatus = InputStatus.PadLeft(32, "0")

                            InputStatus = Microsoft.VisualBasic.Left(InputStatus, 30)
                            InputStatus = Microsoft.VisualBasic.Right(InputStatus, 15)
                            InputStatus = StrReverse(InputStatus)
                            Variables.CardStatus2 = InputStatus
                            ' Every CheckBoxInt box is painted red first. The next loop turns
                            ' green each box whose flag is '1', so a box stays red when its slave
                            ' is missing from the frame.
                            For Each ControlObject In Me.SlavesInt2GroupBox.Controls
                                If Microsoft.VisualBasic.Left(ControlObject.Name, 11) = "CheckBoxInt" Then
                                    Dim ItemCheckBox As CheckBox
                                    ItemCheckBox = TryCast(ControlObject, CheckBox)
                                    ItemCheckBox.ForeColor = Color.Red
                                End If
                            Next
                            For Each ControlObject In Me.SlavesInt2GroupBox.Controls
                                If Microsoft.VisualBasic.Left(ControlObject.Name, 11) = "CheckBoxInt" Then
                                    Dim ItemCheckBox As CheckBox
                                    ItemCheckBox = TryCast(ControlObject, CheckBox)
                                    For Int1InputCounter = 0 To 13
                                        ' The last two characters of the box name give the
                                        ' position in InputStatus, so CheckBoxInt07 reads position
                                        ' 7. If a name ends in non-digits, Val gives 0, Mid throws
                                        ' on start 0, and the Try around this branch abandons the
                                        ' frame.
                                        If Mid(InputStatus, Val(Microsoft.VisualBasic.Right(ItemCheckBox.Name, 2)), 1) = "1" Then
                                            ItemCheckBox.ForeColor = Color.Green
                                        End If
                                    Next
                                End If
                            Next
                            Dim Alarm As Boolean
                            Alarm = False
                            For Each ControlObject In Me.SlavesInt2GroupBox.Controls
                                If Microsoft.VisualBasic.Left(ControlObject.Name, 11) = "CheckBoxInt" Then
                                    Dim ItemCheckBox As CheckBox
                                    ItemCheckBox = TryCast(ControlObject, CheckBox)
                                    ' A box that is checked but still red means a configured slave
                                    ' is absent. Any such box starts ConfigFoutTimer2. A frame
                                    ' without one stops that timer and clears Reset2Done.
                                    If ItemCheckBox.ForeColor = Color.Red And ItemCheckBox.Checked = True Then
                                        'Slave not in Int2
                                        Alarm = True
                                    End If
                                End If
                            Next
                            If Alarm Then
                                ConfigFoutTimer2.Enabled = True
                            Else
                                ConfigFoutTimer2.Enabled = False
                                Reset2Done = 0
                            End If
                            ' Row 1 of AudioStreamingGrid, or serial mode, marks interface 2 as
                            ' active. StatusTimer2 is reloaded to 20 on each presence frame.
                            ' FirstGetStatus2 lets the input request go out only once.
                            If AudioStreamingGrid("AudioIntActive", 1).Value = True Or SerieleRadio.Checked Then
                                Variables.Int2Active = True
                                Variables.StatusTimer2 = 20
                                SendStatus2(Variables.CardStatus2)
                                If FirstGetStatus2 Then
                                    FirstGetStatus2 = False
                                    SendGetInputs2()
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    ElseIf Mid(Str, 9, 1) = "1" Then
                        'card status received
                        Dim Str1 As String
                        Dim SH As String
                        Dim SL As String
                        Dim InputInt As Integer
                        Dim InputBin As String
                        Str1 = Str
                        ' The input frame carries two bytes, low byte first at position 12,
                        ' forming a 16-bit value. After left padding to 16 and StrReverse,
                        ' position 1 is the lowest-order digit. For example, bytes '03' and '00'
                        ' give 3, so positions 1 and 2 read '1'.
                        SL = Mid(Str1, 12, 2)
                        SH = Mid(Str1, 14, 2)
                        InputInt = Convert.ToInt32(SH + SL, 16)
                        InputStatus = IntToBin(InputInt)
                        InputStatus = InputStatus.PadLeft(16, "0")
                        InputStatus = Microsoft.VisualBasic.Left(InputStatus, 16)
                        InputStatus = StrReverse(InputStatus)
                        ' Positions 12 to 16 must all be '0'. A frame with any of them set is
                        ' skipped whole, so the mask and the change flags keep their old values.
                        If Microsoft.VisualBasic.Right(InputStatus, 5) <> "00000" Then
                            'ongeldige bit
                        Else
                            ' Each position that differs from the stored mask raises InputChanged2
                            ' at that index. If InputMask2 is shorter than 16 characters, Mid
                            ' returns an empty string for the missing positions, so all of them
                            ' are flagged as changed.
                            If Variables.InputMask2 <> InputStatus Then
                                For CharCount = 0 To Len(InputStatus) - 1
                                    If Mid(Variables.InputMask2, CharCount + 1, 1) <> Mid(InputStatus, CharCount + 1, 1) Then
                                        Variables.InputChanged2(CharCount + 1) = True
                                    End If
                                Next
                                ' The mask is only replaced after the comparison, because the loop
                                ' above needs the old value.
                                Variables.InputMask2 = InputStatus
                            End If
                            ' StatusTimer2 is reloaded only while it is still above zero. A timer
                            ' that has run out is not revived by input frames; only a presence
                            ' frame sets it again.
                            If Variables.StatusTimer2 > 0 Then
                                Variables.StatusTimer2 = 20
                            End If
                            'check voor inactieve inputs
                            For InputCounter = 1 To 9
                                If Mid(InputStatus, InputCounter, 1) = "1" And Mid(Variables.InputsInt2_NO_NC_Mask, InputCounter, 1) = "0" Then
                                    LastStatus(InputCounter) = True
                                End If
                                If Mid(InputStatus, InputCounter, 1) = "1" And Mid(Variables.InputsInt2_NO_NC_Mask, InputCounter, 1) = "1" Then
                                    LastStatus(InputCounter) = False
                                End If
                                If Mid(InputStatus, InputCounter, 1) = "0" And Mid(Variables.InputsInt2_NO_NC_Mask, InputCounter, 1) = "0" Then
                                    LastStatus(InputCounter) = False
                                End If
                                If Mid(InputStatus, InputCounter, 1) = "0" And Mid(Variables.InputsInt2_NO_NC_Mask, InputCounter, 1) = "1" Then
                                    LastStatus(InputCounter) = True
                                End If
                                If InputCounter < 9 Then
                                    ' A change flag is cleared only when the row's Int2InputActive
                                    ' is set, so a change on an inactive input stays pending until
                                    ' the row is enabled. Grid rows are zero-based, hence
                                    ' InputCounter - 1.
                                    If Variables.InputChanged2(InputCounter) And Int2InputsGrid("Int2InputActive", InputCounter - 1).Value = True Then
                                        'input changed
                                        Variables.InputChanged2(InputCounter) = False
                                        If InputCounter < 9 Then
                                            If LastStatus(InputCounter) Then
                                                ' Red shows an active input and green an inactive
                                                ' one, after the NO/NC inversion above.
                                                Int2InputsGrid("Int2InputStatus", InputCounter - 1).Value = My.Resources.Indicator_Red
                                                Buffer = Buffer & "1"
                                            Else
                                                Int2InputsGrid("Int2InputStatus", InputCounter - 1).Value = My.Resources.Indicator_Green
                                                Buffer = Buffer & "0"
                                            End If
                                        End If
                                        If InputCounter = 9 Then
                                            If LastStatus(InputCounter - 1) Then
                                                'buzzeroutput actief
                                                Buffer = Buffer & "1"
                                                'buzzer
                                            Else
                                                'no buzzeroutput actief
                                                Buffer = Buffer & "0"
                                                'buzzer uit
                                            End If

                                        End If
                                        ' SendInputs2 is called once for every changed active
                                        ' input, so several changes in one frame send several
                                        ' times.
                                        SendInputs2()

                                        ' The text in Int2InputFunction picks the action, and this
                                        ' card's inputs are passed on as numbers 9 to 16. BHV 1, 2
                                        ' and 3 all call SetBHV, and both Omroep texts call
                                        ' SetOmroep. A Lestijd prefix calls SetInpLT only on
                                        ' activation; there is no deactivation case for it.
                                        If LastStatus(InputCounter) Then
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Muziek" Then
                                                SetMuziek(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Ontruiming" Then
                                                SetOntruiming(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Stil alarm" Then
                                                SetStilAlarm(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 1" Then
                                                SetBHV(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 2" Then
                                                SetBHV(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 3" Then
                                                SetBHV(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Omroep" Then
                                                SetOmroep(True, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Calamiteiten omroep" Then
                                                SetOmroep(True, InputCounter + 8)
                                            End If
                                            If Microsoft.VisualBasic.Left(Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value, 7) = "Lestijd" Then
                                                SetInpLT(InputCounter + 8)
                                            End If

                                        Else
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Muziek" Then
                                                SetMuziek(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Ontruiming" Then
                                                SetOntruiming(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Stil alarm" Then
                                                SetStilAlarm(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 1" Then
                                                SetBHV(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 2" Then
                                                SetBHV(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "BHV 3" Then
                                                SetBHV(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Omroep" Then
                                                SetOmroep(False, InputCounter + 8)
                                            End If
                                            If Int2InputsGrid("Int2InputFunction", InputCounter - 1).Value = "Calamiteiten omroep" Then
                                                SetOmroep(False, InputCounter + 8)
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                            ' Position 10 drives buzzer call 3. SendStatus2 goes out on every
                            ' change of this bit. A call only starts when ClientCall is -1 and
                            ' MicCall is not 1, 2 or 4, which keeps it apart from the other calls.
                            If Variables.InputChanged2(10) Then
                                'input changed
                                Variables.InputChanged2(10) = False
                                SendStatus2(Variables.CardStatus2)

                                'Call buzzer schakelsysteem
                                If Variables.ClientCall = -1 And MicCall <> 1 And MicCall <> 2 And MicCall <> 4 Then
                                    If Mid(Variables.InputMask2, 10, 1) = "1" Then
                                        'Buzzer on
                                        If Not Variables.SystemBusy Then
                                            'Check if system is capable of a call
                                            If Not Variables.AlarmOn And Not Variables.BHVAlarmOn And Not Variables.LTOn And Not Variables.StilAlarmOn Then
                                                'Start buzzer
                                                Variables.CallOn = True
                                                ' MicCall 3 records that input 10 owns the call. The
                                                ' off branch below acts only while MicCall still
                                                ' holds 3.
                                                MicCall = 3
                                                ' With VoorToonActive checked, the LED blinks: over
                                                ' the network through a BLINKLED1 message to
                                                ' interface 1, or in serial mode through
                                                ' MicLedTimer.
                                                If VoorToonActive.Checked Then
                                                    If NetwerkRadio.Checked Then
                                                        SendToInt1("BLINKLED1")
                                                    End If
                                                    If SerieleRadio.Checked Then
                                                        MicLedTimer.Enabled = True
                                                    End If
                                                End If
                                                Dim InputNO As Integer
                                                ' If any InpOmroepCheck entry is True, the relay
                                                ' text comes from the input Omroep builders with
                                                ' argument 0. Otherwise it comes from the mic
                                                ' builders with this call's number, 3. The two
                                                ' halves are joined by HAGO. An array longer than
                                                ' 245 entries selects CalamiteitenBackgroundWorker,
                                                ' and CalamiteitenBuffer when an entry is True.
                                                InputNO = Array.IndexOf(InpOmroepCheck, True)
                                                If Not InputNO = -1 Then
                                                    If InpOmroepCheck.Length > 245 Then
                                                        'buffer calamiteitenbuffer
                                                        Variables.CalamiteitenBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                                    Else
                                                        Variables.CallBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                                    End If
                                                Else
                                                    Variables.CallBuffer = SetRelaysOmroepRS232_MicInt1(3) + "HAGO" + SetRelaysOmroepRS232_MicInt2(3)
                                                End If
                                                If InpOmroepCheck.Length > 245 Then
                                                    ' RunWorkerAsync is only called on an idle worker,
                                                    ' because calling it on a busy BackgroundWorker
                                                    ' throws.
                                                    If Not CalamiteitenBackgroundWorker.IsBusy Then
                                                        CalamiteitenBackgroundWorker.RunWorkerAsync()
                                                    End If
                                                Else
                                                    If Not CallBackgroundWorker.IsBusy Then
                                                        CallBackgroundWorker.RunWorkerAsync()
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Else
                                        'Buzzer off
                                        If MicCall = 3 Then
                                            'buzzer is on, turn off buzzer
                                            Variables.CallOn = False
                                            ' Turning the buzzer off sets CallCancel and waits for
                                            ' the workers. CallBackgroundWorker is waited for
                                            ' without a limit. CalamiteitenBackgroundWorker is
                                            ' waited for at most 200 rounds of 50 ms, about 10
                                            ' seconds. Timer starts at 0 as an unassigned Integer.
                                            Variables.CallCancel = True
                                            MicCall = -1

                                            Dim Timer As Integer
                                            While CallBackgroundWorker.IsBusy Or (CalamiteitenBackgroundWorker.IsBusy And Timer < 200)
                                                Timer = Timer + 1
                                                ' DoEvents lets the workers' completion, which is
                                                ' posted to the UI thread, run so that IsBusy can
                                                ' turn False. The cancel flags are set again each
                                                ' round.
                                                Application.DoEvents()
                                                System.Threading.Thread.Sleep(50)
                                                Variables.CallCancel = True
                                                Variables.CalamiteitenCancel = True
                                            End While
                                            ' The flags are cleared after the wait so the next
                                            ' call does not start cancelled.
                                            Variables.CallCancel = False
                                            Variables.CalamiteitenCancel = False
                                        End If
                                    End If
                                End If
                            End If

                            ' Position 11 runs the same buzzer logic for call 4. It excludes
                            ' MicCall 3 instead of 4, blinks through BLINKLED2 to interface 2 and
                            ' uses the mic relay builders with 4. Unlike position 10, it sends no
                            ' status on change.
                            If Variables.InputChanged2(11) Then
                                'input changed
                                Variables.InputChanged2(11) = False
                                If Variables.ClientCall = -1 And MicCall <> 1 And MicCall <> 2 And MicCall <> 3 Then
                                    If Mid(Variables.InputMask2, 11, 1) = "1" Then
                                        If Not Variables.AlarmOn And Not Variables.BHVAlarmOn And Not Variables.LTOn And Not Variables.StilAlarmOn Then
                                            If Not Variables.SystemBusy Then
                                                'Start buzzer
                                                Variables.CallOn = True
                                                MicCall = 4
                                                If VoorToonActive.Checked Then
                                                    If NetwerkRadio.Checked Then
                                                        SendToInt2("BLINKLED2")
                                                    End If
                                                    If SerieleRadio.Checked Then
                                                        MicLedTimer.Enabled = True
                                                    End If
                                                End If
                                                Dim InputNO As Integer
                                                InputNO = Array.IndexOf(InpOmroepCheck, True)
                                                If Not InputNO = -1 Then
                                                    If InpOmroepCheck.Length > 245 Then
                                                        'buffer calamiteitenbuffer
                                                        Variables.CalamiteitenBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                                    Else
                                                        Variables.CallBuffer = SetRelaysInputOmroepRS232_1(0) + "HAGO" + SetRelaysInputOmroepRS232_2(0)
                                                    End If
                                                Else
                                                    Variables.CallBuffer = SetRelaysOmroepRS232_MicInt1(4) + "HAGO" + SetRelaysOmroepRS232_MicInt2(4)
                                                End If
                                                If InpOmroepCheck.Length > 245 Then
                                                    If Not CalamiteitenBackgroundWorker.IsBusy Then
                                                        CalamiteitenBackgroundWorker.RunWorkerAsync()
                                                    End If
                                                Else
                                                    If Not CallBackgroundWorker.IsBusy Then
                                                        CallBackgroundWorker.RunWorkerAsync()
                                                    End If
                                                End If

                                            End If
                                        End If
                                    Else
                                        'Buzzer off
                                        If MicCall = 4 Then
                                            'buzzer is on, turn off buzzer
                                            Variables.CallOn = False
                                            Variables.CallCancel = True
                                            MicCall = -1

                                            Dim Timer As Integer
                                            ' The same bounded wait as for call 3: unlimited for
                                            ' CallBackgroundWorker, about 10 seconds for
                                            ' CalamiteitenBackgroundWorker.
                                            While CallBackgroundWorker.IsBusy Or (CalamiteitenBackgroundWorker.IsBusy And Timer < 200)
                                                Timer = Timer + 1
                                                Application.DoEvents()
                                                System.Threading.Thread.Sleep(50)
                                                Variables.CallCancel = True
                                                Variables.CalamiteitenCancel = True
                                            End While
                                            Variables.CallCancel = False
                                            Variables.CalamiteitenCancel = False
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
                Application.DoEvents()
            Catch ex As Exception
                'Exception here
            End Try
        End If

        ' Re-enabling comes last and outside the Try, so a frame that threw still lets polling
        ' continue.
        Application.DoEvents()
        SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds and sends the time request frame to interface 1. Nothing is sent in demo mode, or in
    ''' serial mode while SerialPort1 is closed. In network mode the port state does not matter.
    ''' </summary>
    Public Sub SendGetDCF()
        If Variables.DemoMode Then
            'Do nothing
        Else

            Dim Checksum As Byte
            Dim ChValue As Integer
            Dim i As Integer
            If SerialPort1.IsOpen = False And SerieleRadio.Checked = True Then
                'no serial port, no network action
                Exit Sub
            End If
            Checksum = 0
            ' ComBuffer is not declared here, so it is shared with SendGetInputs2 and holds the
            ' last frame built.
            ComBuffer = "I0400010E00"
            ' The checksum XORs the hex pairs after the leading 'I', at positions 2, 4, 6, 8 and
            ' 10: 04 xor 00 xor 01 xor 0E xor 00 gives 0B.
            For i = 2 To ComBuffer.Length Step 2
                ChValue = Val("&H" + Mid(ComBuffer, i, 2))
                Checksum = Checksum Xor ChValue
            Next
            ' Hex gives no leading zero, so values under 16 get a '0' first. This frame becomes
            ' 'I0400010E000BO', closed by 'O'.
            If Checksum < 16 Then ComBuffer = ComBuffer & "0"
            ComBuffer = ComBuffer + Hex(Checksum).ToString + "O"
            SendToInt1(ComBuffer)
        End If
    End Sub

    ''' <summary>
    ''' Requests interface 2's inputs with type '1' at position 9, the type the tick handles as card
    ''' input status. Nothing is sent in demo mode, or in serial mode while SerialPort2 is closed,
    ''' and errors are swallowed.
    ''' </summary>
    Public Sub SendGetInputs2()
        If Variables.DemoMode Then
            'Do nothing
        Else
            Try

                Dim Checksum As Byte
                Dim ChValue As Integer
                Dim i As Integer
                If SerialPort2.IsOpen = False And SerieleRadio.Checked = True Then
                    'no serial port, no network action
                    Exit Sub
                End If
                Checksum = 0
                ComBuffer = "I0400010100"
                ' The same XOR checksum as in SendGetDCF: 04 xor 00 xor 01 xor 01 xor 00 gives 04.
                ' With the padding that yields 'I040001010004O'.
                For i = 2 To ComBuffer.Length Step 2
                    ChValue = Val("&H" + Mid(ComBuffer, i, 2))
                    Checksum = Checksum Xor ChValue
                Next
                If Checksum < 16 Then ComBuffer = ComBuffer & "0"
                ComBuffer = ComBuffer + Hex(Checksum).ToString + "O"
                SendToInt2(ComBuffer)
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Decodes the packed 32-bit time into "yyyy-MM-dd HH:mm", with no seconds, which converts to
    ''' the frame's date in any culture. Bytes arrive least significant first, as in the slave
    ''' message. Returns Nothing when a field cannot be parsed.
    ''' </summary>
    Public Function DCFTimeConversion(ByVal Value As String) As String
        Try
            Dim Str As String
            Dim SH As String
            Dim SL As String
            Dim MSH As String
            Dim MSL As String
            Dim TimeStringBIN As String
            Dim TimeStringL As String
            Dim TimeStringH As String
            Dim TimeSeconds As Integer
            Dim TimeString As String
            Dim InputStatus As String
            Dim DCFYear As Integer
            Dim DCFMonth As Integer
            Dim DCFDay As Integer
            Dim DCFHour As Integer
            Dim DCFMinute As Integer

            ' The pairs at positions 12 to 19 are reversed into one 32-bit value, padded to 32
            ' binary characters with character 1 as the highest bit.
            MSL = Mid(Value, 12, 2)
            MSH = Mid(Value, 14, 2)
            SH = Mid(Value, 16, 2)
            SL = Mid(Value, 18, 2)

            TimeSeconds = Convert.ToInt32(SL + SH + MSH + MSL, 16)

            TimeString = IntToBin(TimeSeconds)

            TimeString = TimeString.PadLeft(32, "0")
            ' Fields by character position: 1 to 4 are unused, hour is 5 to 9, minute 10 to 15,
            ' year 16 to 20 (five bits, so 2000 to 2031), month 21 to 24 and day 25 to 32. For
            ' example, hour characters '01101' give 13 and minute characters '101101' give 45.
            DCFYear = Convert.ToInt16(Mid(TimeString, 16, 5), 2)
            DCFMonth = Convert.ToInt16(Mid(TimeString, 21, 4), 2)
            DCFDay = Convert.ToInt16(Mid(TimeString, 25, 8), 2)
            DCFHour = Convert.ToInt16(Mid(TimeString, 5, 5), 2)
            DCFMinute = Convert.ToInt16(Mid(TimeString, 10, 6), 2)
            ' Format pads each field to two digits and the year to four. No range check is made,
            ' so a month field of 13 is returned as it is.
            DCFTimeConversion = Format(2000 + DCFYear, "0000") + "-" + Format(DCFMonth, "00") + "-" + Format(DCFDay, "00") + " " + Format(DCFHour, "00") + ":" + Format(DCFMinute, "00")
        Catch ex As Exception
            ' Leaving early here returns Nothing, since no value was assigned.
            Exit Function
        End Try
    End Function

End Class
