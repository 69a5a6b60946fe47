''' <summary>
''' Under Mono a timer fires no tick while its last tick has not returned. A click handled by
''' Application.DoEvents inside a tick (the send loops, a tick's own DoEvents) that opens a modal
''' dialog would stop that timer while the dialog is open: the client's keep-alive, the server's
''' bells and watchdog counters. Such a click is handled again once the message loop is idle;
''' DoEvents raises no Idle, so that is outside every tick.
''' </summary>
Public Module TimerTicks

    ''' <summary>True while a click waits for the idle message loop.</summary>
    Private Waiting As Boolean

    ''' <summary>
    ''' True when called inside a timer's tick; Click then runs again with the same arguments once
    ''' the application is idle. A further click while one waits is dropped, as a window that is
    ''' about to show a dialog takes no second click: run later, it would open that dialog again.
    ''' </summary>
    Public Function ClickedInTick(ByVal Click As EventHandler, ByVal sender As Object, ByVal e As EventArgs) As Boolean
        If Not New StackTrace().GetFrames().Any(Function(Frame) Frame.GetMethod().DeclaringType Is GetType(System.Windows.Forms.Timer)) Then Return False
        If Waiting Then Return True
        Waiting = True
        Dim Later As EventHandler = Nothing
        Later = Sub()
                    RemoveHandler Application.Idle, Later
                    Waiting = False
                    Click(sender, e)
                End Sub
        AddHandler Application.Idle, Later
        Return True
    End Function

    ''' <summary>
    ''' Application.DoEvents on the UI thread; on a worker's (thread pool) thread nothing, as on
    ''' Windows for a thread without windows. Under Mono DoEvents there pumps the one X11
    ''' connection and can take an event that the UI thread waits for: both then wait for ever.
    ''' </summary>
    Public Sub DoEventsOnUi()
        If Not Threading.Thread.CurrentThread.IsThreadPoolThread Then Application.DoEvents()
    End Sub

End Module
