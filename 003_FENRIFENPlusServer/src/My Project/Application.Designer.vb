Namespace My
    ' Start of the program: My.Application creates Config as its default instance.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.FENRIFEN_Plus_Server.Config
        End Sub
    End Class
End Namespace
