Imports System
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports System.Timers
Imports System.ComponentModel
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the non-visual components added with a container. Disposing the container disposes
    ''' each of them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Same threading and IsBusy rules as CallBackgroundWorker.
    ''' </summary>
    Friend WithEvents BhvBackgroundWorker As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Dim at class level makes this field Private. It starts as Nothing: the &amp; operator treats
    ''' Nothing as an empty string, but calling a String member such as Length before the first
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Dim ReceiveBuffer As String
    ''' <summary>
    ''' Same Nothing rule as ReceiveBuffer. The two buffers are independent of each other.
    ''' </summary>
    Dim ReceiveBuffer2 As String
    ''' <summary>
    ''' Same Nothing rule as ReceiveBuffer.
    ''' </summary>
    Dim ComBuffer As String
    ''' <summary>
    ''' Starts at 0, which is also a valid grid row index, so 0 cannot stand for "no row".
    ''' </summary>
    Dim VolumeCurRow As Integer
    ''' <summary>
    ''' Same rule as VolumeCurRow.
    ''' </summary>
    Dim VolumeOtherCurRow As Integer
    ''' <summary>
    ''' Starts False when the form is created.
    ''' </summary>
    Dim EscFlag As Boolean
    ''' <summary>
    ''' Nothing until first assigned, so any reader must check for Nothing before indexing.
    ''' </summary>
    Dim LTDagClipbord As String()           'Om dagen in te kopieren
    ''' <summary>
    ''' Milliseconds SendTCPClient/SendTCPClient2 wait for the connect. Public, so any code holding a
    ''' reference to this form can read or change it.
    ''' </summary>
    Public ConnectTimeout As Integer = 1000

    Public LTChanged As Boolean                         'Wordt true als er wijzigingen zijn aangebracht
    ''' <summary>
    ''' This flag and the three below start False, like LTChanged, so a new form records no unsaved
    ''' changes. Each is Public, so any code holding the form can set or clear it.
    ''' </summary>
    Public ABChanged As Boolean
    Public ClientChanged As Boolean
    Public UsersChanged As Boolean
    Public GroupsChanged As Boolean

    ''' <summary>
    ''' Public and starts at 0 until something assigns it.
    ''' </summary>
    Public StilAlarmInput As Integer
End Class
