' Builds text messages about this server's state and sends them over TCP to up to four client rows
' listed in ClientGrid. Each message starts with a keyword, then this server's IP from MyIPCombo
' and its data port from DataServerPort, each ended by Chr(255), then a payload that the sender
' methods build from their arguments or from the grids. Most senders hand the message to
' SendTCPToAll, which uses SendToAllBusy so that a second call made while it is still sending is
' dropped rather than queued. SendBusy also switches the busy LEDs on both interfaces and waits
' before switching them off.
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Text
Imports System.Security.Cryptography
Imports FENRIFEN_Plus_Server.Form1
Imports System.Management

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends BinValue under the CardStatus2 keyword, converted one byte at a time into characters
    ''' in the same way that SendComs and the input senders convert their payloads.
    ''' </summary>
    Sub SendStatus2(ByVal BinValue As String)
        Dim Tempstring = "CardStatus2" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
        ' Encoding.Default and Chr both use the system ANSI code page, so each payload byte
        ' becomes exactly one character of the message.
        Dim b() As Byte = System.Text.Encoding.Default.GetBytes(BinValue)
        For I = 0 To b.Length - 1
            Tempstring += Chr(b(I))
        Next
        SendTCPToAll(Tempstring)
    End Sub
    ''' <summary>
    ''' If anything in the Try throws, for example a missing RS232Grid row, nothing is sent and the
    ''' error is ignored.
    ''' </summary>
    Public Sub SendComs(ByVal coms As String)
        Try
            Dim Tempstring = "ComPorts" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
            Dim b() As Byte = System.Text.Encoding.Default.GetBytes(coms)
            For I = 0 To b.Length - 1
                Tempstring += Chr(b(I))
            Next

            ' The ports from RS232Grid rows 0 and 1 follow the coms text directly, each ended by a
            ' tab, so the payload ends with a tab.
            Tempstring += RS232Grid.Item("RSPort", 0).Value + vbTab 'RS1
            Tempstring += RS232Grid.Item("RSPort", 1).Value + vbTab 'Rs2


            Call SendTCPToAll(Tempstring)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sends interface 1's input states as a string of "0"/"1" characters and colours each input's
    ''' indicator in Int1InputsGrid to match; it does nothing while StartupFlag is set.
    ''' </summary>
    Public Sub SendInputs()
        If StartupFlag = True Then Exit Sub
        Dim InputStatus(9) As Boolean
        Dim InputsString As String = ""
        Try
            For I As Integer = 1 To 9
                If I < 9 Then
                    ' An input is active when its InputMask bit differs from its NO/NC bit, like
                    ' an XOR: mask "1" with NO/NC "0" gives active, and mask "1" with NO/NC "1"
                    ' gives inactive. If either string is too short, Mid returns "", none of the
                    ' four tests match, and the entry keeps its default False.
                    If Mid(InputMask, I, 1) = "1" And Mid(InputsInt1_NO_NC_Mask, I, 1) = "0" Then InputStatus(I) = True
                    If Mid(InputMask, I, 1) = "1" And Mid(InputsInt1_NO_NC_Mask, I, 1) = "1" Then InputStatus(I) = False
                    If Mid(InputMask, I, 1) = "0" And Mid(InputsInt1_NO_NC_Mask, I, 1) = "0" Then InputStatus(I) = False
                    If Mid(InputMask, I, 1) = "0" And Mid(InputsInt1_NO_NC_Mask, I, 1) = "1" Then InputStatus(I) = True

                    If InputStatus(I) = True Then
                        Int1InputsGrid.Item("Int1InputStatus", (I - 1)).Value = My.Resources.Indicator_Red
                        InputsString += "1"
                    Else
                        Int1InputsGrid.Item("Int1InputStatus", (I - 1)).Value = My.Resources.Indicator_Green
                        InputsString += "0"
                    End If
                End If

                ' The checks above never set entry 9, so it stays False and adds "0", giving a
                ' nine-character string.
                If I = 9 Then
                    If InputStatus(I) = True Then InputsString += "1" Else InputsString += "0"
                End If

            Next
        Catch ex As Exception

        End Try

        ' The message is sent even if the loop threw, so a grid error produces a shorter
        ' InputsString rather than no message.
        Dim Tempstring = "InputsStat" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

        Dim b() As Byte = System.Text.Encoding.Default.GetBytes(InputsString)
        For I = 0 To b.Length - 1
            Tempstring += Chr(b(I))
        Next

        Call SendTCPToAll(Tempstring)
    End Sub
    ''' <summary>
    ''' Same steps as SendInputs, but for interface 2, using InputMask2, InputsInt2_NO_NC_Mask,
    ''' Int2InputsGrid and the InputsStat2 keyword.
    ''' </summary>
    Public Sub SendInputs2()
        If StartupFlag = True Then Exit Sub
        Dim InputStatus(9) As Boolean
        Dim InputsString As String = ""
        Try
            For I As Integer = 1 To 9
                If I < 9 Then
                    If Mid(InputMask2, I, 1) = "1" And Mid(InputsInt2_NO_NC_Mask, I, 1) = "0" Then InputStatus(I) = True
                    If Mid(InputMask2, I, 1) = "1" And Mid(InputsInt2_NO_NC_Mask, I, 1) = "1" Then InputStatus(I) = False
                    If Mid(InputMask2, I, 1) = "0" And Mid(InputsInt2_NO_NC_Mask, I, 1) = "0" Then InputStatus(I) = False
                    If Mid(InputMask2, I, 1) = "0" And Mid(InputsInt2_NO_NC_Mask, I, 1) = "1" Then InputStatus(I) = True

                    If InputStatus(I) = True Then
                        Int2InputsGrid.Item("Int2InputStatus", (I - 1)).Value = My.Resources.Indicator_Red
                        InputsString += "1"
                    Else
                        Int2InputsGrid.Item("Int2InputStatus", (I - 1)).Value = My.Resources.Indicator_Green
                        InputsString += "0"
                    End If
                End If

                If I = 9 Then
                    If InputStatus(I) = True Then InputsString += "1" Else InputsString += "0"
                End If
            Next
        Catch ex As Exception

        End Try


        Dim Tempstring = "InputsStat2" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

        Dim b() As Byte = System.Text.Encoding.Default.GetBytes(InputsString)
        For I = 0 To b.Length - 1
            Tempstring += Chr(b(I))
        Next

        Call SendTCPToAll(Tempstring)
    End Sub
    ''' <summary>
    ''' Returns True only when every eligible client send succeeded. When SendToAllBusy is already
    ''' set, it exits without sending and returns Nothing, which a Boolean caller such as
    ''' SendSetRadio reads as False.
    ''' </summary>
    Public Function SendTCPToAll(ByVal Tempstring As String)
        If SendToAllBusy Then Exit Function
        SendToAllBusy = True
        Dim AllSent As Boolean = True
        Try
            For I As Integer = 0 To 3
                ' Only the four grid rows 0 to 3 are used. A client gets the message only if it is
                ' ticked active and its ClientActiveTimer is above zero. An exception on one
                ' client does not stop the clients after it.
                Try
                    If ClientGrid.Item("CLActive", I).Value = True And Variables.ClientActiveTimer(I) > 0 Then
                        If Not SendTCPClient(ClientGrid.Item("CLIPAdres", I).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", I).Value), Tempstring) Then AllSent = False
                    End If
                Catch ex As Exception
                    AllSent = False
                End Try
            Next
        Catch ex As Exception

        End Try
        ' This is reached even after an error, because both Try blocks catch everything, so the
        ' flag cannot stay set.
        SendToAllBusy = False
        Return AllSent
    End Function
    ''' <summary>
    ''' Differs from SendTCPToAll: it has no busy guard, sends through SendTCPClient2, and reports
    ''' no result.
    ''' </summary>
    Public Function SendTCPToAll2(ByVal Tempstring As String)
        Try
            For I As Integer = 0 To 3
                Try
                    If ClientGrid.Item("CLActive", I).Value = True And Variables.ClientActiveTimer(I) > 0 Then
                        SendTCPClient2(ClientGrid.Item("CLIPAdres", I).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", I).Value), Tempstring)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Sends to every ticked client row except the one whose IP and data port equal ip and port.
    ''' Unlike SendTCPToAll, it does not check ClientActiveTimer or SendToAllBusy.
    ''' </summary>
    Public Function SendTCPToAllExcept(ByVal Tempstring As String, ByVal ip As String, ByVal port As String)
        Try
            For I As Integer = 0 To 3
                If ClientGrid.Item("CLIPAdres", I).Value = ip And ClientGrid.Item("CLDataPort", I).Value = port Then Continue For
                Try
                    If ClientGrid.Item("CLActive", I).Value = True Then SendTCPClient(ClientGrid.Item("CLIPAdres", I).Value, Convert.ToUInt32(ClientGrid.Item("CLDataPort", I).Value), Tempstring)
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Sends four flags for each visible LokalenGrid row, in the order Block, GroupRadio, Select,
    ''' SelectGroup, to all clients except the one given by ip and port.
    ''' </summary>
    Public Function SendBlockSelect(ByVal ip As String, ByVal port As Integer) As Boolean
        Dim Tempstring As String = "BlockSelect" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

        For I As Integer = 0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(I).Visible Then
                ' An empty cell (Nothing) counts as "0". A row with only Block ticked adds "1",
                ' tab, "0", tab, "0", tab, "0", tab. Hidden rows are left out, so the receiver
                ' sees visible rows only.
                If LokalenGrid.Item("BlockCol", I).Value = Nothing Or LokalenGrid.Item("BlockCol", I).Value = False Then Tempstring += "0" Else Tempstring += "1"
                Tempstring += vbTab
                If LokalenGrid.Item("GroupRadioCol", I).Value = Nothing Or LokalenGrid.Item("GroupRadioCol", I).Value = False Then Tempstring += "0" Else Tempstring += "1"
                Tempstring += vbTab 'GroupRadio
                If LokalenGrid.Item("SelectCol", I).Value = Nothing Or LokalenGrid.Item("SelectCol", I).Value = False Then Tempstring += "0" Else Tempstring += "1"
                Tempstring += vbTab 'Select
                If LokalenGrid.Item("SelectGroupCol", I).Value = Nothing Or LokalenGrid.Item("SelectGroupCol", I).Value = False Then Tempstring += "0" Else Tempstring += "1"
                Tempstring += vbTab 'SelectGroup
            End If
        Next

        Return SendTCPToAllExcept(Tempstring, ip, port)
    End Function
    ''' <summary>
    ''' Active.ToString gives "True" or "False" as the payload; SendCalPretone sends the same form
    ''' under its own keyword.
    ''' </summary>
    Public Function SendPretone(ByVal Active As Boolean)
        Dim Tempstring As String = "Pretone" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255) + Active.ToString
        Call SendTCPToAll(Tempstring)
    End Function
    Public Function SendCalPretone(ByVal Active As Boolean)
        Dim Tempstring As String = "CalPretone" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255) + Active.ToString
        Call SendTCPToAll(Tempstring)
    End Function
    Public Function SendDCF(ByVal DCFTime As String)
        Dim Tempstring As String = "DCFTime" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255) + DCFTime
        Call SendTCPToAll(Tempstring)
    End Function
    ''' <summary>
    ''' Sets SystemBusy, switches the busy LEDs on both interfaces, and sends a SystemBusy message
    ''' naming the input that caused the busy state.
    ''' </summary>
    Public Function SendBusy(ByVal Busy As Boolean, ByVal BusyMess As String, ByVal Input As String)
        ' Val gives 0 for non-numeric text, so anything outside 1 to 18 becomes "", which skips
        ' the description lookup below.
        If Val(Input) < 1 Or Val(Input) > 18 Then Input = ""
        SystemBusy = Busy
        ' Keeps the input number before Input may be replaced by a description, so the message
        ' carries both.
        Dim InputNum = Input.ToString
        If Busy = True And Not Input = "" Then
            Dim I As Integer = Val(Input)
            ' Inputs 1 to 8 belong to interface 1 (rows 0 to 7) and inputs 9 to 18 to interface 2
            ' (rows 0 to 9). For Input "11" with no description, the row is 2 and the text is
            ' "Input 3   Interface 2".
            If I < 9 Then
                If Not Int1InputsGrid.Item("Int1Description", (I - 1)).Value = "" Then
                    Input = Int1InputsGrid.Item("Int1Description", (I - 1)).Value
                Else
                    Input = "Input " + Input.ToString + "   Interface 1"
                End If
            Else
                If Not Int2InputsGrid.Item("Int2Description", (I - 9)).Value = "" Then
                    Input = Int2InputsGrid.Item("Int2Description", (I - 9)).Value
                Else
                    Input = "Input " + (CDbl(Input) - 8).ToString + "   Interface 2"
                End If
            End If
        End If

        ' The message is built before the LED wait, so it reflects the state at call time; when
        ' Busy is False, Input is still the plain number or "".
        Dim Tempstring As String = "SystemBusy" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255) + Busy.ToString + Chr(255) + Int1Active.ToString + Chr(255) + Int2Active.ToString + Chr(255) + BusyMess.ToString + Chr(255) + Input.ToString + Chr(255) + InputNum.ToString
        ' SerieleRadio selects the serial LED command and NetwerkRadio the network one; each sends
        ' the command to both interfaces.
        If Busy = True Then
            If SerieleRadio.Checked Then
                SendToInt1("I0500030C000309O") 'BusyLedON
                SendToInt2("I0500030C000309O") 'BusyLedON
            End If
            If NetwerkRadio.Checked Then
                SendToInt1("BUSYLEDSON") 'BusyLedON
                SendToInt2("BUSYLEDSON") 'BusyLedON
            End If
        Else
            ' Waits 500 ms before the LEDs go off, on the UI thread still pumping messages: other
            ' handlers, including another SendBusy, can run during this wait.
            Dim W As Date = Now.AddMilliseconds(500)
            Do While W > Now : DoEventsOnUi() : Loop
            If SerieleRadio.Checked Then
                SendToInt1("I0500030C00000AO") 'BusyLedOFF
                SendToInt2("I0500030C00000AO") 'BusyLedOFF
            End If
            If NetwerkRadio.Checked Then
                SendToInt1("BUSYLEDSOFF") 'BusyLedOFF
                SendToInt2("BUSYLEDSOFF") 'BusyLedOFF
            End If
        End If
        Call SendTCPToAll(Tempstring)
    End Function
    ''' <summary>
    ''' Returns False if any client send fails or if SendTCPToAll is already busy.
    ''' </summary>
    Public Function SendSetRadio(ByVal MusicActive As Boolean) As Boolean
        Dim Tempstring As String = "SetRadioRelays" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)
        Tempstring += MusicActive.ToString
        Return SendTCPToAll(Tempstring)
    End Function
    Public Function SendLT(ByVal LTList As String)
        Dim Tempstring As String = "LTList" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255) + LTList
        Call SendTCPToAll(Tempstring)
    End Function
    ''' <summary>
    ''' With neither timeserver nor DCF checked, only the header is sent.
    ''' </summary>
    Public Function SendTimeToAll()
        Try

            Dim Tempstring As String = "TimeString" + Chr(255) + MyIPCombo.Text + Chr(255) + DataServerPort.Text + Chr(255)

            If TimeserverActive.Checked Then
                Tempstring = Tempstring + NTPTime.ToString + Chr(255)
                Tempstring = Tempstring + CurrentNTP + Chr(255)
                ' Str puts a leading space before non-negative numbers, so day 5 is sent as " 5".
                ' Each field reads Now separately, so the fields can fall on either side of a
                ' second boundary.
                Tempstring = Tempstring + Str(Now.Day) + Chr(255)
                Tempstring = Tempstring + Str(Now.Month) + Chr(255)
                Tempstring = Tempstring + Str(Now.Year)
                Tempstring = Tempstring + Chr(255)
                Tempstring = Tempstring + Str(Now.Hour) + Chr(255)
                Tempstring = Tempstring + Str(Now.Minute) + Chr(255)
                Tempstring = Tempstring + Str(Now.Second)
            End If
            ' The DCF text follows the seconds field with no Chr(255) between them when both
            ' sources are checked.
            If DCFActive.Checked Then Tempstring = Tempstring + LastDCFSynch.Text
            Call SendTCPToAll(Tempstring)
        Catch ex As Exception

        End Try
    End Function

End Class
