Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real forms the way a user's actions reach them: events raised on the controls
''' (so the forms' own Handles clauses run), message boxes answered and recorded. The programs'
''' forms live on one UI thread with a message loop (their timers tick there, and the default
''' form instances belong to that thread); OnUi runs test code on it.
''' </summary>
Public Module UI
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Title and text of every message box closed so far.</summary>
    Public Shown As New List(Of String)
    ''' <summary>The message boxes recorded in Shown.</summary>
    Private ReadOnly Answered As New HashSet(Of Form)
    ''' <summary>The answer given to the message boxes.</summary>
    Public Answer As DialogResult = DialogResult.OK

    Private Host As Form

    Private Sub Start()
        If Host IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False), failure As Exception = Nothing
        ' The test host lets an exception end a thread silently: the failure (the X display that
        ' could not be opened) is thrown here instead of leaving every test waiting.
        Dim t As New Thread(Sub()
                                Try
                                    Dim form As New Form, handle = form.Handle
                                    Dim closer As New System.Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler closer.Tick, Sub()
                                                                CloseMessageBoxes()
                                                                AnswerDialogs()
                                                            End Sub
                                    closer.Start()
                                    Host = form
                                Catch ex As Exception
                                    failure = ex
                                    Return
                                Finally
                                    ready.Set()
                                End Try
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
        If failure IsNot Nothing Then Throw New Exception("the UI thread did not start: " & failure.Message, failure)
    End Sub

    Private Sub CloseMessageBoxes()
        ' The list is process-wide: each thread closes only its own boxes, as a form may only be
        ' used from the thread that made it, and each box is recorded once. When another thread's
        ' form opened or closed while the list was read, the next tick looks again.
        Dim forms As List(Of Form)
        Try
            forms = Application.OpenForms.Cast(Of Form)().ToList()
        Catch ex As InvalidOperationException
            Return
        End Try
        For Each f As Form In forms
            If f.GetType().Name.Contains("MessageBox") AndAlso Not f.InvokeRequired Then
                SyncLock Shown
                    If Answered.Add(f) Then Shown.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                End SyncLock
                f.DialogResult = Answer
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Answers for the programs' own modal forms, in turn: {form type name, button name, On...
    ''' method}. When such a form is open and visible, its button gets the event (a left click).
    ''' </summary>
    Public ReadOnly Dialogs As New Queue(Of String())

    Private Sub AnswerDialogs()
        SyncLock Dialogs
            If Dialogs.Count = 0 Then Return
            Dim d = Dialogs.Peek()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If f.Visible AndAlso f.Modal AndAlso f.GetType().Name = d(0) Then
                    Dialogs.Dequeue()
                    Raise(Field(Of Control)(f, d(1)), d(2), New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                    Return
                End If
            Next
        End SyncLock
    End Sub

    ''' <summary>Queues answers for the programs' own dialogs: (form, button, On... method) each.</summary>
    Public Sub Reply(ParamArray answers()() As String)
        SyncLock Dialogs
            For Each a In answers
                Dialogs.Enqueue(a)
            Next
        End SyncLock
    End Sub

    ''' <summary>Runs an action on the UI thread and waits for it.</summary>
    Public Sub OnUi(action As Action)
        Start()
        If Not Host.InvokeRequired Then
            action()
            Return
        End If
        Dim failure As Exception = Nothing
        Dim done = Host.BeginInvoke(New MethodInvoker(Sub()
                                                          Try
                                                              action()
                                                          Catch ex As Exception
                                                              failure = ex
                                                          End Try
                                                      End Sub))
        ' A dialog nobody answers would hold the UI thread: the test fails instead of hanging.
        If Not done.AsyncWaitHandle.WaitOne(60000) Then Throw New TimeoutException("the UI thread is held (an unanswered dialog?)")
        If failure IsNot Nothing Then Throw New Exception("on the UI thread: " & failure.Message, failure)
    End Sub

    ''' <summary>Evaluates a function on the UI thread.</summary>
    Public Function OnUi(Of T)(f As Func(Of T)) As T
        Dim result As T
        OnUi(Sub() result = f())
        Return result
    End Function

    ''' <summary>Waits until a condition (read on the UI thread) holds; False after the timeout.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 30000) As Boolean
        Dim stopAt = Date.Now.AddMilliseconds(milliseconds)
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < stopAt
        Return False
    End Function

    ''' <summary>Lets the UI thread run its timers for a while.</summary>
    Public Sub Pause(milliseconds As Integer)
        Thread.Sleep(milliseconds)
        OnUi(Sub() Application.DoEvents())
    End Sub

    ''' <summary>A control or field of a form by name (designer controls are Friend).</summary>
    Public Function Field(Of T)(owner As Object, name As String) As T
        Dim type = If(TypeOf owner Is Type, CType(owner, Type), owner.GetType())
        Dim target = If(TypeOf owner Is Type, Nothing, owner)
        Dim f = type.GetField("_" & name, Flags)
        If f Is Nothing Then f = type.GetField(name, Flags)
        Return CType(f.GetValue(target), T)
    End Function

    ''' <summary>
    ''' Clicks target from the idle message loop, outside every tick (OnUi's call can land in a
    ''' tick's DoEvents, and a click there that opens a dialog waits until the tick has returned),
    ''' and waits until the click has returned.
    ''' </summary>
    Public Sub ClickWhenIdle(target As Object)
        Dim done As New ManualResetEvent(False), failure As Exception = Nothing
        Dim once As EventHandler = Nothing
        once = Sub()
                   RemoveHandler Application.Idle, once
                   Try
                       Raise(target, "OnClick")
                   Catch ex As Exception
                       failure = ex
                   Finally
                       done.Set()
                   End Try
               End Sub
        OnUi(Sub() AddHandler Application.Idle, once)
        If Not done.WaitOne(60000) Then Throw New TimeoutException("the click did not return (an unanswered dialog?)")
        If failure IsNot Nothing Then Throw New Exception("on the UI thread: " & failure.Message, failure)
    End Sub

    ''' <summary>Clicks target inside the next tick of timer, as a DoEvents there hands the click on.</summary>
    Public Sub ClickInsideTick(timer As System.Windows.Forms.Timer, target As Object)
        InsideTick(timer, Sub() Raise(target, "OnClick"))
    End Sub

    ''' <summary>Runs action once, inside the next tick of timer.</summary>
    Public Sub InsideTick(timer As System.Windows.Forms.Timer, action As Action)
        Dim once As EventHandler = Nothing
        once = Sub()
                   RemoveHandler timer.Tick, once
                   action()
               End Sub
        OnUi(Sub() AddHandler timer.Tick, once)
    End Sub

    ''' <summary>
    ''' Runs work on a pool thread, as a BackgroundWorker runs its DoWork; True when the work pumped
    ''' messages there (a message for a window of that thread then ran).
    ''' </summary>
    Public Function PumpsOnPoolThread(work As Action) As Tasks.Task(Of Boolean)
        Return Tasks.Task.Run(Function()
                                  Dim pumped = False, c As New Control, handle = c.Handle
                                  c.BeginInvoke(New MethodInvoker(Sub() pumped = True))
                                  work()
                                  c.Dispose()
                                  Return pumped
                              End Function)
    End Function

    ''' <summary>Raises an event on a control through its protected On... method.</summary>
    Public Sub Raise(target As Object, onMethod As String, Optional args As EventArgs = Nothing)
        target.GetType().GetMethod(onMethod, Flags).Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Calls a (private) member of an object.</summary>
    Public Function CallMember(owner As Object, name As String, ParamArray args() As Object) As Object
        Return owner.GetType().GetMethod(name, Flags).Invoke(owner, args)
    End Function

    ''' <summary>
    ''' Runs an action on the calling thread while message boxes are answered, and returns the
    ''' ones it showed.
    ''' </summary>
    Public Function Answering(action As Action) As List(Of String)
        Dim before As Integer = Shown.Count
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub() CloseMessageBoxes()
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return Shown.Skip(before).ToList()
    End Function
End Module
