''' <summary>
''' Each of the three buttons stores its answer, "Nee", "Ja" or "Ok", in the form's Tag on mouse
''' down and closes the form, so the caller reads the choice from Tag.
''' </summary>
Public Class MessBox

  Private Sub NoButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NoButton.MouseDown
    Me.Tag = "Nee"
    Close()
  End Sub

  Private Sub JaButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles JaButton.MouseDown
    Me.Tag = "Ja"
    Close()
  End Sub

  Private Sub OkButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OkButton.MouseDown
    Me.Tag = "Ok"
    Close()
  End Sub


End Class
