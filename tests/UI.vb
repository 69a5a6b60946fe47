Imports System.Reflection

''' <summary>
''' Drives the real forms the way a user's actions reach them: events raised on the controls
''' (so the forms' own Handles clauses run), message boxes answered and counted.
''' </summary>
Module UI
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Titles and texts of the message boxes closed by the last Answering call.</summary>
    Public Shown As New List(Of String)

    ''' <summary>A control or field of a form by name (designer controls are Friend).</summary>
    Public Function Field(Of T)(owner As Object, name As String) As T
        Dim f = owner.GetType().GetField("_" & name, Flags)
        If f Is Nothing Then f = owner.GetType().GetField(name, Flags)
        Return CType(f.GetValue(owner), T)
    End Function

    ''' <summary>Raises an event on a control through its protected On... method.</summary>
    Public Sub Raise(target As Object, onMethod As String, Optional args As EventArgs = Nothing)
        target.GetType().GetMethod(onMethod, Flags).Invoke(target, New Object() {If(args, EventArgs.Empty)})
    End Sub

    ''' <summary>Calls a (private) member of a form.</summary>
    Public Function CallMember(owner As Object, name As String, ParamArray args() As Object) As Object
        Return owner.GetType().GetMethod(name, Flags).Invoke(owner, args)
    End Function

    ''' <summary>
    ''' Runs an action while a timer closes every message box that opens with the given
    ''' answer, and records its text in Shown.
    ''' </summary>
    Public Sub Answering(action As Action, Optional button As DialogResult = DialogResult.OK)
        Shown.Clear()
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       Shown.Add(f.Text & ": " & CStr(f.GetType().GetField("msgbox_text", Flags).GetValue(f)))
                                       f.DialogResult = button
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub
End Module
