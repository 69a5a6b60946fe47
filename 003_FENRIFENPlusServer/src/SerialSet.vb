''' <summary>
''' Keeps on/off state for inputs, relays, LEDs and audio sources of two units and turns it into
''' ASCII-hex frames written to Config.SerialPort1 or Config.SerialPort2. Each Boolean setter stores
''' its flag and sets or clears one bit in a matching bit value. No setter writes to a port, so
''' callers set properties first and then call the matching send method. A send method hex-encodes
''' the bits, appends an XOR checksum of all hex pairs and writes I, the pairs, the checksum and O.
''' Unsuffixed members use port 1 and SerialTimer, and _2 members use port 2 and SerialTimer2; each
''' write is bracketed by turning that timer off and on.
''' </summary>
Public Class SerialSet

    ''' <summary>
    ''' Holds the last frame built by any command method, for either port. Each method overwrites it
    ''' fully before writing, so no content carries over between calls.
    ''' </summary>
    Dim ComBuffer As String = Nothing

    ''' <summary>
    ''' Flags returned by the input getters. Input_1 to Input_Mic2 mirror InputBits1 and InputBits2,
    ''' while Input_12 to Input_Mic22 mirror InputBits1_2 and InputBits2_2 for the second unit.
    ''' </summary>
    Dim Input_1, Input_2, Input_3, Input_4, Input_5, Input_6, Input_7, Input_8, Input_Res, Input_Mic1, Input_Mic2 , Input_12, Input_22, Input_32, Input_42, Input_52, Input_62,
    Input_72, Input_82, Input_Res2, Input_Mic12, Input_Mic22 As Boolean

    ''' <summary>
    ''' Relay flags for port 1. Relais1 to Relais8 map to RelaisBits1 from the high bit down, and
    ''' RelaisVTR maps to bit 0 of RelaisBits2.
    ''' </summary>
    Dim Relais1, Relais2, Relais3, Relais4, Relais5, Relais6, Relais7, Relais8, RelaisVTR As Boolean
    ''' <summary>
    ''' Same layout as the port 1 relay flags, backed by RelaisBits1_2 and RelaisBits2_2.
    ''' </summary>
    Dim Relais1_2, Relais2_2, Relais3_2, Relais4_2, Relais5_2, Relais6_2, Relais7_2, Relais8_2, RelaisVTR_2 As Boolean
    ''' <summary>
    ''' LED flags backed by LedBits. The Busy LEDs use bits 0 and 1, and the Talk LEDs use bits 2
    ''' and 3.
    ''' </summary>
    Dim TalkLed1, BusyLed1, TalkLed2, BusyLed2 As Boolean
    ''' <summary>
    ''' Port 2 LED flags backed by LedBits_2. They are declared in a different order but map to the
    ''' same bit positions as the port 1 LEDs.
    ''' </summary>
    Dim TalkLed2_2, BusyLed1_2, TalkLed1_2, BusyLed2_2 As Boolean
    ''' <summary>
    ''' Audio source flags backed by AudioBits, one bit each from &amp;H1 for LineIn up to &amp;H10
    ''' for Ipam.
    ''' </summary>
    Dim LineIn, PCAudio, Mic1, Mic2, Ipam As Boolean
    ''' <summary>
    ''' Port 2 audio flags backed by AudioBits_2 with the same bit layout.
    ''' </summary>
    Dim LineIn_2, PCAudio_2, Mic1_2, Mic2_2, Ipam_2 As Boolean
    
    ''' <summary>
    ''' Each setter ORs its single bit in when True and ANDs with the complement mask when False,
    ''' then stores the flag. The getter returns the flag only, so changing the bit value any other
    ''' way would not change what the getter reports. Input1 to Input8 map to bits 0 to 7 of
    ''' InputBits1; for example, setting Input3 True on a zero value gives &amp;H04.
    ''' </summary>
    Public Property Input1() As Boolean
        Get
            Return Input_1
        End Get
        Set(ByVal value As Boolean)
            ' Setting True twice, or False twice, leaves the bit unchanged, because OR and AND
            ' with the same mask give the same result when repeated.
            If value = True Then
                InputBits1 = InputBits1 Or &H1
            Else
                InputBits1 = InputBits1 And &HFE
            End If
            Input_1 = value
        End Set
    End Property

    Public Property Input2() As Boolean
        Get
            Return Input_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H2
            Else
                InputBits1 = InputBits1 And &HFD
            End If
            Input_2 = value
        End Set
    End Property
    Public Property Input3() As Boolean
        Get
            Return Input_3
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H4
            Else
                InputBits1 = InputBits1 And &HFB
            End If
            Input_3 = value
        End Set
    End Property

    Public Property Input4() As Boolean
        Get
            Return Input_4
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H8
            Else
                InputBits1 = InputBits1 And &HF7
            End If
            Input_4 = value
        End Set
    End Property

    Public Property Input5() As Boolean
        Get
            Return Input_5
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H10
            Else
                InputBits1 = InputBits1 And &HEF
            End If
            Input_5 = value
        End Set
    End Property

    Public Property Input6() As Boolean
        Get
            Return Input_6
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H20
            Else
                InputBits1 = InputBits1 And &HDF
            End If
            Input_6 = value
        End Set
    End Property

    Public Property Input7() As Boolean
        Get
            Return Input_7
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H40
            Else
                InputBits1 = InputBits1 And &HBF
            End If
            Input_7 = value
        End Set
    End Property

    Public Property Input8() As Boolean
        Get
            Return Input_8
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1 = InputBits1 Or &H80
            Else
                InputBits1 = InputBits1 And &H7F
            End If
            Input_8 = value
        End Set
    End Property

    ''' <summary>
    ''' InputReserve, InputMic1 and InputMic2 use bits 0 to 2 of a second value, InputBits2, so they
    ''' never disturb the eight bits of InputBits1.
    ''' </summary>
    Public Property InputReserve() As Boolean
        Get
            Return Input_Res
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2 = InputBits2 Or &H1
            Else
                InputBits2 = InputBits2 And &HFE
            End If
            Input_Res = value
        End Set
    End Property

    Public Property InputMic1() As Boolean
        Get
            Return Input_Mic1
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2 = InputBits2 Or &H2
            Else
                InputBits2 = InputBits2 And &HFD
            End If
            Input_Mic1 = value
        End Set
    End Property
    Public Property InputMic2() As Boolean
        Get
            Return Input_Mic2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2 = InputBits2 Or &H4
            Else
                InputBits2 = InputBits2 And &HFB
            End If
            Input_Mic2 = value
        End Set
    End Property
    ''' <summary>
    ''' The _2 inputs repeat the same bit layout on InputBits1_2 and InputBits2_2, keeping the two
    ''' units' input states apart.
    ''' </summary>
    Public Property Input1_2() As Boolean
        Get
            Return Input_12
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H1
            Else
                InputBits1_2 = InputBits1_2 And &HFE
            End If
            Input_12 = value
        End Set
    End Property

    Public Property Input2_2() As Boolean
        Get
            Return Input_22
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H2
            Else
                InputBits1_2 = InputBits1_2 And &HFD
            End If
            Input_22 = value
        End Set
    End Property
    Public Property Input3_2() As Boolean
        Get
            Return Input_32
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H4
            Else
                InputBits1_2 = InputBits1_2 And &HFB
            End If
            Input_32 = value
        End Set
    End Property

    Public Property Input4_2() As Boolean
        Get
            Return Input_42
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H8
            Else
                InputBits1_2 = InputBits1_2 And &HF7
            End If
            Input_42 = value
        End Set
    End Property

    Public Property Input5_2() As Boolean
        Get
            Return Input_52
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H10
            Else
                InputBits1_2 = InputBits1_2 And &HEF
            End If
            Input_52 = value
        End Set
    End Property

    Public Property Input6_2() As Boolean
        Get
            Return Input_62
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H20
            Else
                InputBits1_2 = InputBits1_2 And &HDF
            End If
            Input_62 = value
        End Set
    End Property

    Public Property Input7_2() As Boolean
        Get
            Return Input_72
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H40
            Else
                InputBits1_2 = InputBits1_2 And &HBF
            End If
            Input_72 = value
        End Set
    End Property

    Public Property Input8_2() As Boolean
        Get
            Return Input_82
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits1_2 = InputBits1_2 Or &H80
            Else
                InputBits1_2 = InputBits1_2 And &H7F
            End If
            Input_82 = value
        End Set
    End Property

    ''' <summary>
    ''' Bit 0 of InputBits2_2, matching InputReserve on the first unit.
    ''' </summary>
    Public Property InputReserve_2() As Boolean
        Get
            Return Input_Res2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2_2 = InputBits2_2 Or &H1
            Else
                InputBits2_2 = InputBits2_2 And &HFE
            End If
            Input_Res2 = value
        End Set
    End Property

    Public Property InputMic1_2() As Boolean
        Get
            Return Input_Mic12
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2_2 = InputBits2_2 Or &H2
            Else
                InputBits2_2 = InputBits2_2 And &HFD
            End If
            Input_Mic12 = value
        End Set
    End Property
    Public Property InputMic2_2() As Boolean
        Get
            Return Input_Mic22
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                InputBits2_2 = InputBits2_2 Or &H4
            Else
                InputBits2_2 = InputBits2_2 And &HFB
            End If
            Input_Mic22 = value
        End Set
    End Property

    ''' <summary>
    ''' Relay bits run in reverse order to the inputs: relay 1 is &amp;H80 and relay 8 is &amp;H01
    ''' in RelaisBits1, so relay 1 lands in the high hex digit of the first data pair sent by
    ''' RS232RelaySend. With only relays 1 and 8 on, the value is &amp;H81.
    ''' </summary>
    Public Property RS232SetRelais1() As Boolean
        Get
            Return Relais1
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H80
            Else
                RelaisBits1 = RelaisBits1 And &H7F
            End If
            Relais1 = value
        End Set
    End Property

    Public Property RS232SetRelais2() As Boolean
        Get
            Return Relais2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H40
            Else
                RelaisBits1 = RelaisBits1 And &HBF
            End If
            Relais2 = value
        End Set
    End Property
    Public Property RS232SetRelais3() As Boolean
        Get
            Return Relais3
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H20
            Else
                RelaisBits1 = RelaisBits1 And &HDF
            End If
            Relais3 = value
        End Set
    End Property

    Public Property RS232SetRelais4() As Boolean
        Get
            Return Relais4
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H10
            Else
                RelaisBits1 = RelaisBits1 And &HEF
            End If
            Relais4 = value
        End Set
    End Property

    Public Property RS232SetRelais5() As Boolean
        Get
            Return Relais5
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H8
            Else
                RelaisBits1 = RelaisBits1 And &HF7
            End If
            Relais5 = value
        End Set
    End Property

    Public Property RS232SetRelais6() As Boolean
        Get
            Return Relais6
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H4
            Else
                RelaisBits1 = RelaisBits1 And &HFB
            End If
            Relais6 = value
        End Set
    End Property

    Public Property RS232SetRelais7() As Boolean
        Get
            Return Relais7
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H2
            Else
                RelaisBits1 = RelaisBits1 And &HFD
            End If
            Relais7 = value
        End Set
    End Property

    Public Property RS232SetRelais8() As Boolean
        Get
            Return Relais8
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1 = RelaisBits1 Or &H1
            Else
                RelaisBits1 = RelaisBits1 And &HFE
            End If
            Relais8 = value
        End Set
    End Property

    ''' <summary>
    ''' RelaisVTR sits alone in bit 0 of RelaisBits2, which becomes the second data pair of the
    ''' relay frame.
    ''' </summary>
    Public Property RS232SetRelaisVTR() As Boolean
        Get
            Return RelaisVTR
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits2 = RelaisBits2 Or &H1
            Else
                RelaisBits2 = RelaisBits2 And &HFE
            End If
            RelaisVTR = value
        End Set
    End Property

    ''' <summary>
    ''' Port 2 relays use the same reversed layout in RelaisBits1_2 and RelaisBits2_2, and they are
    ''' sent by RS232RelaySend_2.
    ''' </summary>
    Public Property RS232SetRelais1_2() As Boolean
        Get
            Return Relais1_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H80
            Else
                RelaisBits1_2 = RelaisBits1_2 And &H7F
            End If
            Relais1_2 = value
        End Set
    End Property

    Public Property RS232SetRelais2_2() As Boolean
        Get
            Return Relais2_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H40
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HBF
            End If
            Relais2_2 = value
        End Set
    End Property
    Public Property RS232SetRelais3_2() As Boolean
        Get
            Return Relais3_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H20
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HDF
            End If
            Relais3_2 = value
        End Set
    End Property

    Public Property RS232SetRelais4_2() As Boolean
        Get
            Return Relais4_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H10
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HEF
            End If
            Relais4_2 = value
        End Set
    End Property

    Public Property RS232SetRelais5_2() As Boolean
        Get
            Return Relais5_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H8
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HF7
            End If
            Relais5_2 = value
        End Set
    End Property

    Public Property RS232SetRelais6_2() As Boolean
        Get
            Return Relais6_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H4
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HFB
            End If
            Relais6_2 = value
        End Set
    End Property

    Public Property RS232SetRelais7_2() As Boolean
        Get
            Return Relais7_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H2
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HFD
            End If
            Relais7_2 = value
        End Set
    End Property

    Public Property RS232SetRelais8_2() As Boolean
        Get
            Return Relais8_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits1_2 = RelaisBits1_2 Or &H1
            Else
                RelaisBits1_2 = RelaisBits1_2 And &HFE
            End If
            Relais8_2 = value
        End Set
    End Property

    Public Property RS232SetRelaisVTR_2() As Boolean
        Get
            Return RelaisVTR_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                RelaisBits2_2 = RelaisBits2_2 Or &H1
            Else
                RelaisBits2_2 = RelaisBits2_2 And &HFE
            End If
            RelaisVTR_2 = value
        End Set
    End Property

    ''' <summary>
    ''' Talk LED 1 is bit 2 (&amp;H4) of LedBits. With Busy LED 1 also on, LedBits is &amp;H05,
    ''' which RS232LedsSend writes as the pair 05.
    ''' </summary>
    Public Property RS232TalkLed1() As Boolean
        Get
            Return TalkLed1
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits = LedBits Or &H4
            Else
                LedBits = LedBits And &HFB
            End If
            TalkLed1 = value
        End Set
    End Property

    ''' <summary>
    ''' Busy LED 1 takes bit 0, below both Talk LEDs, so the LED bit order does not follow the
    ''' property order.
    ''' </summary>
    Public Property RS232BusyLed1() As Boolean
        Get
            Return BusyLed1
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits = LedBits Or &H1
            Else
                LedBits = LedBits And &HFE
            End If
            BusyLed1 = value
        End Set
    End Property

    Public Property RS232TalkLed2() As Boolean
        Get
            Return TalkLed2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits = LedBits Or &H8
            Else
                LedBits = LedBits And &HF7
            End If
            TalkLed2 = value
        End Set
    End Property

    Public Property RS232BusyLed2() As Boolean
        Get
            Return BusyLed2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits = LedBits Or &H2
            Else
                LedBits = LedBits And &HFD
            End If
            BusyLed2 = value
        End Set
    End Property

    ''' <summary>
    ''' Port 2 LEDs use LedBits_2 with the same bit positions, and they are sent by RS232LedsSend_2.
    ''' </summary>
    Public Property RS232TalkLed1_2() As Boolean
        Get
            Return TalkLed1_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits_2 = LedBits_2 Or &H4
            Else
                LedBits_2 = LedBits_2 And &HFB
            End If
            TalkLed1_2 = value
        End Set
    End Property

    Public Property RS232BusyLed1_2() As Boolean
        Get
            Return BusyLed1_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits_2 = LedBits_2 Or &H1
            Else
                LedBits_2 = LedBits_2 And &HFE
            End If
            BusyLed1_2 = value
        End Set
    End Property

    Public Property RS232TalkLed2_2() As Boolean
        Get
            Return TalkLed2_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits_2 = LedBits_2 Or &H8
            Else
                LedBits_2 = LedBits_2 And &HF7
            End If
            TalkLed2_2 = value
        End Set
    End Property

    Public Property RS232BusyLed2_2() As Boolean
        Get
            Return BusyLed2_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                LedBits_2 = LedBits_2 Or &H2
            Else
                LedBits_2 = LedBits_2 And &HFD
            End If
            BusyLed2_2 = value
        End Set
    End Property

    ''' <summary>
    ''' Audio sources fill bits 0 to 4 of AudioBits. RS232AudioSend sends the whole value, so all
    ''' source flags set through these properties go out together in one frame.
    ''' </summary>
    Public Property RS232LineInOn() As Boolean
        Get
            Return LineIn
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits = AudioBits Or &H1
            Else
                AudioBits = AudioBits And &HFE
            End If
            LineIn = value
        End Set
    End Property

    Public Property RS232PCAudioOn() As Boolean
        Get
            Return PCAudio
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits = AudioBits Or &H2
            Else
                AudioBits = AudioBits And &HFD
            End If
            PCAudio = value
        End Set
    End Property

    Public Property RS232Mic1On() As Boolean
        Get
            Return Mic1
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits = AudioBits Or &H4
            Else
                AudioBits = AudioBits And &HFB
            End If
            Mic1 = value
        End Set
    End Property

    Public Property RS232Mic2On() As Boolean
        Get
            Return Mic2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits = AudioBits Or &H8
            Else
                AudioBits = AudioBits And &HF7
            End If
            Mic2 = value
        End Set
    End Property

    Public Property RS232IpamOn() As Boolean
        Get
            Return Ipam
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits = AudioBits Or &H10
            Else
                AudioBits = AudioBits And &HEF
            End If
            Ipam = value
        End Set
    End Property

    ''' <summary>
    ''' Same five-bit audio layout on AudioBits_2 for the second port.
    ''' </summary>
    Public Property RS232LineInOn_2() As Boolean
        Get
            Return LineIn_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits_2 = AudioBits_2 Or &H1
            Else
                AudioBits_2 = AudioBits_2 And &HFE
            End If
            LineIn_2 = value
        End Set
    End Property

    Public Property RS232PCAudioOn_2() As Boolean
        Get
            Return PCAudio_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits_2 = AudioBits_2 Or &H2
            Else
                AudioBits_2 = AudioBits_2 And &HFD
            End If
            PCAudio_2 = value
        End Set
    End Property

    Public Property RS232Mic1On_2() As Boolean
        Get
            Return Mic1_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits_2 = AudioBits_2 Or &H4
            Else
                AudioBits_2 = AudioBits_2 And &HFB
            End If
            Mic1_2 = value
        End Set
    End Property

    Public Property RS232Mic2On_2() As Boolean
        Get
            Return Mic2_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits_2 = AudioBits_2 Or &H8
            Else
                AudioBits_2 = AudioBits_2 And &HF7
            End If
            Mic2_2 = value
        End Set
    End Property

    Public Property RS232IpamOn_2() As Boolean
        Get
            Return Ipam_2
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                AudioBits_2 = AudioBits_2 Or &H10
            Else
                AudioBits_2 = AudioBits_2 And &HEF
            End If
            Ipam_2 = value
        End Set
    End Property

    ''' <summary>
    ''' Switches every relay on port 1 off with a fixed frame instead of a built one. Its checksum
    ''' 0C is what RS232RelaySend would compute with both relay bytes at zero (05 xor 03 xor 0A =
    ''' 0C). If the port is closed, the method returns before clearing anything, so the stored relay
    ''' state is left as it was.
    ''' </summary>
    Public Sub RS232RelaysAllOff()
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        ' The bit bytes and the Relais1 to RelaisVTR flags are cleared together,
        ' so their getters match the relays this frame switches off.
        RelaisBits1 = &H0
        RelaisBits2 = &H0
        Relais1 = False : Relais2 = False : Relais3 = False : Relais4 = False : Relais5 = False : Relais6 = False : Relais7 = False : Relais8 = False : RelaisVTR = False
        ' The timer is switched off before the write and back on after it, the same bracket every
        ' send method uses on its own port's timer.
        Config.SerialTimer.Enabled = False
        ComBuffer = "I05030A0000000CO"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Port 2 counterpart: it writes the same fixed frame, but clears RelaisBits1_2, RelaisBits2_2
    ''' and the _2 relay flags, and uses SerialPort2 and SerialTimer2.
    ''' </summary>
    Public Sub RS232RelaysAllOff_2()
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        RelaisBits1_2 = &H0
        RelaisBits2_2 = &H0
        Relais1_2 = False : Relais2_2 = False : Relais3_2 = False : Relais4_2 = False : Relais5_2 = False : Relais6_2 = False : Relais7_2 = False : Relais8_2 = False : RelaisVTR_2 = False
        Config.SerialTimer2.Enabled = False
        ComBuffer = "I05030A0000000CO"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes a fixed frame whose last pair FF is the XOR of 01 and FE, so it follows the same
    ''' checksum rule as the built frames. No bit value or flag is changed.
    ''' </summary>
    Public Sub RS232Reset()
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        Config.SerialTimer.Enabled = False
        ComBuffer = "I01FEFFO"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same fixed frame on port 2, bracketed by SerialTimer2.
    ''' </summary>
    Public Sub RS232Reset_2()
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        Config.SerialTimer2.Enabled = False
        ComBuffer = "I01FEFFO"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes a fixed request frame whose checksum 03 equals 03 xor 01 xor 01 xor 00. It only
    ''' sends. Nothing here reads a reply or updates the Input properties, which change only through
    ''' their setters.
    ''' </summary>
    Public Sub RS232InputReq()
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        Config.SerialTimer.Enabled = False
        ComBuffer = "I0301010003O"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same request frame on port 2, bracketed by SerialTimer2.
    ''' </summary>
    Public Sub RS232InputReq_2()
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        Config.SerialTimer2.Enabled = False
        ComBuffer = "I0301010003O"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the relay frame from RelaisBits1 and RelaisBits2, so relay setters must run first for
    ''' a change to reach the device. Example: with relay 1 on and everything else off, RelaisBits1
    ''' is &amp;H80 and RelaisBits2 is 0. The checksum is 05 xor 03 xor 0A xor 00 xor 80 xor 00 =
    ''' 8C, giving the frame I05030A0080008CO.
    ''' </summary>
    Public Sub RS232RelaySend()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        ' A closed port ends the call before the timer is touched or ComBuffer is rebuilt, so
        ' nothing is kept for later; the caller must send again once the port is open.
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(RelaisBits1).ToString
        Config.SerialTimer.Enabled = False
        ' Hex gives no leading zero, so values below &H10 are padded to keep each byte at two
        ' characters; without this, the checksum loop would read pairs across byte boundaries. The
        ' padding assumes the value stays within 0..&HFF, which the setters' masks preserve for a
        ' value that starts in that range.
        If RelaisBits1 < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        Str = Hex(RelaisBits2).ToString
        If RelaisBits2 < &H10 Then
            NewString = NewString & "0" & Str
        Else
            NewString = NewString & Str
        End If
        ComBuffer = "I05030A00" & NewString
        ' Mid$ is 1-based, so starting at 2 skips the leading I. The loop stops after the pair at
        ' 12, when the index reaches 14, so it covers all six bytes and nothing else.
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 12
        ' The checksum gets the same two-digit padding, and then O closes the frame.
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Port 2 version of RS232RelaySend, reading RelaisBits1_2 and RelaisBits2_2. ComBuffer is
    ''' shared with the port 1 methods and holds whichever frame was built last.
    ''' </summary>
    Public Sub RS232RelaySend_2()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(RelaisBits1_2).ToString
        Config.SerialTimer2.Enabled = False
        If RelaisBits1_2 < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        Str = Hex(RelaisBits2_2).ToString
        If RelaisBits2_2 < &H10 Then
            NewString = NewString & "0" & Str
        Else
            NewString = NewString & Str
        End If
        ComBuffer = "I05030A00" & NewString
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 12
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a frame with one data byte, AudioBits, after a four-pair header. Example: LineIn and
    ''' Mic1 on give &amp;H05. Then 04 xor 03 xor 0B xor 00 = 0C, and 0C xor 05 = 09, which is
    ''' padded to 09, giving I04030B000509O.
    ''' </summary>
    Public Sub RS232AudioSend()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(AudioBits).ToString
        Config.SerialTimer.Enabled = False
        If AudioBits < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        ComBuffer = "I04030B00" & NewString
        ' With one data byte the frame body is 11 characters, so the loop bound is 10: pairs at
        ' positions 2 to 10, five bytes in total.
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 10
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as RS232AudioSend, but for port 2, AudioBits_2 and SerialTimer2.
    ''' </summary>
    Public Sub RS232AudioSend_2()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(AudioBits_2).ToString
        Config.SerialTimer2.Enabled = False
        If AudioBits_2 < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        ComBuffer = "I04030B00" & NewString
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 10
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Same frame shape as the audio frame with a different header pair, carrying LedBits. Example:
    ''' only Talk LED 1 on gives &amp;H04. Then 04 xor 03 xor 0C xor 00 = 0B, and 0B xor 04 = 0F,
    ''' giving the frame I04030C00040FO.
    ''' </summary>
    Public Sub RS232LedsSend()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        If Config.SerialPort1.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(LedBits).ToString
        Config.SerialTimer.Enabled = False
        If LedBits < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        ComBuffer = "I04030C00" & NewString
        ' The header and one data pair span positions 2 to 11, so the loop again stops after index
        ' 10.
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 10
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort1.Write(ComBuffer)
        Config.SerialTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Port 2 LED frame built from LedBits_2, written to SerialPort2 with SerialTimer2 paused
    ''' around the write.
    ''' </summary>
    Public Sub RS232LedsSend_2()
        Dim NewString As String
        Dim Sum As Byte = 0
        Dim Loopindex As Integer
        Dim Str As String = Nothing
        NewString = Str
        If Config.SerialPort2.IsOpen = False Then
            Exit Sub
        End If
        Str = Hex(LedBits_2).ToString
        Config.SerialTimer2.Enabled = False
        If LedBits_2 < &H10 Then
            NewString = "0" & Str
        Else
            NewString = Str
        End If
        ComBuffer = "I04030C00" & NewString
        Loopindex = 2
        Do
            Sum = Sum Xor Val("&H" & Mid$(ComBuffer, Loopindex, 2))
            Loopindex = Loopindex + 2
        Loop Until Loopindex > 10
        ' A checksum of zero becomes "0" followed by Hex(0), that is 00, so the frame length stays
        ' fixed.
        If Sum < &H10 Then ComBuffer = ComBuffer & "0"
        ComBuffer = ComBuffer & Hex(Sum).ToString & "O"
        Config.SerialPort2.Write(ComBuffer)
        Config.SerialTimer2.Enabled = True
    End Sub
End Class
