Public NotInheritable Class About
    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim applicationTitle As String
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        SetText()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        Me.Close()
    End Sub
    Private Sub SetText()
        Dim s As String = ""
        Dim src As New Bitmap(InfoPicture.Width, 315)
        Dim start As Single = 150
        Dim tekeningen As Graphics = Graphics.FromImage(src)
        Dim letterType As Font = New Font("Arial", 12, FontStyle.Regular)
        Dim letterCol As SolidBrush = New SolidBrush(Color.Black)
        Dim letterColShaddow As SolidBrush = New SolidBrush(Color.LightGray)
        Dim X As Single = 0
        InfoPicture.Image = src

        tekeningen.DrawString("FENRIFEN Plus", letterType, letterColShaddow, 26, start + 1)
        tekeningen.DrawString("FENRIFEN Plus", letterType, letterCol, 25, start)
        start += 25
        tekeningen.DrawString("Server V" & ServerVersion, letterType, letterColShaddow, 26, start + 1)
        tekeningen.DrawString("Server V" & ServerVersion, letterType, letterCol, 25, start)
        ' The client version shares the server row, shifted to x 210, and comes from the assembly
        ' version.
        tekeningen.DrawString(String.Format("Client V{0}", My.Application.Info.Version.ToString()), letterType, letterColShaddow, 211, start + 1)
        tekeningen.DrawString(String.Format("Client V{0}", My.Application.Info.Version.ToString()), letterType, letterCol, 210, start)
        start += 25
        tekeningen.DrawString(My.Application.Info.Copyright, letterType, letterColShaddow, 26, start + 1)
        tekeningen.DrawString(My.Application.Info.Copyright, letterType, letterCol, 25, start)

        start += 25
        tekeningen.DrawString("Interface type: " & InterfaceType, letterType, letterColShaddow, 26, start + 1)
        tekeningen.DrawString("Interface type: " & InterfaceType, letterType, letterCol, 25, start)
        start += 25

        s = LicentieCode

        ' An empty LicentieCode prints a fallback text in a smaller 9 point font instead of the 10
        ' point serial.
        If s <> "" Then
            tekeningen.DrawString("S/N: " & s, New Font("Arial", 10, FontStyle.Regular), letterColShaddow, 26, start + 1)
            tekeningen.DrawString("S/N: " & s, New Font("Arial", 10, FontStyle.Regular), letterCol, 25, start)
        Else
            tekeningen.DrawString("S/N: Niet gevonden", New Font("Arial", 9, FontStyle.Regular), letterColShaddow, 26, start + 1)
            tekeningen.DrawString("S/N: Niet gevonden", New Font("Arial", 9, FontStyle.Regular), letterCol, 25, start)
        End If

        start += 23
        ' Activation is shown in dark green and its absence in red; both keep the gray shadow.
        If LicenseActivated Then
            tekeningen.DrawString("Licentie geactiveerd", New Font("Arial", 11, FontStyle.Regular), New SolidBrush(Color.LightGray), 26, start + 1)
            tekeningen.DrawString("Licentie geactiveerd", New Font("Arial", 11, FontStyle.Regular), New SolidBrush(Color.DarkGreen), 25, start)
        Else
            tekeningen.DrawString("Licentie niet geactiveerd", New Font("Arial", 11, FontStyle.Regular), New SolidBrush(Color.LightGray), 26, start + 1)
            tekeningen.DrawString("Licentie niet geactiveerd", New Font("Arial", 11, FontStyle.Regular), New SolidBrush(Color.Red), 25, start)
        End If
        InfoPicture.Image = src
    End Sub

End Class
