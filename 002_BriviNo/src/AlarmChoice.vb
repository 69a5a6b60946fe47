''' <summary>
''' Each button stores its choice in Tag and closes the dialog; a closed modal dialog is not
''' disposed, so Tag stays readable afterwards (closing, not hiding, also lets Mono enable the main
''' window again). "Exit" marks a cancel, separate from the four alarm values.
''' </summary>
Public Class AlarmChoice
    Private Sub BHV1Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BHV1Button.Click
        Me.Tag = "Bhv1"
        Me.Close()
    End Sub

    Private Sub BHV2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BHV2Button.Click
        Me.Tag = "Bhv2"
        Me.Close()
    End Sub

    Private Sub BHV3Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BHV3Button.Click
        Me.Tag = "Bhv3"
        Me.Close()
    End Sub

    Private Sub OnruimingButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnruimingButton.Click
        Me.Tag = "Ontruiming"
        Me.Close()
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Tag = "Exit"
        Me.Close()
    End Sub
End Class
