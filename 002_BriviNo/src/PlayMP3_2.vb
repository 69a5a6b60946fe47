' The PlayMP3_2 module: the second mp3 player, used for the looped alarm and
' input sounds so that they can run beside a tone of PlayMP3. The worker code is PlayMP3's.
Imports System.ComponentModel

Public Module PlayMP3_2

    Public MP3BackgroundWorker_2 As BackgroundWorker

    Public Sub InitializeBackgroundWorker_2()
        MP3BackgroundWorker_2 = NewMP3Worker()
    End Sub

    Public Sub PlayerMP3_2(ByVal File As String, ByVal SoundCard As Integer, ByVal Volume As Single, ByVal PlayLoop As Boolean)
        StartMP3Worker(MP3BackgroundWorker_2, File, SoundCard, Volume, PlayLoop)
    End Sub

    Public Sub PlayerMP3Stop_2()
        MP3BackgroundWorker_2.CancelAsync()
    End Sub

End Module
