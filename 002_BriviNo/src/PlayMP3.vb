' The PlayMP3 module: plays one mp3 file (tones, pre-tones, previews) on a
' chosen sound card in its own BackgroundWorker, with NAudio. The looped alarm sound has its own
' player in PlayMP3_2, which shares the worker code below.
Imports System.ComponentModel
Imports System.Threading
Imports NAudio.Wave

Public Module PlayMP3

    ''' <summary>
    ''' Busy while a sound plays; callers poll IsBusy to wait for the end of a tone.
    ''' </summary>
    Public MP3BackgroundWorker As BackgroundWorker

    Public Sub InitializeBackgroundWorker()
        MP3BackgroundWorker = NewMP3Worker()
    End Sub

    ''' <summary>
    ''' Plays File on sound card SoundCard (the index in the sound card list; -1 is the default
    ''' card) at Volume (0 to 1). With PlayLoop the file repeats until PlayerMP3Stop.
    ''' </summary>
    Public Sub PlayerMP3(ByVal File As String, ByVal SoundCard As Integer, ByVal Volume As Single, ByVal PlayLoop As Boolean)
        StartMP3Worker(MP3BackgroundWorker, File, SoundCard, Volume, PlayLoop)
    End Sub

    Public Sub PlayerMP3Stop()
        MP3BackgroundWorker.CancelAsync()
    End Sub

    ' Shared by PlayMP3 and PlayMP3_2.

    Friend Function NewMP3Worker() As BackgroundWorker
        Dim Worker As New BackgroundWorker
        Worker.WorkerSupportsCancellation = True
        AddHandler Worker.DoWork, AddressOf MP3Worker_DoWork
        Return Worker
    End Function

    Friend Sub StartMP3Worker(ByVal Worker As BackgroundWorker, ByVal File As String, ByVal SoundCard As Integer, ByVal Volume As Single, ByVal PlayLoop As Boolean)
        ' A new sound replaces the one that is playing: stop it and wait until the worker is free
        ' (its end is reported through the message loop of the thread that started it). The
        ' cancel is repeated, as DoEvents may let another caller start a sound meanwhile.
        Do While Worker.IsBusy
            Worker.CancelAsync()
            DoEventsOnUi()
            Thread.Sleep(10)
        Loop
        Worker.RunWorkerAsync(New Object() {File, SoundCard, Volume, PlayLoop})
    End Sub

    Private Sub MP3Worker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Runs in the worker. An error (missing file, no sound device) ends the worker; the
        ' BackgroundWorker keeps it in RunWorkerCompleted's e.Error and IsBusy becomes False.
        Dim Worker As BackgroundWorker = DirectCast(sender, BackgroundWorker)
        Dim Args() As Object = DirectCast(e.Argument, Object())
        Dim PlayLoop As Boolean = CBool(Args(3))

        Using Reader As New AudioFileReader(CStr(Args(0))), Output As New WaveOutEvent()
            Reader.Volume = CSng(Args(2))
            Output.DeviceNumber = CInt(Args(1))
            Output.Init(Reader)
            Do
                Reader.Position = 0
                Output.Play()
                Do While Output.PlaybackState = PlaybackState.Playing
                    If Worker.CancellationPending Then
                        Output.Stop()
                        e.Cancel = True
                        Exit Sub
                    End If
                    Thread.Sleep(50)
                Loop
            Loop While PlayLoop And Not Worker.CancellationPending
        End Using
    End Sub

End Module
