Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports System.Security.Cryptography
Imports System.IO
Imports System.Xml.Serialization
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Management

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the first five rows of the user grid to CL_Users.Dat as plain text, then rewrites
    ''' that file encrypted and sends it to the main server. It does nothing while StartupFlag is
    ''' set. A failure while writing shows a message and skips the encrypt-and-send step, while
    ''' Finally still closes the file; failures in the send step are ignored.
    ''' </summary>
    Public Sub SaveUsers()
        If StartupFlag = True Then Exit Sub
        Dim ds As String
        Dim s As String = ""
        Dim FN As Integer = FreeFile()
        Dim ls As String
        Dim B As Boolean
        Try
            ' OpenMode.Output truncates any earlier file, so the plain text holds only this pass.
            ' Write wraps each string in double quotes and separates the fields with commas,
            ' giving three fields per user.
            FileOpen(FN, DataDir & "CL_Users.Dat", OpenMode.Output, OpenAccess.Default, OpenShare.Shared)
            ' Grid rows 0 to 4 are read, so the grid must hold at least five rows.
            For j = 0 To 4
                B = Config.UserGrid("UserActive", j).Value
                Write(FN, B.ToString)
                ls = Config.UserGrid("FullName", j).Value
                ' A double quote inside a name would end the quoted field that Write produces, so
                ' each one is swapped for Chr(129) first.
                ls = Replace(ls, Chr(34), Chr(129))
                ' Empty grid cells come through as Nothing; the check turns them into an empty
                ' field so each user still yields three fields.
                If ls = Nothing Then ls = ""
                Write(FN, ls)
                If Config.UserGrid("Password", j).Value = Nothing Then
                    Write(FN, "")
                Else
                    Write(FN, Config.UserGrid("Password", j).Value)
                End If
            Next j
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        Finally
            FileClose(FN)
        End Try
        Try
            ' The plain text written above is read back whole, so the whole file is encrypted in
            ' one piece.
            s = My.Computer.FileSystem.ReadAllText(DataDir & "CL_Users.Dat")
            ds = EncryptString128Bit(s, "Geheim")
            ' The encrypted text is plain ASCII; written without a byte-order mark it reaches the server
            ' byte for byte.
            My.Computer.FileSystem.WriteAllText(DataDir & "CL_Users.Dat", ds, False, System.Text.Encoding.ASCII)


            ' The message starts with a header of the file name, this machine's IP and the data
            ' server port, each followed by Chr(255). The file contents come after the last
            ' separator.
            s = "Users.Dat" & Chr(255) & Config.MyIPCombo.Text & Chr(255) & Config.DataServerPort.Text & Chr(255)
            Dim fc As Byte()
            fc = My.Computer.FileSystem.ReadAllBytes(DataDir & "CL_Users.Dat")
            ' The file holds Base64 text, so each byte maps to exactly one character in the
            ' message.
            For j = 0 To fc.Length - 1
                s = s & Chr(fc(j))
            Next j
            Call Config.SendTCPClient2(Config.MainServerIP.Text, Config.MainServerPort.Text, s)
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Encrypts text with Rijndael in the RijndaelManaged default mode and returns the cipher bytes
    ''' as Base64. The key string is cut or padded to 32 ASCII characters, which gives a 32-byte
    ''' key. The fixed IV must match the one in DecryptString128Bit, or decryption gives different
    ''' bytes.
    ''' </summary>
    Public Function EncryptString128Bit(ByVal vstrTextToBeEncrypted As String, ByVal vstrEncryptionKey As String) As String
        Dim bytValue() As Byte = Nothing
        Dim bytKey() As Byte
        Dim bytText() As Byte
        ' The same 16 bytes appear in DecryptString128Bit; both copies must stay identical.
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim lintLength As Integer
        Dim lintRemainder As Integer
        Dim lobjMemoryStream As New MemoryStream
        Dim lobjCryptoStream As CryptoStream
        Dim lobjRijndaelManaged As RijndaelManaged

        ' Strip any null character from string
        vstrTextToBeEncrypted = StripNullCharacters(vstrTextToBeEncrypted)

        ' Value must be within ASCII range (i.e., no DBCS chars)
        bytText = System.Text.Encoding.ASCII.GetBytes(vstrTextToBeEncrypted.ToCharArray)

        ' Key sizing: a key of 32 characters or more keeps its first 32. A shorter key is padded
        ' with "X", so a 6-character key gets 26 X characters appended.
        lintLength = Len(vstrEncryptionKey)
        If lintLength >= 32 Then
            vstrEncryptionKey = Strings.Left(vstrEncryptionKey, 32)
        Else
            lintLength = Len(vstrEncryptionKey)
            lintRemainder = 32 - lintLength
            vstrEncryptionKey = vstrEncryptionKey & StrDup(lintRemainder, "X")
        End If
        ' ASCII encoding gives one byte per character, so the key is exactly 32 bytes.
        bytKey = System.Text.Encoding.ASCII.GetBytes(vstrEncryptionKey.ToCharArray)

        ' Create Rijndael Key
        lobjRijndaelManaged = New RijndaelManaged

        ' Any exception here leaves bytValue as Nothing, and that value still goes to
        ' Convert.ToBase64String below.
        Try

            'Encrypt
            lobjCryptoStream = New CryptoStream(lobjMemoryStream, _
                lobjRijndaelManaged.CreateEncryptor(bytKey, bytIV), _
                CryptoStreamMode.Write)
            lobjCryptoStream.Write(bytText, 0, bytText.Length)
            ' FlushFinalBlock writes the padded last block; without it the final partial block
            ' would be missing from the stream.
            lobjCryptoStream.FlushFinalBlock()
            bytValue = lobjMemoryStream.ToArray
            lobjMemoryStream.Close()
            lobjCryptoStream.Close()

        Catch
        End Try

        ' Base64 turns the binary cipher text into printable ASCII, which SaveUsers relies on when
        ' it writes the file as ASCII.
        Return Convert.ToBase64String(bytValue)

    End Function


    ''' <summary>
    ''' Reverses EncryptString128Bit. It expects Base64 input and applies the same 32-character key
    ''' sizing and IV. Errors during decryption are caught and ignored, so the result is whatever
    ''' ended up in the buffer, with null characters stripped.
    ''' </summary>
    Public Function DecryptString128Bit(ByVal vstrStringToBeDecrypted As String, ByVal vstrDecryptionKey As String) As String
        Dim bytDataToBeDecrypted() As Byte
        Dim bytTemp() As Byte
        Dim bytIV() As Byte = {&H79, &HF1, &HA, &H1, &H84, &H4A, &HB, &H27, &HFF, &H5B, &H2D, &H4E, &HE, &HD3, &H16, &H3E}
        Dim lobjRijndaelManaged As New RijndaelManaged
        Dim lintLength As Integer
        Dim lintRemainder As Integer
        Dim lobjMemoryStream As MemoryStream
        Dim lobjCryptoStream As CryptoStream
        Dim bytDecryptionKey() As Byte
        Dim lstrResult As String = String.Empty

        ' Text that is not valid Base64 throws here, outside the Try block, so the exception
        ' reaches the caller.
        bytDataToBeDecrypted = Convert.FromBase64String(vstrStringToBeDecrypted) ' Convert the encrypted text string to a byte array.

        ' Key sizing mirrors EncryptString128Bit: the key is cut to 32 characters or padded with
        ' "X". Different sizing would give a different key.
        lintLength = Len(vstrDecryptionKey)
        If lintLength >= 32 Then
            vstrDecryptionKey = Strings.Left(vstrDecryptionKey, 32)
        Else
            lintLength = Len(vstrDecryptionKey)
            lintRemainder = 32 - lintLength
            vstrDecryptionKey = vstrDecryptionKey & StrDup(lintRemainder, "X")
        End If
        bytDecryptionKey = System.Text.Encoding.ASCII.GetBytes(vstrDecryptionKey.ToCharArray)

        ' ReDim takes an upper bound, so the buffer holds one byte more than the cipher text.
        ' Padded plain text is never longer than its cipher text, and the unused bytes stay zero.
        ReDim bytTemp(bytDataToBeDecrypted.Length)

        lobjMemoryStream = New MemoryStream(bytDataToBeDecrypted)

        ' Create the decryptor object and perform the decryption. Catch any 
        ' exceptions (these usually are the result of an incorrect password.

        Try
            lobjCryptoStream = New CryptoStream(lobjMemoryStream, lobjRijndaelManaged.CreateDecryptor(bytDecryptionKey, bytIV), CryptoStreamMode.Read)
            ' A single Read call fills the buffer.
            lobjCryptoStream.Read(bytTemp, 0, bytTemp.Length)
            lobjCryptoStream.FlushFinalBlock()
            lobjMemoryStream.Close()
            lobjCryptoStream.Close()

        Catch
        End Try

        ' Return the text as decrypted and strip away any Null Characters
        Return StripNullCharacters(System.Text.Encoding.ASCII.GetString(bytTemp))

    End Function

    ''' <summary>
    ''' Removes Chr(0) characters. Each pass finds the next null in the original string, starting at
    ''' the last position found, and removes the character at that position from the working copy.
    ''' The loop ends when no null is found or that position lies past the end of the working copy.
    ''' </summary>
    Public Function StripNullCharacters(ByVal vstrStringWithNulls As String) As String
        Dim intLocationOfNull As Integer = 1
        Dim strStringWithoutNulls As String

        strStringWithoutNulls = vstrStringWithNulls

        While intLocationOfNull > 0
            intLocationOfNull = InStr(intLocationOfNull, vstrStringWithNulls, Chr(0))

            If intLocationOfNull > 0 Then
                strStringWithoutNulls = Strings.Left(strStringWithoutNulls, intLocationOfNull - 1) & Strings.Right(strStringWithoutNulls, Len(strStringWithoutNulls) - intLocationOfNull)
            End If

            If intLocationOfNull > strStringWithoutNulls.Length Then
                Exit While
            End If
        End While

        Return strStringWithoutNulls

    End Function
    ''' <summary>
    ''' Waits Msec milliseconds while calling Application.DoEvents, so the form keeps painting and
    ''' other event handlers can run during the wait. The Function has no Return, so it yields
    ''' Nothing.
    ''' </summary>
    Public Function WaitDoevents(Msec As Integer)
        Dim t As Date = Now
        Dim t2 As Date = t.AddMilliseconds(Msec)
        While t2 > Now
            Application.DoEvents()
        End While
    End Function
    ''' <summary>
    ''' Has the same body as WaitDoevents and also pumps events on each pass.
    ''' </summary>
    Public Function WaitDoeventsBackground(Msec As Integer)
        Dim t As Date = Now
        Dim t2 As Date = t.AddMilliseconds(Msec)
        While t2 > Now
            Application.DoEvents()
        End While
    End Function
    ''' <summary>
    ''' Spins until Msec milliseconds pass without handling any messages, so the UI does not respond
    ''' during the wait. It returns 0.
    ''' </summary>
    Public Function WaitNoevents(Msec As Integer) As Integer
        Dim t As Date = Now
        Dim t2 As Date = t.AddMilliseconds(Msec)
        While t2 > Now
        End While
    End Function
    Function IsIpValid(ByVal ipAddress As String)
        Dim pattern As String = "^\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}$"
        Dim Regex As New Regex(pattern)
        If Regex.IsMatch(ipAddress) Then
            Dim octs As String() = ipAddress.Split(CChar("."))

            If Convert.ToInt32(octs(0)) = 0 Then
                Return False
            End If

            If Convert.ToInt32(octs(3)) = 0 Then
                Return False
            End If

            For x As Integer = 0 To 3
                ' The string octet is converted to a number for the comparison; the regex has
                ' already ensured it holds only digits.
                If octs(x) > 255 Then
                    Return False
                End If
            Next
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Port is already an Integer, so the IsNumeric check always passes and the result depends only
    ''' on the 0 to 65535 range. For example, 70000 returns False.
    ''' </summary>
    Public Function IsPortValid(ByVal Port As Integer)
        If Not IsNumeric(Trim(Str(Port))) Then
            Return False
        End If

        If Port >= 0 And Port < 65536 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Formats a Long as 64 binary digits with a leading "&amp;B". It goes through hexadecimal and
    ''' expands each hex digit into four bits. By default a space separates each group of eight
    ''' bits.
    ''' </summary>
    Function LongToBinary(ByVal long_value As Long, _
  Optional ByVal separate_bytes As Boolean = True) As String
        ' Return the value as a 16-digit hexadecimal number.
        Dim result As String = long_value.ToString("X")
        ' Left-pads the hex text to 16 digits, so 5 becomes "0000000000000005" and every number
        ' yields 64 bits.
        result = New String("0", 16 - result.Length) & result

        ' Convert each hex digit into 4 binary digits.
        Dim value As Integer
        Dim bits As Integer
        Dim bit_string As String
        Dim i As Integer
        Dim binary_string As String = ""
        For i = 0 To 15
            ' Get the next digit and convert it to binary.
            value = Integer.Parse(result.Substring(i, 1), _
                System.Globalization.NumberStyles.HexNumber)
            ' The mask starts at 8 and halves each step, so bits come out most significant first.
            ' For example, hex digit 5 gives "0101".
            bits = &H8
            bit_string = ""
            For j As Integer = 0 To 3
                If (value And bits) <> 0 Then
                    bit_string &= "1"
                Else
                    bit_string &= "0"
                End If
                bits \= 2
            Next j

            ' Prepend the binary digits.
            binary_string &= bit_string
        Next i

        If separate_bytes Then
            ' Separate into bytes.
            Dim result2 As String = ""
            For i = 0 To binary_string.Length - 8 Step 8
                result2 &= binary_string.Substring(i, 8) & " "
            Next i
            ' Drops the trailing space added after the last group. For 5 the result ends in
            ' "00000000 00000101".
            binary_string = result2.Substring(0, result2.Length - 1)
        End If
        Return "&B" & binary_string
    End Function
    ''' <summary>
    ''' Builds the binary digits by repeated division by 2, putting each remainder in front. For
    ''' example, 6 gives remainders 0, 1, 1 and the result "110". An input of 0 skips the loop and
    ''' returns an empty string.
    ''' </summary>
    Public Shared Function IntToBin(ByVal intValue As Integer) As String
        Dim strBin As New System.Text.StringBuilder
        While intValue <> 0
            strBin.Insert(0, (intValue Mod 2).ToString)
            intValue \= 2
        End While
        Return strBin.ToString
    End Function
    ''' <summary>
    ''' Reads the string from right to left, adding 2 raised to the position for each "1". For
    ''' example, "101" gives 1 + 0 + 4 = 5. Any other character shows a message and returns 0. An
    ''' empty string returns 0.
    ''' </summary>
    Public Function BinToDec(ByVal ans As String) As Double
        Dim power As Integer = 0
        Dim pos As Integer
        Dim det As Double
        Dim p As Double
        Dim c As String
        Dim rtn As Double
        For pos = ans.Length - 1 To 0 Step -1
            c = ans.Substring(pos, 1)
            If c <> "0" And c <> "1" Then
                rtn = 0
                MessageBox.Show("Incorrect entry.  ")
                Exit For
            Else
                Double.TryParse(c, det)
                p = det * (2 ^ power)
                rtn = rtn + p
                power += 1
            End If
        Next
        Return rtn
    End Function
    ''' <summary>
    ''' Builds relay commands for card 1 from the room grid. Each visible row that is active, not
    ''' blocked, and selected directly or through a group marks a relay bit. The bits are then
    ''' packed into one value per output and turned into a tab-separated string of SetRelais
    ''' results.
    ''' </summary>
    Function SetRelaysOmroepRS232_1()
        Dim s As String, sTemp As String = Nothing

        Dim strArr() As String = Nothing
        ' RelayBits is shared across these functions, so it is cleared first to drop the bits of
        ' an earlier call.
        Array.Clear(RelayBits, 0, RelayBits.Length)

        For i = 0 To Config.LokalenGrid.RowCount - 1
            If Config.LokalenGrid.Rows(i).Visible = True Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    If Config.LokalenGrid.Item("SelectCol", i).Value = True Or Config.LokalenGrid.Item("SelectGroupCol", i).Value = True Then
                        ' NrCol holds three numbers joined by underscores. They are used as the
                        ' card, the output index and the bit index of RelayBits.
                        strArr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")
                        If Val(strArr(0)) = "1" Then
                            RelayBits(Val(strArr(0)), Val(strArr(1)), Val(strArr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        sTemp = Nothing

        For i = 0 To 14
            For j = 1 To 9
                ' Collects bits 1 to 9 of output i into a nine-character string; bit 0 is never
                ' read.
                If RelayBits(1, i, j) Then sTemp = sTemp & "1" Else sTemp = sTemp & "0"

            Next
            ' Reversing the string puts bit 1 in the least significant place for BinToDec. For
            ' example, bits 1 and 3 set give "101000000", which reverses to "000000101" and the
            ' value 5.
            sTemp = StrReverse(sTemp)
            RelayBytes1(i) = BinToDec(sTemp)
            sTemp = Nothing
        Next

        s = Nothing
        ' Index 0 sends the value for output 0, and index 1 is skipped. Each index i from 2 to 15
        ' sends the value for output i-1, but only when character i-1 of CardStatus1 is "1". So
        ' outputs 1 to 14 go to SetRelais indexes 2 to 15.
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then

                If Mid(CardStatus1, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Zeroes all fifteen output values and sends them through the same index mapping and
    ''' CardStatus1 check as SetRelaysOmroepRS232_1.
    ''' </summary>
    Function ResetRelaysOmroepRS232_1() As String
        Dim sTemp As String = Nothing
        For i = 0 To 14
            RelayBytes1(i) = 0
        Next
        Dim s As String = Nothing
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then
                If Mid(CardStatus1, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Does the same as SetRelaysOmroepRS232_1 for rows whose NrCol starts with card 2, checking
    ''' CardStatus2. The values are still stored in RelayBytes1.
    ''' </summary>
    Function SetRelaysOmroepRS232_2()
        Dim s As String, sTemp As String = Nothing

        Dim strArr() As String = Nothing
        Array.Clear(RelayBits, 0, RelayBits.Length)

        For i = 0 To Config.LokalenGrid.RowCount - 1
            If Config.LokalenGrid.Rows(i).Visible = True Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    If Config.LokalenGrid.Item("SelectCol", i).Value = True Or Config.LokalenGrid.Item("SelectGroupCol", i).Value = True Then
                        strArr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")
                        If Val(strArr(0)) = "2" Then
                            RelayBits(Val(strArr(0)), Val(strArr(1)), Val(strArr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        sTemp = Nothing

        For i = 0 To 14
            For j = 1 To 9
                ' Reads the card-2 plane of RelayBits; the packing and reversal match the card-1
                ' version.
                If RelayBits(2, i, j) Then sTemp = sTemp & "1" Else sTemp = sTemp & "0"

            Next
            sTemp = StrReverse(sTemp)
            RelayBytes1(i) = BinToDec(sTemp)
            sTemp = Nothing
        Next

        s = Nothing
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then

                ' CardStatus2 decides which of indexes 2 to 15 are sent for this card.
                If Mid(CardStatus2, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Zeroes RelayBytes1 and sends the zero values using the CardStatus2 check, so only the
    ''' outputs enabled for card 2 are included.
    ''' </summary>
    Function ResetRelaysOmroepRS232_2() As String
        Dim sTemp As String = Nothing
        For i = 0 To 14
            RelayBytes1(i) = 0
        Next
        Dim s As String = Nothing
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then
                If Mid(CardStatus2, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Works like SetRelaysOmroepRS232_1 for card 1, except that a row counts only when its Group1
    ''' cell is checked. The Select and SelectGroup columns are not used.
    ''' </summary>
    Function SetRelaysOmroepUSB_1()
        Dim s As String, sTemp As String = Nothing

        Dim strArr() As String = Nothing
        Array.Clear(RelayBits, 0, RelayBits.Length)

        For i = 0 To Config.LokalenGrid.RowCount - 1
            If Config.LokalenGrid.Rows(i).Visible = True Then
                If Config.LokalenGrid.Item("LokActive", i).Value = True And Config.LokalenGrid.Item("BlockCol", i).Value = False Then
                    ' This test on the Group1 column is the only difference from the RS232 card-1
                    ' selection.
                    If Config.LokalenGrid.Item("Group1", i).Value = True Then
                        strArr = Split(Config.LokalenGrid.Item("NrCol", i).Value, "_")
                        If Val(strArr(0)) = "1" Then
                            RelayBits(Val(strArr(0)), Val(strArr(1)), Val(strArr(2))) = True
                        End If
                    End If
                End If
            End If
        Next

        sTemp = Nothing

        For i = 0 To 14
            For j = 1 To 9
                If RelayBits(1, i, j) Then sTemp = sTemp & "1" Else sTemp = sTemp & "0"

            Next
            sTemp = StrReverse(sTemp)
            RelayBytes1(i) = BinToDec(sTemp)
            sTemp = Nothing
        Next

        s = Nothing
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then

                If Mid(CardStatus1, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function

    ''' <summary>
    ''' Has the same body as ResetRelaysOmroepRS232_1: it zeroes RelayBytes1 and sends zero values
    ''' for the outputs CardStatus1 enables.
    ''' </summary>
    Function ResetRelaysOmroepUSB_1() As String
        Dim sTemp As String = Nothing
        For i = 0 To 14
            RelayBytes1(i) = 0
        Next
        Dim s As String = Nothing
        For i As Integer = 0 To 15
            If i = 1 Then
            ElseIf i > 1 Then
                If Mid(CardStatus1, i - 1, 1) = "1" Then
                    s = s & SetRelais(i, RelayBytes1(i - 1)) & vbTab
                End If
            Else
                s = s & SetRelais(i, RelayBytes1(i)) & vbTab
            End If
        Next

        Return s

    End Function


End Class
