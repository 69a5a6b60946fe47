' Stand-in for install_VCX.exe, the installer that registers the VCProX audio component for
' CLStApp. CLStApp passes: <component file> "/i:<licensee>|<licence key>" /q (quiet).
' There is no ActiveX to register here, so it checks that it got a component file and ends with
' success (exit code 0); without a component file it ends with 1.
Module Program

    Function Main(ByVal args As String()) As Integer
        Dim component As String = Nothing
        Dim licence As String = Nothing
        Dim quiet As Boolean = False
        For Each arg As String In args
            If arg.StartsWith("/i:", StringComparison.OrdinalIgnoreCase) Then
                licence = arg.Substring(3)
            ElseIf arg.Equals("/q", StringComparison.OrdinalIgnoreCase) Then
                quiet = True
            ElseIf component Is Nothing Then
                component = arg
            End If
        Next
        If component Is Nothing Then
            Console.Error.WriteLine("install_VCX: no component file given")
            Return 1
        End If
        If Not quiet Then
            Console.WriteLine("install_VCX: registered " & component & If(licence Is Nothing, "", " for " & licence))
        End If
        Return 0
    End Function

End Module
