''' <summary>
''' A modal picker with eight numbered buttons and an Exit button. Each button stores its own label
''' in Tag and closes the form, so the caller shows it with ShowDialog and then reads Tag. On load,
''' only the buttons up to the count in Config.MaxLT are enabled.
''' </summary>
Public Class LTchoice


    Private Sub LT1Button_Click(sender As System.Object, e As System.EventArgs) Handles LT1Button.Click
        ' A closed modal dialog stays alive, so the caller can read Tag.
        Me.Tag = "LT1"
        Me.Close()
    End Sub

    Private Sub LT2Button_Click(sender As System.Object, e As System.EventArgs) Handles LT2Button.Click
        Me.Tag = "LT2"
        Me.Close()
    End Sub

    Private Sub LT3Button_Click(sender As System.Object, e As System.EventArgs) Handles LT3Button.Click
        Me.Tag = "LT3"
        Me.Close()
    End Sub

    Private Sub LT4Button_Click(sender As System.Object, e As System.EventArgs) Handles LT4Button.Click
        Me.Tag = "LT4"
        Me.Close()
    End Sub

    Private Sub LT5Button_Click(sender As System.Object, e As System.EventArgs) Handles LT5Button.Click
        Me.Tag = "LT5"
        Me.Close()
    End Sub

    Private Sub LT6Button_Click(sender As System.Object, e As System.EventArgs) Handles LT6Button.Click
        Me.Tag = "LT6"
        Me.Close()
    End Sub

    Private Sub LT7Button_Click(sender As System.Object, e As System.EventArgs) Handles LT7Button.Click
        Me.Tag = "LT7"
        Me.Close()
    End Sub

    Private Sub LT8Button_Click(sender As System.Object, e As System.EventArgs) Handles LT8Button.Click
        Me.Tag = "LT8"
        Me.Close()
    End Sub


    Private Sub ExitButton_Click(sender As System.Object, e As System.EventArgs) Handles ExitButton.Click
        ' "Exit" lets the caller tell a cancel apart from a choice; closing by the window's close
        ' box leaves Tag unchanged.
        Me.Tag = "Exit"
        Me.Close()
    End Sub

    Private Sub LTchoice_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        For i = 1 To 8 Step 1
            ' Val reads the leading number of the text, so "3" enables LT1 to LT3 and disables LT4
            ' to LT8, while non-numeric text gives 0 and disables all eight.
            If i <= Val(Config.MaxLT.Text) Then
                ' The name lookup needs each button to sit directly on the form under the exact
                ' name LTnButton.
                Controls("LT" + i.ToString() + "Button").Enabled = True
            Else
                Controls("LT" + i.ToString() + "Button").Enabled = False
            End If
        Next
    End Sub
End Class
