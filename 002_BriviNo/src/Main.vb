' Defines the designer half of the Main window form: its control and component fields, the
' constructor that builds them and the Dispose override that releases them. The six audio fields
' hold fixed code strings and, like PlayaudioLoopFile, are public so other code can read or
' replace them. The constructor must run before any control field is used.
Imports System.Data.SqlClient
Imports System.Threading
Imports System.Drawing.Imaging
Imports AxVCPROXLib
Imports NAudio.Mixer
Imports NAudio.CoreAudioApi
Imports NAudio.Wave
Imports DataGridViewPercentageColumn
Imports System.Management

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Declarations"

    ''' <summary>
    ''' With no As clause, these fields are typed Object and hold their String literal, so any edit
    ''' must keep each character exactly.
    ''' </summary>
    Public AudioIntPC = "I0500030B00020FO"
    Public AudioIntLineIn = "I0500030B00010CO"
    Public AudioIntMic1 = "I0500030B000409O"
    Public AudioIntMic2 = "I0500030B000805O"
    Public AudioIntIpam = "I0500030B00101DO"
    Public AudioIntAllOff = "I0500030B00000DO"
    Public PlayaudioLoopFile As String

    Private SyncDay As Integer

#End Region

    ''' <summary>
    ''' InitializeComponent creates every control and attaches its handlers; until it runs, each
    ''' control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing a component throws.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched; components is Nothing when no container-owned components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new object to a
    ''' field moves its handlers to that object.
    ''' </summary>
    Friend WithEvents Loknm13 As System.Windows.Forms.TextBox
    Friend WithEvents Loknm14 As System.Windows.Forms.TextBox
    Friend WithEvents Loknm11 As System.Windows.Forms.TextBox
    Friend WithEvents Loknm15 As System.Windows.Forms.TextBox
    Friend WithEvents LokPic18 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic21 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic29 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic30 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic28 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic26 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic25 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic24 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic23 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic22 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic20 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic19 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic17 As System.Windows.Forms.PictureBox
    Friend WithEvents LokPic16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents OrganisatiePic As System.Windows.Forms.PictureBox
    Friend WithEvents CLLedOn2 As System.Windows.Forms.PictureBox
    Friend WithEvents ServerTXLedOn As System.Windows.Forms.PictureBox
    Friend WithEvents ServerRXLedOn As System.Windows.Forms.PictureBox
    Friend WithEvents CLLedOn3 As System.Windows.Forms.PictureBox
    Friend WithEvents CLLedOn4 As System.Windows.Forms.PictureBox
    Friend WithEvents CLLedOn1 As System.Windows.Forms.PictureBox
    Friend WithEvents ClientActivePicture As System.Windows.Forms.Button
    Friend WithEvents ServerDataPicture As System.Windows.Forms.Button
    Friend WithEvents SystemBusyPcture As System.Windows.Forms.Button
    Friend WithEvents DataLed As System.Windows.Forms.Button
    Friend WithEvents SyncStatusPicture As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so a slow handler blocks the window.
    ''' </summary>
    Friend WithEvents DblClickTimer As System.Windows.Forms.Timer
    Friend WithEvents InfoButton As System.Windows.Forms.Button
    Friend WithEvents CloseButon As System.Windows.Forms.Button
    Friend WithEvents ServerTXTimer As System.Windows.Forms.Timer
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' DoWork runs off the UI thread, so controls should be updated from ProgressChanged or
    ''' RunWorkerCompleted.
    ''' </summary>
    Friend WithEvents NextLTBackground As System.ComponentModel.BackgroundWorker
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon

End Class
