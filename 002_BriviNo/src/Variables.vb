' Holds program-wide state as public fields of a module, so every part of the program reads and
' writes the same flags, buffers, bit masks, arrays and queues without passing them as arguments.
' The fields have no access control and live for the whole run. Values set by one routine are what
' any later routine sees.
Imports System.Timers

Public Module Variables

    Public MainBlink As Boolean
    Public DataDir As String
    Public CountDownTime As Long
    Public MeClient As Int32
    Public SystemBusy As Boolean
    Public PasswordUser As String
    Public Int1Active As Boolean
    Public Int2Active As Boolean
    Public CardStatus1 As String
    Public CardStatus2 As String
    Public CurrentIP As String
    Public DemoMode As Boolean
    Public MicDtrEnabled As Boolean
    Public MicRtsEnabled As Boolean
    Public VisibleRows As New List(Of String)
    Public VisibleRowIndex As New List(Of Integer)
    Public ToonDescription As New List(Of String)
    ''' <summary>
    ''' A VB array bound is the upper index, so this holds nine flags, indices 0 through 8.
    ''' </summary>
    Public GroupsActive(8) As Boolean
    Public MicButtonDown As Boolean
    Public MusicOn As Boolean
    Public CallOn As Boolean
    Public CalamiteitenOn As Boolean
    Public AlarmOn As Boolean
    Public LestijdOn As Boolean
    Public BhvOn As Boolean
    Public LTPlayList(8) As String

    ''' <summary>
    ''' These non-generic queues store items as Object, so a consumer must cast each dequeued item
    ''' back to the type the producer enqueued.
    ''' </summary>
    Public NetwStringQueue As New Queue
    Public ReceiveQueue As New Queue
    Public ReceiveQueue2 As New Queue
    Public MessageQueue As New Queue

    Public CurrentBhv As Int32
    Public LestijdCancel As Boolean
    Public PreToneActive As Boolean
    Public CalPreToneActive As Boolean
    Public ConfigFout1 As Boolean
    Public ConfigFout2 As Boolean
    ''' <summary>
    ''' Starts True, unlike the other flags, so code can tell it is running before this is cleared.
    ''' </summary>
    Public StartupFlag As Boolean = True
    Public PINOK As Boolean
    Public PINTXT As String
    Public LicenseActivated As Boolean
    Public LicentieCode As String
    Public LastBackupDir As String
    Public SoundCardList As New List(Of String)
    Public InterfaceType As String

    ''' <summary>
    ''' Each Byte packs eight on/off bits; a bit is tested with And, e.g. a value of 9 has bits 0
    ''' and 3 set, since 9 And 8 is not 0.
    ''' </summary>
    Public RelaisBits1 As Byte = 0
    Public RelaisBits2 As Byte = 0
    Public RelaisBits1_2 As Byte = 0
    Public RelaisBits2_2 As Byte = 0
    Public LedBits As Byte = 0
    Public AudioBits As Byte = 0
    Public InputBits1 As Byte = 0
    Public InputBits2 As Byte = 0
    Public InputBits1_2 As Byte = 0
    Public InputBits2_2 As Byte = 0
    Public LedBits_2 As Byte = 0
    Public AudioBits_2 As Byte = 0

    Public LTBlockedToday As Boolean
    ''' <summary>
    ''' Three-dimensional with bounds 8, 9 and 101, giving 9 × 10 × 102 = 9180 string slots, all
    ''' Nothing until assigned.
    ''' </summary>
    Public LTGrp(8, 9, 101) As String
    Public statusTimerVariable As Int32 = 2
    Public StatusTimer1 As Int32 = 0
    Public StatusTimer2 As Int32 = 0
    Public GreenBlink As Boolean = False
    Public StillSending As Boolean = False
    Public StilReceiving As Boolean = False
    Public MicButtonQueue As New Queue
    Public AlarmCancel As Boolean = False
    Public CallCancel As Boolean = False
    Public CalamiteitenCancel As Boolean = False
    Public BhvCancel As Boolean = False
    Public ServerVersion As String
    ''' <summary>
    ''' Declared without As, so each of the five elements (0 to 4) is of type Object.
    ''' </summary>
    Public MusicButtonLocatie(4)
    Public AlarmButtonLocatie(4)
    Public CallButtonLocatie(4)
    Public DisconButtonLocatie(4)
    Public ConfigButtonLocatie(4)
    Public InfoButtonLocatie(4)
    Public DeselectButtonLocatie(4)
    Public CloseButtonLocatie(4)
    Public StilAlarmActive As Boolean
    Public SendFault As Boolean
    ''' <summary>
    ''' Bounds 2, 15 and 9 give 3 × 16 × 10 = 480 Boolean flags.
    ''' </summary>
    Public RelayBits(2, 15, 9) As Boolean
    Public RelayBytes1(15) As Int32
    Public RestorePattern(10) As Boolean

    Public Receiving As Boolean = False
    Public ThisFormClosing As Boolean = False
    Public ServerSoundcardTxt As String
    Public ClientSoundcardTxt As String

    ' Server state: interface inputs, running announcements, queues to the interfaces, watchdog.
    Public InputMask As String
    Public InputMask2 As String
    Public InputsInt1_NO_NC_Mask As String
    Public InputsInt2_NO_NC_Mask As String
    ''' <summary>
    ''' Seventeen entries, indices 0 through 16.
    ''' </summary>
    Public InputChanged1(16) As Boolean
    Public InputChanged2(16) As Boolean
    Public MusicOnBuf1 As String = ""
    Public MusicOnBuf2 As String = ""
    Public StilAlarmOn As Boolean
    Public CalAlarmOn As Boolean
    Public BHVAlarmOn As Boolean
    Public LTOn As Boolean
    Public PCCallOn As Boolean
    ''' <summary>
    ''' Starts at -1 instead of the Integer default 0, so a check can tell it apart from a value of
    ''' 0.
    ''' </summary>
    Public ClientCall As Integer = -1
    Public CallBuffer As String
    Public CalamiteitenBuffer As String
    Public ClientActiveTimer(3) As Integer
    Public Ser1Queue As New Queue
    Public Ser2Queue As New Queue
    Public SendToAllBusy As Boolean
    Public WatchdogCounter1 As Integer
    Public WatchdogCounter2 As Integer
    Public WatchdogCounter3 As Integer
    Public WatchdogBlock As Boolean
    Public StartSelftestPeriod As Boolean
    ''' <summary>
    ''' Holds Date.MinValue until assigned.
    ''' </summary>
    Public DCFTimeDate As Date
    Public MinuteChange As String
    Public SoundCardCount As Integer
    Public ComportCount As Integer
    Public AllComPorts As String
    Public ManualLT As Boolean
    ''' <summary>
    ''' A new DataTable with no columns or rows until code fills it.
    ''' </summary>
    Public HolydayTable As New DataTable
    Public CurrentNTP As String
End Module
