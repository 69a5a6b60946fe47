' Holds state for the Config form: flags, microphone LED states, fixed audio command strings and
' hardware identifiers, plus construction and disposal. Field initializers, including the CPU and
' disk serial lookups, run when an instance is created, before the constructor calls
' InitializeComponent.
Imports System.ComponentModel.Design
Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.ComponentModel

Partial Public Class Config
    Inherits System.Windows.Forms.Form

    Dim EscFlag As Boolean = False

    Dim LTDagClipbord(0) As String

    Dim NTPTime As New DateTime
    Dim FirstGetStatus1 As Boolean = True
    Dim FirstGetStatus2 As Boolean = True

    ''' <summary>
    ''' VB array bounds give the upper index, so this holds 243 flags, indexed 0 through 242.
    ''' </summary>
    Dim InpOmroepCheck(242) As Boolean
    Dim LTInput As Integer = -1

    Public MicCall As Integer = -1
    Public MicLed1On As Boolean = False
    Public MicLed2On As Boolean = False
    Public MicLed3On As Boolean = False
    Public MicLed4On As Boolean = False

    Public Reset1Done As Integer = 0
    Public Reset2Done As Integer = 0
    Public AudioIntPC = "I0500030B00020FO"
    Public AudioIntLineIn = "I0500030B00010CO"
    Public AudioIntMic1 = "I0500030B000409O"
    Public AudioIntMic2 = "I0500030B000805O"
    Public AudioIntIpam = "I0500030B00101DO"
    Public AudioIntAllOff = "I0500030B00000DO"
    Public PlayAudio2Loop As Boolean = False

    Private CPUserial As String = GetCPUId()
    Private HDserial As String = GetHDSerial()
    Private AppNaam As String = "SHP8PLUS2718179"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form always disposes, even if disposing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
