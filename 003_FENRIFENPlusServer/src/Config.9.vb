' Builds tab-separated relay command strings for two relay interfaces from the rows of
' LokalenGrid, as part of the Config form. Each Set function clears the shared RelayBits table,
' marks the bit named by each eligible row's NrCol value for one card, packs 15 groups of nine
' bits into RelayBytes1, and then emits one SetRelaisOn or SetRelais result per enabled slave
' address. Each Reset function zeroes RelayBytes1 and emits the same per-address sequence, so each
' address it reaches is sent a zero value. The LT functions select rows by an LT column and may
' append an audio command in serial mode. The Omroep functions select rows by a Mic column, use
' SetRelais and append nothing. All variants share RelayBits and RelayBytes1, so each call
' overwrites the bytes packed by the call before it.
Imports System.ServiceProcess
Imports System.Math
Imports Dart.Sockets
Imports AxVCPROXLib

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Omroep bijvoegsel
#Region "LT-CardNr-RelayNr-US232 Card 1"

#Region "Int 1"

    ''' <summary>
    ''' Selects rows whose LT&lt;grp&gt; column is ticked and keeps only those on card 1. Returns
    ''' the card's relay states as tab-separated per-address commands, with AudioIntPC at the end
    ''' when serial mode is selected. For example, grp = 3 reads column LT3.
    ''' </summary>
    Public Function SetRelaysLTRS232_1(ByVal grp As Integer)

        ' Starts as Nothing. Each appended entry ends with a tab, so the entries can be split on
        ' vbTab.
        Dim StringOutput As String = Nothing

        ' RelayBits persists between calls and is shared by all Set functions, so it is cleared
        ' first. Without this, bits from a previous group or card would stay set.
        Array.Clear(RelayBits, 0, RelayBits.Length)
        Dim Start As Integer
        For Start = 0 To LokalenGrid.RowCount - 1

            If LokalenGrid.Rows(Start).Visible = True Then

                If LokalenGrid.Rows(Start).Visible = True Then
                    ' Only rows that are active and not blocked contribute. An inactive or blocked
                    ' row leaves its relay bit off.
                    If LokalenGrid.Item("LokActive", Start).Value = True And _
                                                LokalenGrid.Item("BlockCol", Start).Value = False Then
                        If LokalenGrid.Item("LT" & grp.ToString(), Start).Value = True Then

                            Dim FinalChars() As String

                            ' NrCol holds the card, byte index and bit number joined by
                            ' underscores. For example, "1_3_5" sets RelayBits(1, 3, 5). Val turns
                            ' a non-numeric part into 0.
                            FinalChars = Split(LokalenGrid.Item("NrCol", Start).Value, "_")

                            ' Rows that belong to another card are skipped, so this function only
                            ' sets bits in plane 1 of RelayBits.
                            If Val(FinalChars(0)) = "1" Then
                                RelayBits(Val(FinalChars(0)), Val(FinalChars(1)), Val(FinalChars(2))) = True
                            End If
                        End If

                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim LoopRelayBit As String = Nothing

        ' Packs byte positions 0 to 14 for card 1 from bits 1 to 9. Bit index 0 is never read.
        For j = 0 To 14
            Dim i As Integer
            For i = 1 To 9

                If RelayBits(1, j, i) = True Then
                    LoopRelayBit = LoopRelayBit & "1"
                Else
                    LoopRelayBit = LoopRelayBit & "0"

                End If
            Next
            ' The string is built with bit 1 first, so reversing it puts bit 1 rightmost before
            ' BinToDec converts it. With bits 1 and 3 set, "101000000" becomes "000000101".
            LoopRelayBit = StrReverse(LoopRelayBit)
            RelayBytes1(j) = BinToDec(LoopRelayBit)

            ' Cleared so the next byte position starts from an empty string.
            LoopRelayBit = Nothing
        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        ' Walks addresses 0 to 15. Address 0 always receives byte 0 and address 1 is skipped. Each
        ' address k from 2 to 15 receives byte k - 1 only when its checkbox is ticked and its card
        ' status flag is "1".
        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    ' The checkbox number is k - 1 padded to two digits. For k = 5 the name is
                    ' CheckBoxInt1_04.
                    Dim CheckboxName = "CheckBoxInt1_" & Format(k - 1, "00")

                    ' Scans the group box for the control with exactly that name. The loop stops
                    ' early once the match is found and it is checked.
                    For Each child In SlavesInt1GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    ' For an unticked slave, no entry is written and its byte is not sent.
                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        ' Mid is 1-based, so character k - 1 of CardStatus1 is the flag for
                        ' checkbox k - 1. For k = 5 it reads character 4 and sends RelayBytes1(4)
                        ' to address 5.
                        If Mid(CardStatus1, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    ' Address 0 is sent without any checks, so the returned string always contains
                    ' at least one tab-terminated entry.
                    StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        ' In serial mode, the audio interface command follows the relay entries.
        If SerieleRadio.Checked = True Then
            StringOutput = StringOutput + (AudioIntPC + vbTab)
        End If


        Return StringOutput


    End Function

    ''' <summary>
    ''' Turns card 1's relays off by sending zero bytes to the same addresses SetRelaysLTRS232_1
    ''' would use, then appends AudioIntAllOff in serial mode. RelayBits is left as it is.
    ''' </summary>
    Public Function ResetRelaysLTRS232_1() As String

        Dim StringOutput As String = Nothing
        Dim m As Integer

        For m = 0 To 14

            ' Zeroing RelayBytes1 replaces the bytes packed by the last Set call, so each address
            ' below is sent 0.
            RelayBytes1(m) = 0

        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt1_" & Format(k - 1, "00")

                    For Each child In SlavesInt1GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next


                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        ' This uses the same address filter as the Set function, so a slave that
                        ' is unchecked or flagged off is not reset.
                        If Mid(CardStatus1, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        If SerieleRadio.Checked = True Then
            ' AudioIntAllOff here pairs with the AudioIntPC that the Set function appends.
            StringOutput = StringOutput + (AudioIntAllOff + vbTab)
        End If
        Return StringOutput


    End Function

#End Region

#End Region



#Region "LT-CardNr-RelayNr-US232 Card 2"

#Region "Int 2"


    ''' <summary>
    ''' Works like SetRelaysLTRS232_1 but for card 2. It keeps rows whose NrCol starts with 2 and
    ''' reads plane 2 of RelayBits. It filters addresses with the SlavesInt2GroupBox checkboxes and
    ''' CardStatus2.
    ''' </summary>
    Public Function SetRelaysLTRS232_2(ByVal grp As Integer)

        Dim StringOutput As String = Nothing

        Array.Clear(RelayBits, 0, RelayBits.Length)
        Dim Start As Integer
        For Start = 0 To LokalenGrid.RowCount - 1

            If LokalenGrid.Rows(Start).Visible = True Then

                If LokalenGrid.Item("LokActive", Start).Value = True And _
                                            LokalenGrid.Item("BlockCol", Start).Value = False Then
                    If LokalenGrid.Item("LT" & grp.ToString(), Start).Value = True Then

                        Dim FinalChars() As String

                        FinalChars = Split(LokalenGrid.Item("NrCol", Start).Value, "_")

                        ' Rows on card 1 are ignored here, so plane 1 stays empty after the
                        ' Array.Clear above.
                        If Val(FinalChars(0)) = "2" Then
                            RelayBits(Val(FinalChars(0)), Val(FinalChars(1)), Val(FinalChars(2))) = True
                        End If
                    End If

                End If
            End If
        Next

        Dim j As Integer
        Dim LoopRelayBit As String = Nothing

        For j = 0 To 14
            Dim i As Integer
            For i = 1 To 9

                If RelayBits(2, j, i) = True Then
                    LoopRelayBit = LoopRelayBit & "1"
                Else
                    LoopRelayBit = LoopRelayBit & "0"

                End If
            Next
            LoopRelayBit = StrReverse(LoopRelayBit)
            ' Card 2's bytes are written into RelayBytes1, the same buffer card 1 uses, so the
            ' bytes sent are those of whichever function last filled it.
            RelayBytes1(j) = BinToDec(LoopRelayBit)

            LoopRelayBit = Nothing
        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    ' The names run from CheckBoxInt2_01 to CheckBoxInt2_14 and are looked up only
                    ' inside SlavesInt2GroupBox.
                    Dim CheckboxName = "CheckBoxInt2_" & Format(k - 1, "00")

                    For Each child In SlavesInt2GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        ' CardStatus2 supplies the per-address flags for this interface, indexed
                        ' the same way as CardStatus1.
                        If Mid(CardStatus2, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        If SerieleRadio.Checked = True Then
            StringOutput = StringOutput + (AudioIntPC + vbTab)
        End If


        Return StringOutput


    End Function


    ''' <summary>
    ''' Resets the card 2 addresses with zero bytes, filtered by the card 2 checkboxes and
    ''' CardStatus2. Appends AudioIntAllOff in serial mode.
    ''' </summary>
    Public Function ResetRelaysLTRS232_2() As String

        Dim StringOutput As String = Nothing
        Dim m As Integer

        For m = 0 To 14

            ' This clears RelayBytes1, which also holds any card 1 bytes left by an earlier card 1
            ' Set call.
            RelayBytes1(m) = 0

        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt2_" & Format(k - 1, "00")

                    For Each child In SlavesInt2GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        If Mid(CardStatus2, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelaisOn(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        If SerieleRadio.Checked = True Then
            StringOutput = StringOutput + (AudioIntAllOff + vbTab)
        End If
        Return StringOutput


    End Function


#End Region


#End Region

#Region "Omroep RS232"
    ''' <summary>
    ''' Works like SetRelaysLTRS232_1 for card 1, with three differences. Rows are chosen by the
    ''' Mic&lt;Input&gt; column, each address gets a SetRelais entry instead of SetRelaisOn, and no
    ''' audio command is appended.
    ''' </summary>
    Public Function SetRelaysOmroepRS232_MicInt1(ByVal Input As Integer)


        Dim StringOutput As String = Nothing

        Array.Clear(RelayBits, 0, RelayBits.Length)
        Dim Start As Integer
        For Start = 0 To LokalenGrid.RowCount - 1

            If LokalenGrid.Rows(Start).Visible = True Then

                If LokalenGrid.Item("LokActive", Start).Value = True And _
                                            LokalenGrid.Item("BlockCol", Start).Value = False Then
                    ' For Input = 2 the column read is Mic2. Any active, unblocked card 1 row with
                    ' that box ticked sets its relay bit.
                    If LokalenGrid.Item("Mic" & Input.ToString(), Start).Value = True Then

                        Dim FinalChars() As String

                        FinalChars = Split(LokalenGrid.Item("NrCol", Start).Value, "_")

                        If Val(FinalChars(0)) = "1" Then
                            RelayBits(Val(FinalChars(0)), Val(FinalChars(1)), Val(FinalChars(2))) = True
                        End If
                    End If

                End If
            End If
        Next

        Dim j As Integer
        Dim LoopRelayBit As String = Nothing

        For j = 0 To 14
            Dim i As Integer
            For i = 1 To 9

                If RelayBits(1, j, i) = True Then
                    LoopRelayBit = LoopRelayBit & "1"
                Else
                    LoopRelayBit = LoopRelayBit & "0"

                End If
            Next
            LoopRelayBit = StrReverse(LoopRelayBit)
            RelayBytes1(j) = BinToDec(LoopRelayBit)

            LoopRelayBit = Nothing
        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt1_" & Format(k - 1, "00")

                    For Each child In SlavesInt1GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        If Mid(CardStatus1, k - 1, 1) = "1" Then
                            ' SetRelais is used here, where the LT functions use SetRelaisOn.
                            StringOutput = StringOutput & SetRelais(k, RelayBytes1(k - 1)) & vbTab

                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelais(k, RelayBytes1(k)) & vbTab

                End If

            End If
        Next

        ' Unlike the LT variants, no serial-mode command is added at the end.
        Return StringOutput


    End Function

    ''' <summary>
    ''' Sends zero bytes through SetRelais to the card 1 addresses that pass the SlavesInt1GroupBox
    ''' and CardStatus1 checks.
    ''' </summary>
    Public Function ResetRelaysOmroepRS232_MicInt1(ByVal Input As Integer) As String

        Dim StringOutput As String = Nothing
        Dim m As Integer

        For m = 0 To 14

            RelayBytes1(m) = 0

        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt1_" & Format(k - 1, "00")

                    For Each child In SlavesInt1GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        If Mid(CardStatus1, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelais(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelais(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        Return StringOutput


    End Function

    ''' <summary>
    ''' Card 2 counterpart of SetRelaysOmroepRS232_MicInt1. It filters rows for card 2 and packs
    ''' plane 2 of RelayBits into RelayBytes1. It checks SlavesInt2GroupBox and CardStatus2 for each
    ''' address.
    ''' </summary>
    Public Function SetRelaysOmroepRS232_MicInt2(ByVal Input As Integer)


        Dim StringOutput As String = Nothing

        Array.Clear(RelayBits, 0, RelayBits.Length)
        Dim Start As Integer
        For Start = 0 To LokalenGrid.RowCount - 1

            If LokalenGrid.Rows(Start).Visible = True Then

                If LokalenGrid.Item("LokActive", Start).Value = True And _
                                            LokalenGrid.Item("BlockCol", Start).Value = False Then
                    If LokalenGrid.Item("Mic" & Input.ToString(), Start).Value = True Then

                        Dim FinalChars() As String

                        FinalChars = Split(LokalenGrid.Item("NrCol", Start).Value, "_")

                        If Val(FinalChars(0)) = "2" Then
                            ' Bits land in plane 2, the only plane read by the packing loop below.
                            RelayBits(Val(FinalChars(0)), Val(FinalChars(1)), Val(FinalChars(2))) = True
                        End If
                    End If

                End If
            End If
        Next

        Dim j As Integer
        Dim LoopRelayBit As String = Nothing

        For j = 0 To 14
            Dim i As Integer
            For i = 1 To 9

                If RelayBits(2, j, i) = True Then
                    LoopRelayBit = LoopRelayBit & "1"
                Else
                    LoopRelayBit = LoopRelayBit & "0"

                End If
            Next
            LoopRelayBit = StrReverse(LoopRelayBit)
            ' As in SetRelaysLTRS232_2, card 2's bytes go into RelayBytes1.
            RelayBytes1(j) = BinToDec(LoopRelayBit)

            LoopRelayBit = Nothing
        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt2_" & Format(k - 1, "00")

                    For Each child In SlavesInt2GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        If Mid(CardStatus2, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelais(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelais(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        Return StringOutput


    End Function

    ''' <summary>
    ''' Zeroes RelayBytes1 and sends the card 2 address sequence through SetRelais, with no audio
    ''' command at the end.
    ''' </summary>
    Public Function ResetRelaysOmroepRS232_MicInt2(ByVal Input As Integer) As String

        Dim StringOutput As String = Nothing
        Dim m As Integer

        For m = 0 To 14

            RelayBytes1(m) = 0

        Next

        Dim CheckBox1 As CheckBox
        Dim k As Integer

        For k = 0 To 15
            If k = 1 Then
            Else
                If k > 1 Then
                    Dim CheckboxName = "CheckBoxInt2_" & Format(k - 1, "00")

                    For Each child In SlavesInt2GroupBox.Controls
                        Dim tempName = child.Name
                        If tempName = CheckboxName Then
                            CheckBox1 = TryCast(child, CheckBox)
                            If CheckBox1.Checked = True Then
                                Exit For
                            End If
                        End If
                    Next

                    If CheckBox1.Checked = False Then
                        Continue For
                    Else
                        If Mid(CardStatus2, k - 1, 1) = "1" Then
                            StringOutput = StringOutput & SetRelais(k, RelayBytes1(k - 1)) & vbTab
                        End If
                    End If
                Else
                    StringOutput = StringOutput & SetRelais(k, RelayBytes1(k)) & vbTab
                End If

            End If
        Next

        Return StringOutput


    End Function
#End Region

End Class
