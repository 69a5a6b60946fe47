' Part of the main form: builds hex-text command frames with an XOR checksum for relay modules,
' draws the organisation name as a bitmap, wraps the shared message dialog, and drives the
' periodic display through timers. SecondsTimer_Tick updates the clock, rebuilds the COM-port list
' when the port count changes, schedules the server status send through statusTimerVariable, and
' counts StatusTimer1/2 down into Int1Active/Int2Active. LedTimer_Tick flips MainBlink on each
' tick and uses it, together with those flags, to blink the page arrows, buttons, interface LEDs
' and date/time. Classroom_Click cycles a classroom's state in Config.LokalenGrid and sends the
' change to the server.
Imports System.IO.Ports
Imports System.Timers


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Frame layout is "I", then seven hex bytes (06, address, 03, 0A, 00, data low, data high),
    ''' then an XOR checksum and "O". Example: Adres 5, Databyte 300 gives low 2C and high 01, so
    ''' the text is "I0605030A002C01". The XOR is 06^05^03^0A^00^2C^01 = 27, giving
    ''' "I0605030A002C0127O". Adres is expected to be 0–255 so that it stays two hex digits.
    ''' </summary>
    Public Function SetRelais(ByVal Adres As Integer, ByVal Databyte As Integer) As String
        Dim AdresHex As String
        Dim MSBData As String = Nothing
        Dim AdresVal As Integer = 0
        Dim Result As String
        Dim LSBData As String

        'Bouw het 7 byte stuurbericht voor het zetten van een adres naar 8 relais per relaismodule
        LSBData = Nothing : AdresHex = Nothing                                        'Maak alle variabelen leeg
        AdresHex = Hex$(Adres)                                                          'Haal HEX waarde uit adresnummer
        AdresHex = AdresHex.PadLeft(2, "0")                                             'Voeg eventueel eencijferig HEX suplus Nul toe
        ' The high byte is only "01" or "00", so any value above 255 sets just this flag and the
        ' low byte carries Databyte And 255.
        If Databyte > 255 Then MSBData = "01" Else MSBData = "00"
        LSBData = Hex$(Databyte And 255)
        LSBData = LSBData.PadLeft(2, "0")                                                   'Maak de DataStuurwaarde van het LSB gedeelte
        AdresVal = 0
        Result = "I06" + AdresHex + "030A00" + LSBData + MSBData                          'Maak de volledige Adresopdracht voor de schakelmodule op adres...
        ' Mid is 1-based, so starting at 2 skips the leading "I" and steps over each two-digit
        ' byte. For the 15-character frame, a1 runs 2, 4 … 14, which covers all seven bytes.
        For a1 = 2 To Result.Length - 1 Step 2
            AdresVal = AdresVal Xor Val("&H" + Mid(Result, a1, 2))
        Next
        Result = Result + Hex$(AdresVal).PadLeft(2, "0") + "O"
        Return Result

    End Function

    ''' <summary>
    ''' Builds the six-byte frame "I05", address, 03 0B 00, data byte, then the XOR checksum and
    ''' "O". Example: Adres 5, DataByte "12" gives low byte 0C, and 05^05^03^0B^00^0C = 04, giving
    ''' "I0505030B000C04O". DataByte arrives as a String and is converted to a number by the And.
    ''' </summary>
    Public Function CalcChecksum(ByVal Adres As Integer, ByVal DataByte As String)
        Dim AdresHex As String
        Dim AdresVal As Integer = 0
        Dim Result As String
        Dim LSBData As String

        LSBData = Nothing : AdresHex = Nothing
        AdresHex = Hex$(Adres)
        AdresHex = AdresHex.PadLeft(2, "0")
        LSBData = Hex$(DataByte And 255)
        LSBData = LSBData.PadLeft(2, "0")
        AdresVal = 0
        Result = "I05" + AdresHex + "030B00" + LSBData
        For a1 = 2 To Result.Length - 1 Step +2
            AdresVal = AdresVal Xor Val("&H" + Mid(Result, a1, 2))
        Next
        Result = Result + Hex$(AdresVal).PadLeft(2, "0") + "O"
        Return Result
    End Function


    ''' <summary>
    ''' The bitmap has the picture box's width and a fixed height of 59 px. The name is drawn twice:
    ''' a light shadow 2 px right and 1 px down, then the main colour on top.
    ''' </summary>
    Public Sub SetOrganisatie()

        Dim bMap As New Bitmap(OrganisatiePic.Width, 59)
        Dim graphic As Graphics = Graphics.FromImage(bMap)
        Dim font As Font = New Font("Arial", 32, FontStyle.Regular, GraphicsUnit.Pixel)
        Dim drawBrush As New SolidBrush(Color.Black)
        Dim drawBrushG As New SolidBrush(Color.LightGray)
        Dim textWidth As Single
        Dim X As Single = 0
        Dim Naam As String

        Naam = Config.OrganisationName.Text
        'Bereken startpunt X voor gecentreerde tekst
        Dim oldImage As Image = OrganisatiePic.Image
        OrganisatiePic.Image = bMap
        ' Disposing the replaced image releases its GDI resources. The check avoids disposing the
        ' bitmap that has just been assigned.
        If oldImage IsNot Nothing AndAlso oldImage IsNot bMap Then oldImage.Dispose()
        ' In demo mode the text is drawn in blue shades instead of black and grey.
        If DemoMode Then
            drawBrush.Color = Color.Blue
            drawBrushG.Color = Color.LightBlue
        End If

        ' Centres the text and then shifts it 10 px right. Example: box width 400 and text width
        ' 200 give (400-200)/2 + 10 = 110.
        textWidth = (OrganisatiePic.Width - graphic.MeasureString(Naam, font).Width) / 2
        textWidth = textWidth + 10
        X = graphic.MeasureString(Naam, font).Width
        'Draw orst in grijs
        graphic.DrawString(Naam, font, drawBrushG, textWidth + 2, 13)
        'Draw dan in zwart
        graphic.DrawString(Naam, font, drawBrush, textWidth, 12)
        graphic.Dispose()
        font.Dispose()
        drawBrush.Dispose()
        drawBrushG.Dispose()

        OrganisatiePic.Image = bMap

    End Sub

    ' Function voor aanroep van messagebox
    ' Tot message invullen, Op de gewensde plaats "1" zetten voor Ok,Ja,Nee
    Public Function MessageboxShow(ByVal Message As String, ByVal No As Boolean, ByVal Ok As Boolean, ByVal Ja As Boolean) As String

        ' Each Boolean shows or hides its button.
        MessBox.Label1.Text = Message
        MessBox.NoButton.Visible = No
        MessBox.OkButton.Visible = Ok
        MessBox.JaButton.Visible = Ja
        ' The dialog is only opened when it is not already visible. If it is already showing, the
        ' current Tag is returned without waiting.
        If MessBox.Visible = False Then MessBox.ShowDialog()
        Return MessBox.Tag
    End Function

    Private Sub LedTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LedTimer.Tick

        ' Nothing blinks during startup. MainBlink keeps its phase until StartupFlag clears.
        If StartupFlag Then Exit Sub
        If MainBlink Then
            MainBlink = False
        Else
            MainBlink = True
        End If

        Dim I As Integer
        Dim l As Integer
        ' Each page shows 30 rows, so page × 30 is the number of rows up to the end of this page.
        ' Example: on page 2 with 75 rows, 60 < 74 and the right arrow blinks; with exactly 60
        ' rows, 60 < 59 is false and it stays grey.
        l = Val(PaginaNr.Text) * 30
        If l < ((VisibleRows.Count) - 1) Then
            If MainBlink Then
                RightPage.FlatAppearance.BorderColor = Color.Chartreuse
            Else
                RightPage.FlatAppearance.BorderColor = Color.DarkGray
            End If
        Else
            RightPage.FlatAppearance.BorderColor = Color.DarkGray
        End If

        ' The left arrow blinks on any page after the first.
        If Val(PaginaNr.Text) > 1 Then
            If MainBlink Then
                LeftPage.FlatAppearance.BorderColor = Color.Chartreuse
            Else
                LeftPage.FlatAppearance.BorderColor = Color.DarkGray
            End If
        Else
            LeftPage.FlatAppearance.BorderColor = Color.DarkGray
        End If

        Try
            ' The eight lesson-time groups map to the eight buttons, reusing the four images for
            ' groups 5–8. An active group shows the "_on" image and an inactive one the yellow
            ' image.
            For I = 0 To 7
                If GroupsActive(I) = True Then
                    If I = 0 Then LTGroupButton1.Image = My.Resources.SHP8B1_on
                    If I = 1 Then LTGroupButton2.Image = My.Resources.SHP8B2_on
                    If I = 2 Then LTGroupButton3.Image = My.Resources.SHP8O1_on
                    If I = 3 Then LTGroupButton4.Image = My.Resources.SHP8O2_on
                    If I = 4 Then LTGroupButton5.Image = My.Resources.SHP8B1_on
                    If I = 5 Then LTGroupButton6.Image = My.Resources.SHP8B2_on
                    If I = 6 Then LTGroupButton7.Image = My.Resources.SHP8O1_on
                    If I = 7 Then LTGroupButton8.Image = My.Resources.SHP8O2_on
                Else
                    If I = 0 Then LTGroupButton1.Image = My.Resources.SHP8B1_Yellow
                    If I = 1 Then LTGroupButton2.Image = My.Resources.SHP8B2_Yellow
                    If I = 2 Then LTGroupButton3.Image = My.Resources.SHP8O1_Yellow
                    If I = 3 Then LTGroupButton4.Image = My.Resources.SHP8O2_Yellow
                    If I = 4 Then LTGroupButton5.Image = My.Resources.SHP8B1_Yellow
                    If I = 5 Then LTGroupButton6.Image = My.Resources.SHP8B2_Yellow
                    If I = 6 Then LTGroupButton7.Image = My.Resources.SHP8O1_Yellow
                    If I = 7 Then LTGroupButton8.Image = My.Resources.SHP8O2_Yellow
                End If

            Next

        Catch ex As Exception

        End Try

        ' *** Call Button Led *****

        If CallOn Then
            ' While the pre-tone is active the call button blinks at the MainBlink rate; after
            ' that it stays lit for as long as CallOn holds.
            If PreToneActive Then
                If MainBlink = True Then
                    CallButton.Image = My.Resources.SHP8O2_Green_on
                Else
                    CallButton.Image = My.Resources.SHP8O2_Green

                End If
            Else
                CallButton.Image = My.Resources.SHP8O2_Green_on
            End If

        Else
            CallButton.Image = My.Resources.SHP8O2_Green
        End If


        ' *** Calamiteiten Button Led *****
        If CalamiteitenOn Then
            ' Same pattern as the call button, but driven by the calamity flags.
            If CalPreToneActive Then
                If MainBlink = True Then
                    CalamiteitenButton.Image = My.Resources.SHP8O1_Amber_on
                Else
                    CalamiteitenButton.Image = My.Resources.SHP8O1_Amber
                End If
            Else
                CalamiteitenButton.Image = My.Resources.SHP8O1_Amber_on
            End If
        Else
            CalamiteitenButton.Image = My.Resources.SHP8O1_Amber
        End If
        ' **** Interface Leds ****

        ' 1
        If ConfigFout1 Then
            ' A configuration fault makes the LED blink, which overrides activity. Otherwise the
            ' LED mirrors Int1Active, which SecondsTimer_Tick sets from StatusTimer1.
            If MainBlink Then
                InterfaceLed1.Visible = True
            Else
                InterfaceLed1.Visible = False
            End If

        Else
            If Int1Active Then
                InterfaceLed1.Visible = True
            Else
                InterfaceLed1.Visible = False
            End If

        End If
        ' 2  

        If ConfigFout2 Then
            If MainBlink Then
                InterfaceLed2.Visible = True
            Else
                InterfaceLed2.Visible = False
            End If
        Else
            If Int2Active Then
                InterfaceLed2.Visible = True
            Else
                InterfaceLed2.Visible = False
            End If
        End If

        ' A silent alarm is shown only by flashing the date and time red; otherwise they are grey.
        If StilAlarmActive Then
            If MainBlink Then
                Datum.ForeColor = Color.Red
                Tijd.ForeColor = Color.Red
            Else
                Datum.ForeColor = Color.Gray
                Tijd.ForeColor = Color.Gray
            End If

        Else
            Datum.ForeColor = Color.Gray
            Tijd.ForeColor = Color.Gray
        End If

    End Sub

    Private Sub SecondsTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondsTimer.Tick
        Dim ObjSearch As Management.ManagementObjectSearcher ' Klasse definitie
        Dim Obj As Object
        Dim arrInstruc(255) As String             ' Array van beschikbare Interfaces 1 t/m 255
        Dim Instruc As String
        Dim I As Integer
        Dim SelInstruc As String

        Tijd.Text = Format(TimeOfDay, "HH:mm:ss")
        Datum.Text = UCase(Format(Today, "ddd dd-MM-yy"))
        ' Runs once when the calendar day changes, so YearCalender.TestBlocked is re-evaluated
        ' daily.
        If SyncDay <> Now.Day Then
            SyncDay = Now.Day
            YearCalender.TestBlocked()
        End If

        ' While Receiving, only the clock and date are updated. This exit also leaves
        ' SecondsTimer.Enabled untouched.
        If Receiving Then Exit Sub

        ' Hier de COM-port poll ivm USB omzetters
        Try
            ' The combo holds one blank entry plus one entry per port, so Count - 1 is compared
            ' with the number of port names. The list is only rebuilt when these differ.
            If (Config.USBComMic.Items.Count - 1) <> My.Computer.Ports.SerialPortNames.Count Then
                SelInstruc = Config.USBComMic.Text
                Config.USBComMic.Items.Clear()
                ' Beschikbare Interfaces van COM Port

                ReDim arrInstruc(255)
                ' The WMI query returns the Plug and Play devices, whose Caption text supplies the
                ' description shown next to each port name.
                ObjSearch = New System.Management.ManagementObjectSearcher("SELECT *From Win32_PnPEntity")
                For I = 255 To 1 Step -1                        ' Interfaces aftellen 255  t/m 1
                    If My.Computer.Ports.SerialPortNames.Contains("COM" + Trim(Str(I))) Then
                        For Each Obj In ObjSearch.Get()
                            Instruc = Obj("Caption")
                            ' The negative lookahead stops COM1 from matching a caption that
                            ' contains COM10 or COM12.
                            If Instruc IsNot Nothing AndAlso Regex.IsMatch(Instruc, "COM" & I.ToString & "(?!\d)", RegexOptions.IgnoreCase) Then arrInstruc(I) = "COM" + I.ToString + "    " + Instruc
                        Next
                    End If
                Next
                ' The leading blank entry keeps the Count - 1 comparison above in line with the
                ' port count.
                Config.USBComMic.Items.Add("")
                For I = 1 To 255
                    If arrInstruc(I) <> Nothing Then Config.USBComMic.Items.Add(arrInstruc(I))
                Next
                ' Return the index of item name.
                Dim Idx As Integer = Array.IndexOf(arrInstruc, SelInstruc)

                ' Test is name found.
                If Idx <> -1 Then
                    ' Select the item.
                    Config.USBComMic.Text = SelInstruc
                End If
            End If
        Catch ex As Exception

        End Try

        ' Einde hier de COM-port poll

        ' here the UDP client
        Try
            ' statusTimerVariable counts seconds down to the next status send. At zero it retries
            ' after 1 s if a send is still running. Otherwise it sends, then waits 15 s on success
            ' or 2 s on failure, and on failure hides CLLedOn1–4. If SendClientActive throws, the
            ' 5 set just before the call is kept.
            If statusTimerVariable > 0 Then statusTimerVariable = statusTimerVariable - 1
            If statusTimerVariable = 0 Then
                'if we are still sending, than set it at 1 second and wait till done
                If StillSending Then
                    statusTimerVariable = 1
                Else
                    'give the time fot sending
                    statusTimerVariable = 5
                    Dim result As Boolean = Config.SendClientActive(Config.MainServerIP.Text, Config.MainServerPort.Text, True, True)
                    If result Then
                        'everthing went right
                        statusTimerVariable = 15
                    Else
                        For I = 0 To 3
                            Me.Controls.Item("CLLedOn" & (I + 1).ToString).Visible = False
                        Next
                        statusTimerVariable = 2
                    End If
                End If
            End If
        Catch ex As Exception
        End Try


        Try
            ' Interface 1 timer aftellen om eventueel Led uit te schakelen

            If StatusTimer1 > 0 Then
                ' An interface counts as active only while its counter is still above zero after
                ' the decrement. Example: StatusTimer1 = 3 gives two active ticks (2, 1), then
                ' inactive when it reaches 0.
                StatusTimer1 = StatusTimer1 - 1
                If StatusTimer1 = 0 Then
                    Int1Active = False
                Else
                    Int1Active = True
                End If
            Else
                Int1Active = False
            End If

            ' Interface 2 timer aftellen om eventueel Led uit te schakelen

            If StatusTimer2 > 0 Then
                StatusTimer2 = StatusTimer2 - 1
                If StatusTimer2 = 0 Then
                    Int2Active = False
                Else
                    Int2Active = True
                End If
            Else
                Int2Active = False
            End If


            ' Check of er een lestijd groep actief is
            Dim GAct As Boolean = False
            ' Scans nine entries of GroupsActive, whereas LedTimer_Tick uses eight.
            For I = 0 To 8
                If GroupsActive(I) = True Then
                    GAct = True : Exit For
                End If
            Next

            If GAct Then                          ' Als lestijd groep actief is
                ' When the countdown has run out, the label is cleared and the background worker
                ' is started if it is idle. CountDownTime is set to -1 only when the label still
                ' had text.
                If CountDownTime = 0 Or CountDownTime <= -1 Then
                    If NextLTLabel.Text <> "" Then
                        NextLTLabel.Text = ""
                        CountDownTime = -1
                    End If
                    If NextLTBackground.IsBusy = False Then NextLTBackground.RunWorkerAsync()
                End If
            Else                                 'Als géén lestijd groep actief is
                ' With no active group there is no countdown, so the rest of the tick is skipped.
                NextLTLabel.Text = "" : GoTo LEndIf
            End If

            ' Without an active interface the countdown is reset to 0 and not shown.
            If Not (Int1Active) And Not (Int2Active) Then CountDownTime = 0 : GoTo LEndIf
            If LestijdOn Then NextLTLabel.Text = "" : GoTo LEndIf

            If Not (LTBlockedToday) Then
                NextLTLabel.ForeColor = Color.Orange
                NextLTLabel.Text = ""
            Else
                NextLTLabel.ForeColor = Color.Red
                NextLTLabel.Text = "Lestijden uitgeschakeld door " & Chr(13) & Chr(10) & " de vakantiekalender"
            End If

        Catch ex As Exception

        End Try
        Try


            ' A negative countdown means a restart is pending. The tick waits, pumping messages,
            ' until the worker is idle, then starts it again.
            If CountDownTime < 0 Then                   'Als ingetreden voor laatste stap van aftellen, 
                ' check de background worker op bezig
                Do While NextLTBackground.IsBusy
                    Application.DoEvents()
                Loop
                NextLTBackground.RunWorkerAsync()        'Zet een achtergrondworker aan op volgende lestijdgroep.
                GoTo LEndIf
            Else
                CountDownTime = CountDownTime - 1
            End If
            Dim Sec As Integer
            ' The seconds shown come from the wall clock, not from CountDownTime. Example: at
            ' second 15 the display shows 45; at second 0 it shows 0 instead of 60.
            Sec = 60 - (TimeOfDay.Second)
            If Sec = 60 Then Sec = 0

            Dim Uu As Integer
            Dim Mm As Integer
            ' Splits CountDownTime into hours and minutes. Example: 3725 gives Uu = 1 and Mm =
            ' Int(125/60) = 2.
            Uu = Int(CountDownTime / 3600)
            Mm = Int((CountDownTime - (Uu * 3600)) / 60)

            If Not (LTBlockedToday) Then
                NextLTLabel.ForeColor = Color.Orange
                NextLTLabel.Text = "Volgende lestijd over " + Format(Date.Parse(Str(Uu) + ":" + Str(Mm) + ":" + Str(Sec)), "HH:mm:ss")

            Else
                NextLTLabel.ForeColor = Color.Red
                NextLTLabel.Text = "Lestijden uitgeschakeld door " & Chr(13) & Chr(10) & " de vakantiekalender"
            End If
        Catch ex As Exception

        End Try
' Jump target for the early exits above. Every path that reaches it re-enables SecondsTimer.
LEndIf:
        Application.DoEvents()
        SecondsTimer.Enabled = True                                  'Enable de timer
    End Sub

    Public Sub ServerRXTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerRXTimer.Tick
        ' Works as a one-shot: the timer switches itself off, so each received message has to
        ' enable it again to flash the LED.
        ServerRXTimer.Enabled = False
        If StilReceiving Then Exit Sub
        ServerRXLedOn.Visible = True
        Dim dt As DateTime = Now
        Dim timeout As DateTime = dt.AddMilliseconds(25)
        ' Busy-waits about 25 ms while pumping messages, so the LED stays visible long enough to
        ' be seen.
        While Date.Compare(timeout, Now()) > 0

            System.Windows.Forms.Application.DoEvents()
        End While
        ServerRXLedOn.Visible = False

    End Sub

    Public Sub ServerTXTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ServerTXTimer.Tick
        ' Unlike the RX timer this one stays enabled, so the TX LED flashes on every tick for as
        ' long as StillSending holds.
        If StillSending = False Then Exit Sub
        ServerTXLedOn.Visible = True
        Dim dt As DateTime = Now
        Dim timeout As DateTime = dt.AddMilliseconds(25)
        While Date.Compare(timeout, Now()) > 0

            System.Windows.Forms.Application.DoEvents()
        End While
        ServerTXLedOn.Visible = False

    End Sub


    Public Sub Classroom_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim I As Integer
        Dim G As Integer
        ' The characters from position 7 of the control's name give its 1-based slot on the page,
        ' and the page offset is added to that. Example: slot 12 on page 2 gives index 11 + 30 =
        ' 41.
        I = Val(Mid(sender.name, 7)) - 1
        I = I + (30 * (Val(PaginaNr.Text) - 1))
        If I > ((VisibleRows.Count) - 1) Then Exit Sub
        G = -1
        ' Finds the grid row whose NrCol matches the visible row's number. G stays -1 if there is
        ' no match.
        For L = 0 To Config.LokalenGrid.RowCount - 1
            If (Config.LokalenGrid.Item("NrCol", L).Value = VisibleRows.Item(I)) Then
                G = L
                Exit For
            End If
        Next L

        ' While a call is active, clicks on an active classroom are ignored.
        If CallOn And (Config.LokalenGrid.Item("LokActive", G).Value = True) Then Exit Sub
        ' Each click cycles an active classroom from white (neutral), to light green (SelectCol),
        ' to red (BlockCol), and back to white.
        If Config.LokalenGrid.Item("LokActive", G).Value = True Then
            ' Is dit de eerste uittreden (Status=1) dan de status naar 2 naar 1 bijwerken
            If Config.LokalenGrid.Item("BlockCol", G).Value = True Then
                ' default status is 2 
                Config.LokalenGrid.Item("BlockCol", G).Value = False
                Config.LokalenGrid.Item("SelectCol", G).Value = False
                sender.backcolor = Color.White
            ElseIf Config.LokalenGrid.Item("SelectCol", G).Value = False Then
                Config.LokalenGrid.Item("SelectCol", G).Value = True
                sender.backcolor = Color.LightGreen
            ElseIf Config.LokalenGrid.Item("SelectCol", G).Value = True Then
                Config.LokalenGrid.Item("BlockCol", G).Value = True
                Config.LokalenGrid.Item("SelectCol", G).Value = False
                sender.backcolor = Color.FromArgb(255, 120, 120)
            End If

            ' After repainting, the new select/block state is sent to the main server.
            sender.refresh()
            ' en update de database directies.
            Config.SendBlockSelect(Config.MainServerIP.Text, Config.MainServerPort.Text)
            Exit Sub
        End If
    End Sub

End Class
