' Turns the rows of LokalenGrid into relay command strings for two relay cards, numbered 1 and 2,
' that are reached over RS232. Each Set function clears the shared RelayBits table and marks a bit
' for each visible, active row that matches its filter. It then packs bits 1..9 of each of 15
' slots into a value in RelayBytes1. Finally it walks addresses 0..15 and joins one tab-separated
' SetRelais command per address that is allowed to be sent. The Reset functions skip the grid and
' emit the same commands with every value zero, and SetRelaisOn builds a single checksummed
' command frame.
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the card-1 commands for one input. The result is a tab-separated string with one
    ''' entry per sendable address. RelayBytes1 is rebuilt as a side effect.
    ''' </summary>
    Public Function SetRelaysInputRS232_1(ByVal Input As Integer, ByVal DontBlock As Boolean)

        Dim Row, d, str As String
        Dim bit As Integer
        Dim NrRelayLine() As String = Nothing

        'clear All relays:
        Array.Clear(RelayBits, 0, RelayBits.Length)

        ' RelayBits has already been cleared above, so only rows matched in this call contribute
        ' bits; earlier calls for either card leave nothing behind.
        Dim Row_count As Integer
        Dim row0 As Integer = 0
        For Row_count = row0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(Row_count).Visible = True Then
                ' With DontBlock set, rows are used even if their BlockCol is checked; otherwise a
                ' blocked row is skipped.
                If DontBlock = True Then 'just set the relays for this list without blocking
                    If LokalenGrid.Item("LokActive", Row_count).Value = True Then
                        If LokalenGrid.Item("Input" + Input.ToString, Row_count).Value = True Then
                            ' NrCol must hold three "_"-separated numbers (card, slot, bit) that
                            ' fall inside RelayBits' bounds. For example, "1_3_5" marks
                            ' RelayBits(1, 3, 5).
                            NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                            ' Rows whose first field is not 1 belong to the other card and are
                            ' ignored here, even though RelayBits is indexed by that field.
                            If Val(NrRelayLine(0)) = "1" Then
                                RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                            End If
                        End If
                    End If
                Else 'Only set if list is not allready blocked
                    If LokalenGrid.Item("LokActive", Row_count).Value = True And LokalenGrid.Item("BlockCol", Row_count).Value = False Then
                        If LokalenGrid.Item("Input" + Input.ToString, Row_count).Value = True Then
                            NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                            If Val(NrRelayLine(0)) = "1" Then
                                RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                            End If
                        End If
                    End If
                End If
            End If
        Next

        'convert to relay commands:
        Dim bit0, bit1 As Integer
        str = Nothing
        ' Each of the 15 slots (0..14) becomes one value built from its bits 1..9. Index 0 of the
        ' bit dimension is never read.
        For bit0 = 0 To 14
            For bit1 = 1 To 9
                If RelayBits(1, bit0, bit1) = True Then
                    str = str & "1"
                Else
                    str = str & "0"
                End If
            Next
            ' The string is built bit 1 first, so reversing puts bit 1 in the rightmost place. For
            ' example, bits 1 and 3 give "101000000", which reversed is "000000101", that is 5.
            ' Nine bits allow values up to 511.
            str = StrReverse(str)
            ' Values above 255 are possible here because the ninth bit is included.
            RelayBytes1(bit0) = BinToDec(str)
            str = Nothing
        Next

        'generate relay commands:
        Dim return_str As String
        return_str = Nothing
        ' Address 0 takes slot 0, address 1 is skipped, and addresses 2..15 take slots 1..14, so
        ' each slot filled above is used exactly once.
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                ' The checkbox number is the slot number, not the address. For example, address 5
                ' looks for "CheckBoxInt1_04" and sends RelayBytes1(4).
                Dim relay_name As String = "CheckBoxInt1_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                ' cb is left as the control whose name matches; the scan stops early once that
                ' control is found checked.
                For Each ctl In Me.SlavesInt1GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                ' Both gates must pass: the slot's checkbox must be ticked, and the character of
                ' CardStatus1 at 1-based position bit-1 must be "1". For address 2, that is the
                ' first character.
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus1, bit - 1, 1) = "1" Then
                    return_str = return_str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                ' Address 0 is always sent, with no checkbox or CardStatus check.
                return_str = return_str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next
        Return return_str
    End Function

    ''' <summary>
    ''' Emits the same address sequence as the card-1 Set functions, but every value is zero, so
    ''' each sendable relay on card 1 is commanded off. The grid is not read.
    ''' </summary>
    Function ResetRelaysInputRS232_1(ByVal Input As Integer) As String

        Dim str As String
        Dim bit As Integer

        str = Nothing
        ' Zeroing RelayBytes1 also discards whatever the last Set function computed for either
        ' card, because both cards share this buffer.
        For bit = 0 To 14
            RelayBytes1(bit) = 0
        Next

        str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                Dim relay_name As String = "CheckBoxInt1_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt1GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus1, bit - 1, 1) = "1" Then
                    str = str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                str = str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next


        ' After the relay commands, AudioIntAllOff is added as one more tab-terminated entry.
        str += AudioIntAllOff + vbTab
        ResetRelaysInputRS232_1 = str

    End Function

    ''' <summary>
    ''' Card-2 counterpart of SetRelaysInputRS232_1. It reads RelayBits(2, ...), CheckBoxInt2_ boxes
    ''' and CardStatus2, but stores its slot values in the same RelayBytes1 buffer.
    ''' </summary>
    Public Function SetRelaysInputRS232_2(ByVal Input As Integer, ByVal DontBlock As Boolean)

        Dim Row, d, str As String
        Dim bit As Integer
        Dim NrRelayLine() As String = Nothing

        'clear All relays:
        Array.Clear(RelayBits, 0, RelayBits.Length)

        Dim Row_count As Integer
        Dim row0 As Integer = 0
        For Row_count = row0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(Row_count).Visible = True Then
                If DontBlock = True Then 'just set the relays for this list without blocking
                    If LokalenGrid.Item("LokActive", Row_count).Value = True Then
                        If LokalenGrid.Item("Input" + Input.ToString, Row_count).Value = True Then
                            NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                            ' Only rows whose NrCol starts with 2 are taken.
                            If Val(NrRelayLine(0)) = "2" Then
                                RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                            End If
                        End If
                    End If
                Else 'Only set if list is not allready blocked
                    If LokalenGrid.Item("LokActive", Row_count).Value = True And LokalenGrid.Item("BlockCol", Row_count).Value = False Then
                        If LokalenGrid.Item("Input" + Input.ToString, Row_count).Value = True Then
                            NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                            If Val(NrRelayLine(0)) = "2" Then
                                RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                            End If
                        End If
                    End If
                End If
            End If
        Next

        'convert to relay commands:
        Dim bit0, bit1 As Integer
        str = Nothing
        For bit0 = 0 To 14
            For bit1 = 1 To 9
                If RelayBits(2, bit0, bit1) = True Then
                    str = str & "1"
                Else
                    str = str & "0"
                End If
            Next
            str = StrReverse(str)
            ' Writing into RelayBytes1 overwrites any card-1 values computed earlier.
            RelayBytes1(bit0) = BinToDec(str)
            str = Nothing
        Next

        'generate relay commands:
        Dim return_str As String
        return_str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                ' Same slot-to-checkbox mapping as card 1, but in SlavesInt2GroupBox. For example,
                ' address 3 looks for "CheckBoxInt2_02".
                Dim relay_name As String = "CheckBoxInt2_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt2GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus2, bit - 1, 1) = "1" Then
                    return_str = return_str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                return_str = return_str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next

        Return return_str
    End Function

    ''' <summary>
    ''' Card-2 reset: zeroes RelayBytes1, emits zero-valued commands gated by CheckBoxInt2_ boxes
    ''' and CardStatus2, and then appends AudioIntAllOff.
    ''' </summary>
    Function ResetRelaysInputRS232_2(ByVal Input As Integer) As String

        Dim str As String
        Dim bit As Integer

        str = Nothing
        For bit = 0 To 14
            RelayBytes1(bit) = 0
        Next



        str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                Dim relay_name As String = "CheckBoxInt2_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt2GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus2, bit - 1, 1) = "1" Then
                    str = str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                str = str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next


        str += AudioIntAllOff + vbTab
        ResetRelaysInputRS232_2 = str

    End Function
    ''' <summary>
    ''' Card-1 relays for rows picked by InpOmroepCheck rather than by an input column. The commands
    ''' are followed by AudioIntLineIn.
    ''' </summary>
    Public Function SetRelaysInputOmroepRS232_1(ByVal Input As Integer)

        'this sub sets the relays for only the omroep list
        Dim Row, d, str As String
        Dim bit As Integer
        Dim NrRelayLine() As String = Nothing

        'clear All relays:
        Array.Clear(RelayBits, 0, RelayBits.Length)

        Dim Row_count As Integer
        Dim row0 As Integer = 0
        For Row_count = row0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(Row_count).Visible = True Then
                If LokalenGrid.Item("LokActive", Row_count).Value = True And LokalenGrid.Item("BlockCol", Row_count).Value = False Then 'Only set if list is not allready blocked
                    ' Row selection depends on InpOmroepCheck for the row index, and the Input
                    ' argument plays no part in it. Blocked rows are always skipped, since there
                    ' is no DontBlock option.
                    If InpOmroepCheck(Row_count) = True Then
                        NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                        If Val(NrRelayLine(0)) = "1" Then
                            RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        'convert to relay commands:
        Dim bit0, bit1 As Integer
        str = Nothing
        For bit0 = 0 To 14
            For bit1 = 1 To 9
                If RelayBits(1, bit0, bit1) = True Then
                    str = str & "1"
                Else
                    str = str & "0"
                End If
            Next
            str = StrReverse(str)
            RelayBytes1(bit0) = BinToDec(str)
            str = Nothing
        Next

        'generate relay commands:
        Dim return_str As String
        return_str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                Dim relay_name As String = "CheckBoxInt1_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt1GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus1, bit - 1, 1) = "1" Then
                    return_str = return_str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                return_str = return_str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next
        ' AudioIntLineIn is appended after all relay commands, so it comes last in the returned
        ' string.
        return_str += AudioIntLineIn + vbTab
        Return return_str
    End Function

    ''' <summary>
    ''' Card-2 version of the Omroep function. It uses RelayBits(2, ...), the CheckBoxInt2_ boxes
    ''' and CardStatus2, and also writes RelayBytes1.
    ''' </summary>
    Public Function SetRelaysInputOmroepRS232_2(ByVal Input As Integer)

        'this sub sets the relays for only the omroep list
        Dim Row, d, str As String
        Dim bit As Integer
        Dim NrRelayLine() As String = Nothing

        'clear All relays:
        Array.Clear(RelayBits, 0, RelayBits.Length)

        Dim Row_count As Integer
        Dim row0 As Integer = 0
        For Row_count = row0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(Row_count).Visible = True Then
                If LokalenGrid.Item("LokActive", Row_count).Value = True And LokalenGrid.Item("BlockCol", Row_count).Value = False Then 'Only set if list is not allready blocked
                    If InpOmroepCheck(Row_count) = True Then
                        NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                        If Val(NrRelayLine(0)) = "2" Then
                            RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        'convert to relay commands:
        Dim bit0, bit1 As Integer
        str = Nothing
        For bit0 = 0 To 14
            For bit1 = 1 To 9
                If RelayBits(2, bit0, bit1) = True Then
                    str = str & "1"
                Else
                    str = str & "0"
                End If
            Next
            str = StrReverse(str)
            RelayBytes1(bit0) = BinToDec(str)
            str = Nothing
        Next

        'generate relay commands:
        Dim return_str As String
        return_str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                Dim relay_name As String = "CheckBoxInt2_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt2GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus2, bit - 1, 1) = "1" Then
                    return_str = return_str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                return_str = return_str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next

        ' As on card 1, the audio line-in command is added last.
        return_str += AudioIntLineIn + vbTab
        Return return_str
    End Function

    ''' <summary>
    ''' Builds one frame: "I06", a two-digit hex address, "030A00", the low byte of Databyte as two
    ''' hex digits, an overflow flag, a two-digit XOR checksum and then "O". For example, Adres 3
    ''' and Databyte 260 give "I0603030A000401", with checksum 09, so the result is
    ''' "I0603030A00040109O".
    ''' </summary>
    Function SetRelaisOn(ByVal Adres As Integer, ByVal Databyte As Integer) As String

        Dim Command As String

        Dim Checksum As Integer = 0
        Dim AdresHex As String = Hex(Adres)
        Dim index As Integer

        ' Padding keeps the address at exactly two characters, so the checksum pairs stay aligned.
        ' An address above 255 would add a third digit and shift every later pair.
        AdresHex = AdresHex.PadLeft(2, "0")
        Dim OutPut As String = Nothing
        ' The flag carries the ninth bit of a 9-bit slot value; only the low 8 bits go into
        ' HexData.
        If Databyte > 255 Then
            OutPut = "01"
        Else
            OutPut = "00"
        End If


        Dim HexData As String = Hex(Databyte And 255) ' 1111 1111
        HexData = HexData.PadLeft(2, "0")
        Checksum = 0
        Command = "I06" + AdresHex + "030A00" + HexData + OutPut
        ' The pairs are read at 1-based positions 2, 4, ... 14, which covers every byte after the
        ' leading "I". Each pair is parsed as hex and XORed in.
        For index = 2 To Command.Length - 1 Step +2

            Checksum = Checksum Xor Val("&H" + Mid(Command, index, 2))

        Next
        ' Hex gives a single digit for checksums below 16, so padding keeps the checksum at two
        ' characters.
        Command = Command + Hex(Checksum).PadLeft(2, "0") + "O"

        Return Command

    End Function

    ''' <summary>
    ''' Card-1 relays for rows whose NrCol has 9 as its third field, so only the ninth bit of each
    ''' slot can be set. Values are therefore 0 or 256. The DontBlock argument is not consulted.
    ''' </summary>
    Public Function SetRelaysStillRS232_1(ByVal Input As Integer, ByVal DontBlock As Boolean)

        Dim Row, d, str As String
        Dim bit As Integer
        Dim NrRelayLine() As String = Nothing

        'clear All relays:
        Array.Clear(RelayBits, 0, RelayBits.Length)

        Dim Row_count As Integer
        Dim row0 As Integer = 0
        For Row_count = row0 To LokalenGrid.RowCount - 1
            If LokalenGrid.Rows(Row_count).Visible = True Then
                ' BlockCol is not checked here, so blocked rows still contribute.
                If LokalenGrid.Item("LokActive", Row_count).Value = True Then
                    If LokalenGrid.Item("Input" + Input.ToString, Row_count).Value = True Then
                        NrRelayLine = Split(LokalenGrid.Item("NrCol", Row_count).Value, "_")
                        ' The third field is compared as text, so it must be exactly "9"; a value
                        ' such as "09" does not match.
                        If Val(NrRelayLine(0)) = "1" And NrRelayLine(2) = "9" Then
                            RelayBits(Val(NrRelayLine(0)), Val(NrRelayLine(1)), Val(NrRelayLine(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        'convert to relay commands:
        Dim bit0, bit1 As Integer
        str = Nothing
        For bit0 = 0 To 14
            For bit1 = 1 To 9
                If RelayBits(1, bit0, bit1) = True Then
                    str = str & "1"
                Else
                    str = str & "0"
                End If
            Next
            str = StrReverse(str)
            RelayBytes1(bit0) = BinToDec(str)
            str = Nothing
        Next

        'generate relay commands:
        Dim return_str As String
        return_str = Nothing
        For bit = 0 To 15
            If bit = 1 Then
                'Joker relais never sent
            ElseIf bit > 1 Then
                Dim relay_name As String = "CheckBoxInt1_" + Format((bit - 1), "00")
                Dim cb As CheckBox
                For Each ctl In Me.SlavesInt1GroupBox.Controls
                    If ctl.Name = relay_name Then
                        cb = TryCast(ctl, System.Windows.Forms.CheckBox)
                        If cb.Checked = True Then
                            Exit For
                        End If
                    End If
                Next
                If cb.Checked = False Then
                    'don't send: relay disabled
                ElseIf Mid(CardStatus1, bit - 1, 1) = "1" Then
                    return_str = return_str + SetRelais(bit, RelayBytes1(bit - 1)) + vbTab
                End If
            Else
                return_str = return_str + SetRelais(bit, RelayBytes1(bit)) + vbTab
            End If
        Next
        Return return_str

    End Function
End Class
