' Builds relay command text for relay cards 1 and 2 from the rows of Config.LokalenGrid. Each Set
' method clears the shared RelayBits table and marks a bit for every visible, active row that
' passes its filter and belongs to its card. It then packs bits 1 to 9 of rows 0 to 14 into
' RelayBytes1 through BinToDec, calls SetRelais for address 0 and for each address 2 to 15 whose
' CardStatus character is "1", and joins the replies with tabs. The Reset methods skip the grid
' and send zero to the same addresses. RelayBits and RelayBytes1 are shared by all methods and
' both cards, so each call overwrites the previous contents, and some methods append an audio
' command after the relay entries.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects rows that are active, not blocked and ticked in Group1, and keeps only those whose
    ''' NrCol names card 2. CardStatus2 then decides which addresses are sent.
    ''' </summary>
    Public Function SetRelaysOmroepUSB_2()
        Dim SplitNr As String()
        Dim BinString, CurrentString As String
        ' Clears the bits of both cards, not just card 2, so every Set call starts from all relays
        ' off and no bit from an earlier selection survives.
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1
            If Config.LokalenGrid.Rows(i).Visible Then
                ' Blocked rows stay off even when they are active. And does not short-circuit, so
                ' both cells are read on every visible row.
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    'check Group1
                    If Config.LokalenGrid.Item("Group1", i).Value = True Then
                        ' NrCol holds card, row and bit separated by underscores. For example
                        ' "2_3_5" gives SplitNr = {"2","3","5"} and sets RelayBits(2, 3, 5). A
                        ' value with fewer than three parts leaves SplitNr(1) or SplitNr(2) out of
                        ' range.
                        SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                        ' Rows of other cards are skipped, so the packing loop below only finds
                        ' card 2 bits set.
                        If Val(SplitNr(0)) = "2" Then
                            Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        ' Packs 15 rows (j = 0 to 14) of 9 bits each. Only bit indexes 1 to 9 are read, so a bit
        ' number outside that range in NrCol is never sent.
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(2, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            ' After StrReverse, bit 1 is the last character and bit 9 the first. With only bits 1
            ' and 3 set, "101000000" becomes "000000101", and BinToDec turns that into the value
            ' stored for row j.
            Variables.RelayBytes1(j) = BinToDec(BinString)
            ' Resets the string so the next row starts empty. Appending to Nothing behaves like
            ' appending to an empty string.
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        ' Address 0 always gets RelayBytes1(0), and address 1 is never sent. Each address from 2
        ' to 15 takes row l-1, but only when character l-1 of CardStatus2 is "1". For example, l =
        ' 5 checks the fourth character and sends RelayBytes1(4). A CardStatus2 shorter than l-1
        ' gives an empty Mid result, so that address is skipped.
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus2, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next

        ' Holds one tab-terminated SetRelais reply per sent address, with address 0 first.
        Return s

    End Function

    ''' <summary>
    ''' Sends zero to the same card 2 addresses the Set method reaches. It leaves RelayBits
    ''' untouched and reads nothing from the grid.
    ''' </summary>
    Public Function ResetRelaysOmroepUSB_2() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            ' Only RelayBytes1 is zeroed. The send loop below matches SetRelaysOmroepUSB_2, so the
            ' addresses switched off follow CardStatus2 as it is at the time of this call.
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus2, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Selects every visible, active row of card 1, regardless of BlockCol or any group column.
    ''' CardStatus1 decides which addresses are sent.
    ''' </summary>
    Public Function SetRelaysCalamiteitRS232_1()
        Dim SplitNr As String()
        Dim BinString, x(,,) As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                ' There is no BlockCol or group check here, so blocked rows are switched on too.
                If Config.LokalenGrid.Item("LokActive", i).Value = True Then
                    SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                    If Val(SplitNr(0)) = "1" Then
                        Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        ' Reads plane 1 of RelayBits, matching the card filter above.
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(1, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        ' Uses the same address mapping as the card 2 methods, except that the characters of
        ' CardStatus1 decide which of addresses 2 to 15 are sent.
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus1, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Sends zero to the card 1 addresses enabled in CardStatus1. Unlike
    ''' ResetRelaysCalamiteitRS232_2, no audio command follows.
    ''' </summary>
    Public Function ResetRelaysCalamiteitRS232_1() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            ' RelayBytes1 is shared with the card 2 methods, so this also clears whatever a card 2
            ' Set call left there.
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus1, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Card 2 counterpart of SetRelaysCalamiteitRS232_1. It takes every visible, active row whose
    ''' card part is 2, blocked or not, and CardStatus2 decides which addresses are sent.
    ''' </summary>
    Public Function SetRelaysCalamiteitRS232_2()
        Dim SplitNr As String()
        Dim BinString, x(,,) As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True Then
                    SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                    If Val(SplitNr(0)) = "2" Then
                        ' The first index is always 2 here, so only plane 2 is filled for the
                        ' packing loop that follows.
                        Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(2, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus2, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Sends zero to the card 2 addresses enabled in CardStatus2 and then adds the audio all-off
    ''' command.
    ''' </summary>
    Public Function ResetRelaysCalamiteitRS232_2() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus2, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next

        ' AudioIntAllOff comes after all relay entries and is tab-terminated like them, so the
        ' caller gets the relay commands first and the audio command last.
        s = s + (AudioIntAllOff + vbTab)

        Return s

    End Function


    ''' <summary>
    ''' Selects rows that are active, not blocked and ticked in GroupRadioCol, limited to card 1.
    ''' After the relay entries, it ends with the line-in audio command.
    ''' </summary>
    Public Function SetRelaysRadioRS232_1()
        Dim SplitNr As String()
        Dim BinString, x(,,), Check As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    ' GroupRadioCol takes the place of Group1, so the radio selection is
                    ' independent of the Omroep grouping.
                    If Config.LokalenGrid.Item("GroupRadioCol", i).Value = True Then
                        SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                        If Val(SplitNr(0)) = "1" Then
                            Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                        End If
                    End If

                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(1, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus1, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next


        Check = CalcChecksum(0, "1")
        ' AudioIntLineIn is appended after the relay entries. The matching Reset method appends
        ' AudioIntAllOff instead.
        s = s + (AudioIntLineIn + vbTab)

        Return s

    End Function

    ''' <summary>
    ''' Pairs with SetRelaysRadioRS232_1. It zeroes the card 1 addresses enabled in CardStatus1 and
    ''' ends with AudioIntAllOff.
    ''' </summary>
    Public Function ResetRelaysRadioRS232_1() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus1, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next
        ' Added after the zero commands, so the audio all-off command is the last tab-terminated
        ' entry.
        s = s + (AudioIntAllOff + vbTab)

        Return s

    End Function

    ''' <summary>
    ''' Card 2 version of the radio selection: rows must be active, not blocked and ticked in
    ''' GroupRadioCol. CardStatus2 decides which addresses are sent.
    ''' </summary>
    Public Function SetRelaysRadioRS232_2()
        Dim SplitNr As String()
        Dim BinString, x(,,) As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    If Config.LokalenGrid.Item("GroupRadioCol", i).Value = True Then
                        SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                        If Val(SplitNr(0)) = "2" Then
                            Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(2, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus2, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next
        ' Like the card 1 variant, it ends with the line-in audio command after the relay entries.
        s = s + (AudioIntLineIn + vbTab)

        Return s

    End Function

    ''' <summary>
    ''' Zeroes the card 2 addresses enabled in CardStatus2 and ends with AudioIntAllOff, mirroring
    ''' ResetRelaysRadioRS232_1.
    ''' </summary>
    Public Function ResetRelaysRadioRS232_2() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus2, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next
        s = s + (AudioIntAllOff + vbTab)

        Return s

    End Function


    ''' <summary>
    ''' Choice picks the grid column by name. For example, Choice "2" reads column "Bhv2", so Choice
    ''' must name an existing column. Rows need LokActive and that column ticked, only card 1 rows
    ''' count, and BlockCol is not checked.
    ''' </summary>
    Public Function SetRelaysBhvRS232_1(ByVal Choice As String)
        Dim SplitNr As String()
        Dim BinString, x(,,) As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True Then
                    ' The column name is built at run time. Choice "1" and Choice "2" therefore
                    ' select different sets of rows from the same grid.
                    If Config.LokalenGrid.Item("Bhv" & Choice, i).Value = True Then
                        SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                        If Val(SplitNr(0)) = "1" Then
                            Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(1, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus1, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Sends zero to the card 1 addresses enabled in CardStatus1. It takes no Choice, so it
    ''' switches off every sent card 1 address, whichever Bhv column was used to switch them on.
    ''' </summary>
    Public Function ResetRelaysBhvRS232_1() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus1, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Card 2 version of the Bhv selection: rows need LokActive and the "Bhv" &amp; Choice column
    ''' ticked, and CardStatus2 decides which addresses are sent.
    ''' </summary>
    Public Function SetRelaysBhvRS232_2(ByVal Choice As String)
        Dim SplitNr As String()
        Dim BinString, x(,,) As String
        Array.Clear(Variables.RelayBits, 0, Variables.RelayBits.Length)
        For i = 0 To Config.LokalenGrid.RowCount - 1

            If Config.LokalenGrid.Rows(i).Visible Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True Then
                    ' As in the card 1 variant, BlockCol is not checked, so blocked rows can be
                    ' switched on by a Bhv selection.
                    If Config.LokalenGrid.Item("Bhv" & Choice, i).Value = True Then
                        SplitNr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")

                        If Val(SplitNr(0)) = "2" Then
                            Variables.RelayBits(Val(SplitNr(0)), Val(SplitNr(1)), Val(SplitNr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        Dim j As Integer
        Dim k As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            For k = 1 To 9
                'Read Relay from Array into list
                If Variables.RelayBits(2, j, k) = True Then
                    BinString += "1"
                Else
                    BinString += "0"
                End If
            Next
            'add lowest bit to left of string
            BinString = StrReverse(BinString)
            Variables.RelayBytes1(j) = BinToDec(BinString)
            BinString = Nothing
        Next

        Dim s As String
        s = Nothing
        Dim l As Integer
        For l = 0 To 15
            If l = 1 Then
                'do nothing
            ElseIf l > 1 Then
                If Mid(Variables.CardStatus2, l - 1, 1) = "1" Then
                    s = s + SetRelais(l, Variables.RelayBytes1(l - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(l, Variables.RelayBytes1(l)) + vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Sends zero to the card 2 addresses enabled in CardStatus2, with no audio command afterwards.
    ''' </summary>
    Public Function ResetRelaysBhvRS232_2() As String
        Dim BinString As String
        Dim i, j As Integer
        BinString = Nothing
        j = 0
        For j = 0 To 14
            Variables.RelayBytes1(j) = 0
        Next

        Dim s As String
        s = Nothing
        For i = 0 To 15
            If i = 1 Then
                'do nothing
            ElseIf i > 1 Then
                If Mid(Variables.CardStatus2, i - 1, 1) = "1" Then
                    s = s + SetRelais(i, Variables.RelayBytes1(i - 1)) + vbTab
                End If
            Else
                s = s + SetRelais(i, Variables.RelayBytes1(i)) + vbTab
            End If
        Next

        ' Holds tab-terminated zero commands, starting with address 0, which is always sent.
        Return s

    End Function

End Class
