' Declares part of the Config Windows Forms form: three combo boxes with their labels, private
' string buffers, row counters, sync day and minute fields, a public loop-file path, and constant
' character sets with hyphenated layouts kept under the validation heading.
Imports Microsoft.Win32
Imports NAudio.Wave
Imports System.Management
Imports System.Threading
Imports System.Net.Sockets
Imports System.Timers
Imports System.IO
Imports System.IO.Path
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MaxLT As System.Windows.Forms.ComboBox
    Friend WithEvents MaxGrp As System.Windows.Forms.ComboBox
    Friend WithEvents MaxAB As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label

    ' Flags/Vars
    Private ReceiveBuffer As String
    Private ReceiveBuffer2 As String
    Private ComBuffer As String
    Private VolumeCurRow As Integer
    Private VolumeOtherCurRow As Integer
    Private SyncDay As Integer
    Private SyncDayBlocked As Integer
    Private SyncMinute As Integer
    Private OldMinute As Integer

    Public PlayaudioLoopFile As String

    '*************************************************************************************
    'Validation 
    Private Const VALID_CHARACTERS As String = "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ"
    ''' <summary>
    ''' Twenty &amp; positions in five groups of four, split by hyphens.
    ''' </summary>
    Private Const DEFAULT_FORMAT As String = "&&&&-&&&&-&&&&-&&&&-&&&&"

    Private Const VALID_NUMMERIC As String = "0123456789"
    ''' <summary>
    ''' Seven hyphen-separated groups of four, 28 positions.
    ''' </summary>
    Private Const NUMMERIC_FORMAT As String = "&&&&-&&&&-&&&&-&&&&-&&&&-&&&&-&&&&"
    ''' <summary>
    ''' Five groups of five, 25 positions.
    ''' </summary>
    Private Const ACTIVATION_FORMAT As String = "&&&&&-&&&&&-&&&&&-&&&&&-&&&&&"

    ''' <summary>
    ''' Two groups of four, 8 positions.
    ''' </summary>
    Private Const NUMMERICCHK_FORMAT As String = "&&&&-&&&&"


End Class
