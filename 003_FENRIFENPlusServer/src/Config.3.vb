' Switches the audio routing of two serially driven interfaces between background music, an
' evacuation alarm, a silent alarm and a per-input BHV alarm, and back again. Each Set method asks
' two relay builders for command text, one per interface, and joins the results with "HAGO". It
' then splits them again and sends each non-empty half to its own interface through SendToInt1 and
' SendToInt2. Shared flags such as AlarmOn, StilAlarmOn, BHVAlarmOn and MusicOn let a method
' return at once when a state it checks is already active. Sound comes from a local MP3 through
' PlayMP3_2 when SerieleRadio is checked, or from routing and source commands when NetwerkRadio is
' checked. On reset, the commands saved in MusicOnBuf1 and MusicOnBuf2 are sent again when
' ResetMusic is checked.
#Disable Warning BC42353, BC42356, BC42376, BC42322, BC42016, BC42018, BC42304 ' Function does not return a value on all code paths

Imports System.Threading
Imports System.Management
Imports NAudio.Wave
Imports System.Math
Imports System.Runtime.InteropServices


Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns music on or off for one input. It does nothing while any alarm, LT or call flag is
    ''' set, so music can never override those states. When music is switched on, the commands it
    ''' sends are kept so that an alarm reset can restore the music later.
    ''' </summary>
    Public Sub SetMuziek(ByVal Status As Boolean, ByVal Input As Integer)
        ' Is er een Audio loop actief
        If AlarmOn Or CalAlarmOn Or StilAlarmOn Or BHVAlarmOn Or LTOn Or CallOn Then Exit Sub

        Dim OutArray() As String
        Dim Str As String

        If Status = True Then
            ' Geef Audioloop In 1 vrij
            MusicOn = True
            ' "HAGO" only separates the two builder results. After Split, element 0 goes to
            ' interface 1 and element 1 to interface 2. For example "A" + "HAGO" + "" splits into
            ' {"A", ""}, so only interface 1 receives a command.
            Str = SetRelaysInputRS232_1(Input, False) + "HAGO" + SetRelaysInputRS232_2(Input, False)

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
                ' SetOntruiming, SetStilAlarm and SetBHV resend this buffer when their alarm is
                ' reset and ResetMusic is checked.
                MusicOnBuf1 = OutArray(0)
            End If
            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
                MusicOnBuf2 = OutArray(1)
            End If


            ' Audio Loop In 1 dicht
            SendToInt1(AudioIntLineIn)

        Else
            'Geef Audioloop in 1 vrij
            MusicOn = False

            ' The reset commands use the same separator, so both halves map to the two interfaces
            ' in the same way as in the switch-on branch.
            Str = ResetRelaysInputRS232_1(Input) & "HAGO" & ResetRelaysInputRS232_2(Input)

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
                MusicOnBuf1 = OutArray(0)
            End If
            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
                MusicOnBuf2 = OutArray(1)
            End If


            ' Both buffers are cleared after the reset commands go out. This overwrites the
            ' assignments just above, so a later alarm reset will not bring back music that was
            ' switched off.
            MusicOnBuf1 = ""
            MusicOnBuf2 = ""

            ' Unlike the alarm resets, the all-off command goes to interface 1 only.
            SendToInt1(AudioIntAllOff)

        End If

    End Sub

    ''' <summary>
    ''' Raises or clears the evacuation alarm for one input. It returns early only when AlarmOn and
    ''' PCCallOn are both set. Inputs 1 to 8 belong to interface 1, and 9 and above belong to
    ''' interface 2.
    ''' </summary>
    Public Sub SetOntruiming(ByVal Status As Boolean, ByVal Input As Integer)

        ' Is er een ontruimingsalarm actief
        If AlarmOn And PCCallOn Then
            Exit Sub
        End If

        Dim Int As Integer
        Int = 0
        ' welke Input?
        If Input < 9 Then
            ' Int records the interface number. The later routing, grid lookup and SendBusy text
            ' depend on it.
            Int = 1
        Else
            Int = 2
            ' Renumbered per interface, for example input 11 becomes input 3 of interface 2, which
            ' is grid row 2. The relay routines still get the original input number.
            Input = Input - 8
        End If

        Dim OutArray() As String
        Dim Str As String

        If Status = True Then
            ' Each busy worker is stopped the same way. A cancel flag is set, then IsBusy is
            ' polled up to 200 times with a 50 ms sleep, which is about 10 seconds at most.
            ' DoEvents keeps the form's message loop running during the wait. If the worker is
            ' still busy when the limit is reached, the alarm goes ahead anyway.
            If LestijdenBackgroundWorker.IsBusy Then
                LestijdCancel = True
                Dim timeout As Integer
                timeout = 0
                While LestijdenBackgroundWorker.IsBusy And timeout < 200
                    timeout = timeout + 1
                    Application.DoEvents()
                    Thread.Sleep(50)
                End While
            End If


            ' Same cancel-and-poll wait, here for the call worker.
            If CallBackgroundWorker.IsBusy Then
                CallCancel = True
                Dim timeout As Integer
                timeout = 0
                While CallBackgroundWorker.IsBusy And timeout < 200
                    timeout = timeout + 1
                    Application.DoEvents()
                    Thread.Sleep(50)
                End While
            End If

            ' Same wait again for the calamity worker. SetOntruiming is the only method here that
            ' stops all three workers.
            If CalamiteitenBackgroundWorker.IsBusy Then
                CalamiteitenCancel = True
                Dim timeout As Integer
                timeout = 0
                While CalamiteitenBackgroundWorker.IsBusy And timeout < 200
                    timeout = timeout + 1
                    Application.DoEvents()
                    Thread.Sleep(50)
                End While
            End If


            ' The relay builders need the original input number, so interface-2 inputs get 8 added
            ' back. Input 11 was reduced to 3 and is passed here as 11 again.
            Str = SetRelaysInputRS232_1(If(Int = 1, Input, Input + 8), True) + "HAGO" + SetRelaysInputRS232_2(If(Int = 1, Input, Input + 8), True)

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
            End If

            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
            End If

            ' The busy message also reports the original input number, for example "11" rather
            ' than "3" for interface 2.
            If Int = 1 Then
                SendBusy(True, "Ontruimings alarm actief", Input.ToString)
                AlarmOn = True
            Else
                SendBusy(True, "Ontruimings alarm actief", (Input + 8).ToString)
                AlarmOn = True

            End If

            ' Audio Loop In 1 dicht
            SendToInt1(AudioIntAllOff)

            ' Serial mode routes PC audio to both interfaces. Otherwise both are routed to the IP
            ' source and sent the fixed command S0120752, instead of a command built from the grid
            ' as SetBHV does.
            If SerieleRadio.Checked Then
                SendToInt1(AudioIntPC)
                SendToInt2(AudioIntPC)
            Else

                SendToInt1(AudioIntIpam)
                SendToInt2(AudioIntIpam)

                SendToInt1("S0120752")
                SendToInt2("S0120752")

            End If

            ' In network mode the method waits one second while pumping messages before it looks
            ' up the sound.
            If NetwerkRadio.Checked Then
                Dim FirstWaitTime As Date = Now.AddMilliseconds(1000)
                Do Until FirstWaitTime <= Now
                    Application.DoEvents()
                Loop
            End If

            ' speel geluid af van de juiste IP-am of Seriele Audio uitgang
            If Int = 1 Then
                ' Finds every OtherSoundsGrid row whose description equals this input's function
                ' text in Int1InputsGrid, using row Input - 1, so input 3 reads row 2. Each
                ' matching row plays Geluiden\<sound name>.mp3 on the selected sound card, and
                ' only in serial mode.
                For Index = 0 To OtherSoundsGrid.RowCount - 1
                    If Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then

                        ' Alleen bij de Seriele uitgang
                        If SerieleRadio.Checked Then
                            Dim Volume As Single
                            ' The grid volume is converted with CSng before it is passed to the
                            ' player.
                            Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)
                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"

                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)

                        End If

                    End If
                Next
            Else
                For Index = 0 To OtherSoundsGrid.RowCount - 1
                    ' Input was already reduced by 8, so Input - 1 indexes Int2InputsGrid
                    ' directly. Input 11 reads row 2.
                    If Int2InputsGrid.Item("Int2InputFunction", Input - 1).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then

                        ' Alleen bij de Seriele uitgang
                        If SerieleRadio.Checked Then
                            Dim Volume As Single
                            Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)
                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"

                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)
                        End If

                    End If
                Next
            End If

        Else

            ' The reset commands are built with the original input number, just like the switch-on
            ' branch.
            Str = ResetRelaysInputRS232_1(If(Int = 1, Input, Input + 8)) & "HAGO" & ResetRelaysInputRS232_2(If(Int = 1, Input, Input + 8))

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
            End If

            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
            End If

            SendBusy(False, "", "")

            ' After the busy state is cleared, the method waits 1.5 seconds while pumping
            ' messages. Only then are both interfaces switched fully off and the MP3 playback
            ' stopped.
            Dim FirstWaitTime As Date = Now.AddMilliseconds(1500)
            Do Until FirstWaitTime <= Now
                Application.DoEvents()
            Loop

            SendToInt1(AudioIntAllOff)
            SendToInt2(AudioIntAllOff)

            ' Stop geluiden
            PlayMP3_2.PlayerMP3Stop_2()

            AlarmOn = False

            ' Music comes back only if ResetMusic is checked and a buffer was saved by SetMuziek.
            ' Empty buffers are skipped.
            If ResetMusic.Checked Then
                If Not MusicOnBuf1 = "" Then SendToInt1(MusicOnBuf1)
                If Not MusicOnBuf2 = "" Then SendToInt2(MusicOnBuf2)
            Else
                ' When music is not restored, only the MusicOn flag is cleared. The saved buffers
                ' are left unchanged.
                MusicOn = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Raises or clears the silent alarm. It is blocked only by AlarmOn, it waits only for the
    ''' Lestijden worker, and it uses the Still relay builders. Input is not renumbered, so
    ''' interface-2 grid rows are found with Input - 9.
    ''' </summary>
    Public Sub SetStilAlarm(ByVal Status As Boolean, ByVal Input As Integer)

        ' Is er een Alarm actief
        If AlarmOn Then
            Exit Sub
        End If

        Dim OutArray() As String
        Dim Str As String

        If Status = True Then

            If LestijdenBackgroundWorker.IsBusy Then
                LestijdCancel = True
                Dim timeout As Integer
                timeout = 0
                While LestijdenBackgroundWorker.IsBusy And timeout < 200
                    timeout = timeout + 1
                    Application.DoEvents()
                    Thread.Sleep(50)
                End While
            End If


            Str = SetRelaysStillRS232_1(Input, True) + "HAGO" + SetRelaysStillRS232_2(Input, True)

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
            End If
            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
            End If

            ' The busy text always carries the unchanged input number.
            SendBusy(True, "Stil alarm actief", Input.ToString)


            StilAlarmOn = True

            ' speel geluid af van de juiste IP-am of Seriele Audio uitgang

            If Input < 9 Then

                For Index = 0 To OtherSoundsGrid.RowCount - 1
                    If Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then
                        ' Alleen bij de Seriele uitgang
                        If SerieleRadio.Checked Then
                            Dim Volume As Single
                            Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)
                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"

                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)
                        End If
                    End If
                Next
            Else

                For Index = 0 To OtherSoundsGrid.RowCount - 1
                    ' Input - 9 maps interface-2 inputs onto grid rows, so input 11 reads row 2 of
                    ' Int2InputsGrid.
                    If Int2InputsGrid.Item("Int2InputFunction", Input - 9).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then

                        ' Alleen bij de Seriele uitgang
                        If SerieleRadio.Checked Then

                            PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"
                            Dim Volume As Single
                            Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)

                            PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)
                        End If

                    End If
                Next
            End If


        Else

            ' This reset sends no all-off command and has no wait. It only sends the reset
            ' commands, clears the busy state, stops the MP3 and optionally restores music.
            Str = ResetRelaysStillRS232_1(Input) & "HAGO" & ResetRelaysStillRS232_2(Input)

            OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

            ' Stuur Pc geluid naar beide audio DSP's
            If Not OutArray(0) = "" Then
                SendToInt1(OutArray(0))
            End If
            If Not OutArray(1) = "" Then
                SendToInt2(OutArray(1))
            End If

            SendBusy(False, "", "")


            StilAlarmOn = False

            ' Stop geluiden
            PlayMP3_2.PlayerMP3Stop_2()


            If ResetMusic.Checked Then
                If Not MusicOnBuf1 = "" Then SendToInt1(MusicOnBuf1)
                If Not MusicOnBuf2 = "" Then SendToInt2(MusicOnBuf2)
            Else
                MusicOn = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Raises or clears the BHV alarm for one input. The whole body sits in a Try whose Catch is
    ''' empty, so any failure ends the method without a message. It returns early while an
    ''' evacuation, calamity or silent alarm is active, or when the input has no function text.
    ''' </summary>
    Public Sub SetBHV(ByVal Status As Boolean, ByVal Input As Integer)

        Try

            Dim InputText As String = Nothing

            ' Is er een Alarm actief
            If AlarmOn Or CalAlarmOn Or StilAlarmOn Then
                Exit Sub
            End If

            If Input < 9 Then
                ' Inputs below 9 read row Input - 1 of Int1InputsGrid, and the others read row
                ' Input - 9 of Int2InputsGrid. The text found here is used in the busy message, so
                ' a function "X" gives "X alarm actief".
                If Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value = "" Then Exit Sub
                InputText = Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value

            Else
                If Int2InputsGrid.Item("Int2InputFunction", Input - 9).Value = "" Then Exit Sub
                InputText = Int2InputsGrid.Item("Int2InputFunction", Input - 9).Value

            End If

            Dim OutArray() As String
            Dim Str As String

            If Status = True Then

                ' Only the Lestijden and call workers are cancelled here. The calamity worker is
                ' left running.
                If LestijdenBackgroundWorker.IsBusy Then
                    LestijdCancel = True
                    Dim timeout As Integer
                    timeout = 0
                    While LestijdenBackgroundWorker.IsBusy And timeout < 200
                        timeout = timeout + 1
                        Application.DoEvents()
                        Thread.Sleep(50)
                    End While
                End If

                If CallBackgroundWorker.IsBusy Then
                    CallCancel = True
                    Dim timeout As Integer
                    timeout = 0
                    While CallBackgroundWorker.IsBusy And timeout < 200
                        timeout = timeout + 1
                        Application.DoEvents()
                        Thread.Sleep(50)
                    End While
                End If

                Str = SetRelaysInputRS232_1(Input, True) + "HAGO" + SetRelaysInputRS232_2(Input, True)

                OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

                ' Stuur Pc geluid naar beide audio DSP's
                If Not OutArray(0) = "" Then
                    SendToInt1(OutArray(0))
                End If
                If Not OutArray(1) = "" Then
                    SendToInt2(OutArray(1))
                End If

                SendBusy(True, InputText & " alarm actief", Input.ToString)

                BHVAlarmOn = True

                ' speel geluid af van de juiste IP-am of Seriele Audio uitgang

                For Index = 0 To OtherSoundsGrid.RowCount - 1

                    ' For each grid row that matches this input, serial mode routes PC audio to
                    ' both interfaces and plays the MP3. Network mode sends a routing command and
                    ' a source command to each active interface, then waits 1.5 seconds.
                    If Input < 9 Then
                        If Int1InputsGrid.Item("Int1InputFunction", Input - 1).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then
                            ' This inner Try is empty on failure, so an error on one row skips
                            ' only that row and the loop continues.
                            Try
                                ' Alleen bij de Seriele uitgang
                                If SerieleRadio.Checked Then
                                    SendToInt1(AudioIntPC)
                                    SendToInt2(AudioIntPC)
                                End If
                                If NetwerkRadio.Checked Then
                                    If Int1Active Then

                                        SendToInt1(AudioIntIpam)

                                        Dim str2 As String
                                        ' The source command is "S", then the position of the
                                        ' row's sound name among the OtherSoundCombo items as
                                        ' three digits, then the volume times 100 as three digits,
                                        ' then "2". For example, index 4 with volume 0.5 gives
                                        ' "S0040502".
                                        str2 = "S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Index).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value * 100, "000") + "2"
                                        SendToInt1(str2)
                                    End If
                                    If Int2Active Then
                                        SendToInt2(AudioIntIpam)
                                        Dim str2 As String
                                        str2 = "S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Index).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value * 100, "000") + "2"
                                        SendToInt2(str2)
                                    End If
                                End If
                                If NetwerkRadio.Checked Then WaitDoevents(1500)
                                If SerieleRadio.Checked Then
                                    PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"
                                    Dim Volume As Single
                                    Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)

                                    PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)
                                End If
                            Catch ex As Exception

                            End Try


                        End If

                    Else
                        ' The interface-2 branch repeats the same per-row steps, using row Input -
                        ' 9 of Int2InputsGrid.
                        If Int2InputsGrid.Item("Int2InputFunction", Input - 9).Value = OtherSoundsGrid.Item("OtherSounddescription", Index).Value Then
                            Try
                                ' Alleen bij de Seriele uitgang
                                If SerieleRadio.Checked Then
                                    SendToInt1(AudioIntPC)
                                    SendToInt2(AudioIntPC)
                                End If
                                If NetwerkRadio.Checked Then
                                    If Int1Active Then

                                        SendToInt1(AudioIntIpam)

                                        Dim str2 As String
                                        str2 = "S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Index).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value * 100, "000") + "2"
                                        SendToInt1(str2)
                                    End If
                                    If Int2Active Then
                                        SendToInt2(AudioIntIpam)
                                        Dim str2 As String
                                        str2 = "S" & Format(OtherSoundCombo.Items.IndexOf(OtherSoundsGrid.Item("OtherSoundCombo", Index).Value), "000") & Format(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value * 100, "000") + "2"
                                        SendToInt2(str2)
                                    End If
                                End If
                                If NetwerkRadio.Checked Then WaitDoevents(1500)
                                If SerieleRadio.Checked Then
                                    PlayaudioLoopFile = Application.StartupPath + "\Geluiden\" + OtherSoundsGrid.Item("OtherSoundCombo", Index).Value + ".mp3"
                                    Dim Volume As Single
                                    Volume = CSng(OtherSoundsGrid.Item("OtherSoundVolume", Index).Value)

                                    PlayMP3_2.PlayerMP3_2(PlayaudioLoopFile, SoundCardsCombo.SelectedIndex, Volume, True)
                                End If
                            Catch ex As Exception

                            End Try
                        End If
                    End If
                Next

            Else

                ' The reset sends the reset commands, clears the busy state and waits one second
                ' while pumping messages. It then switches off interface 1 only.
                Str = ResetRelaysInputRS232_1(Input) & "HAGO" & ResetRelaysInputRS232_2(Input)

                OutArray = Split(Str, "HAGO", , CompareMethod.Binary)

                ' Stuur Pc geluid naar beide audio DSP's
                If Not OutArray(0) = "" Then
                    SendToInt1(OutArray(0))
                End If
                If Not OutArray(1) = "" Then
                    SendToInt2(OutArray(1))
                End If

                SendBusy(False, "", "")

                Dim FirstWaitTime As Date = Now.AddMilliseconds(1000)
                Do Until FirstWaitTime <= Now
                    Application.DoEvents()
                Loop

                SendToInt1(AudioIntAllOff)

                ' Stop geluiden
                PlayMP3_2.PlayerMP3Stop_2()

                BHVAlarmOn = False

                ' Music restoration follows the same rule as the other alarm resets.
                If ResetMusic.Checked Then
                    If Not MusicOnBuf1 = "" Then SendToInt1(MusicOnBuf1)
                    If Not MusicOnBuf2 = "" Then SendToInt2(MusicOnBuf2)
                Else
                    MusicOn = False
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


End Class
#Enable Warning BC42353, BC42356, BC42376, BC42322, BC42016, BC42018, BC42304 ' Function does not return a value on all code paths
