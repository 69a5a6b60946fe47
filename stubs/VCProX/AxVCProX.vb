' Stand-in for the ActiveX wrappers of the VCProX audio component (namespace AxVCProX): the ip
' client, wave-in device, wave codec device and volume control that BriviNo's and the server's
' Config forms hold. ActiveX cannot be hosted here, so they are plain Windows Forms controls that
' keep what the code sets; the designer lines (OcxState, BeginInit/EndInit) work on them as before.
' There is no capture device or mixer behind them: no wave-in devices and no mixers are listed.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports VCProX

Namespace AxVCProX

    ''' <summary>What the four controls share with an ActiveX wrapper: OcxState, ISupportInitialize
    ''' and GetOcx, which gives the object that implements the component's interfaces.</summary>
    Public MustInherit Class AxvcproControl
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>Saved control state from the form's resources; kept as set.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The component object behind the control: the control itself.</summary>
        Public Function GetOcx() As Object
            Return Me
        End Function
    End Class

    ''' <summary>Streams the audio it consumes to Host:Port.</summary>
    Public Class AxvcproIpClientX
        Inherits AxvcproControl
        Implements IvcproConsumer

        Public Property Proto As Integer
        Public Property Port As String
        Public Property Host As String
        Public Property Active As Boolean
        Public Property StreamingMode As unaStreamingMode
    End Class

    ''' <summary>Captures audio from wave-in device DeviceId and provides it to its consumers.</summary>
    Public Class AxvcproWaveInDeviceX
        Inherits AxvcproControl
        Implements IvcproProvider

        Private ReadOnly consumers As New List(Of IvcproConsumer)
        ' Capture devices of this PC; the stand-in has none.
        Private ReadOnly deviceNames As New List(Of String)

        Public Property DeviceId As Integer
        Public Property PcmSamplesPerSec As Integer
        Public Property Active As Boolean

        Public Function GetDeviceCount() As Integer
            Return deviceNames.Count
        End Function

        Public Function GetDeviceName(ByVal index As Integer) As String
            Return deviceNames(index)
        End Function

        Public Sub AddConsumer(ByVal consumer As IvcproConsumer) Implements IvcproProvider.AddConsumer
            consumers.Add(consumer)
        End Sub
    End Class

    ''' <summary>Encodes the audio it consumes (FormatTag, rate, channels) and provides it on.</summary>
    Public Class AxvcproWaveCodecDeviceX
        Inherits AxvcproControl
        Implements IvcproProvider, IvcproConsumer

        Private ReadOnly consumers As New List(Of IvcproConsumer)

        Public Property PcmSamplesPerSec As Integer
        Public Property FormatTag As Integer
        Public Property PcmNumChannels As Integer

        Public Sub AddConsumer(ByVal consumer As IvcproConsumer) Implements IvcproProvider.AddConsumer
            consumers.Add(consumer)
        End Sub
    End Class

    ''' <summary>Play volumes per destination and the PC's mixers.</summary>
    Public Class AxvcproVolumeControlX
        Inherits AxvcproControl
        Implements IvcproVolumeControl2X

        ' Read and set from the forms' background workers as well as the UI thread.
        Private ReadOnly volumes As New Dictionary(Of vcPlayDest, Integer)
        ' Mixers of this PC; the stand-in has none.
        Private ReadOnly mixerNames As New List(Of String)
        Private selectedMixer As Integer = -1

        ''' <summary>The volume last set for dest (0 before any is set).</summary>
        Public Function GetPlayVolume(ByVal dest As vcPlayDest) As Integer
            SyncLock volumes
                Dim value As Integer
                volumes.TryGetValue(dest, value)
                Return value
            End SyncLock
        End Function

        Public Sub SetPlayVolume(ByVal dest As vcPlayDest, ByVal value As Integer)
            SyncLock volumes
                volumes(dest) = value
            End SyncLock
        End Sub

        Public Function GetMixerCount() As Integer Implements IvcproVolumeControl2X.GetMixerCount
            Return mixerNames.Count
        End Function

        Public Sub SelectMixer(ByVal index As Integer) Implements IvcproVolumeControl2X.SelectMixer
            selectedMixer = index
        End Sub

        ''' <summary>Without mixer lines the selected mixer has no line: -1.</summary>
        Public Function GetLineIndex(ByVal playback As Boolean) As Integer Implements IvcproVolumeControl2X.GetLineIndex
            Return -1
        End Function

        Public Function GetMixerName() As String Implements IvcproVolumeControl2X.GetMixerName
            Return mixerNames(selectedMixer)
        End Function
    End Class

End Namespace
