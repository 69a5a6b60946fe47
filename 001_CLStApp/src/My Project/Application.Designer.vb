Namespace My
    ' Start of the program: My.Application creates MainAutoRun as its default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CLStApp.MainAutoRun
        End Sub
    End Class
End Namespace
