' Stand-in for the VCProX audio component's type library (namespace VCProX): the enumerations and
' interfaces that BriviNo and the server use, written from their calls.
Namespace VCProX

    ''' <summary>Mixer destination whose play volume is read or set (GetPlayVolume/SetPlayVolume).</summary>
    Public Enum vcPlayDest
        vcWaveOut = 0
        Source = 1
        PLAYSYS = 2
    End Enum

    ''' <summary>How an ip client streams its audio.</summary>
    Public Enum unaStreamingMode
        smTCP = 0
    End Enum

    ''' <summary>A component that receives the audio of a provider.</summary>
    Public Interface IvcproConsumer
    End Interface

    ''' <summary>A component that hands its audio on to the consumers added to it.</summary>
    Public Interface IvcproProvider
        Sub AddConsumer(ByVal consumer As IvcproConsumer)
    End Interface

    ''' <summary>The mixers (sound cards) of the PC, as the volume control lists them.</summary>
    Public Interface IvcproVolumeControl2X
        Function GetMixerCount() As Integer
        Sub SelectMixer(ByVal index As Integer)
        ''' <summary>Index of the selected mixer's playback (True) or recording line; -1 when none.</summary>
        Function GetLineIndex(ByVal playback As Boolean) As Integer
        Function GetMixerName() As String
    End Interface

End Namespace
