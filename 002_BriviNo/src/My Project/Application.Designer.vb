Namespace My
    ' Start of the program: My.Application creates Main as its default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.BriviNo.Main
        End Sub
    End Class
End Namespace
