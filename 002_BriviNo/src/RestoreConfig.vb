Public Class RestoreConfig
    ''' <summary>
    ''' Counts the ticked boxes among the nine restore options, giving 0 to 9. It reads Checked
    ''' only, so a box disabled at load still counts if it is ticked. Both the OK button and the
    ''' shared CheckedChanged handler treat a zero result as "nothing chosen".
    ''' </summary>
    Private Function CheckCount() As Integer
        Dim Total As Integer = 0
        If LokalenCheck.Checked = True Then
            Total += 1
        End If
        If ClientsCheck.Checked = True Then
            Total += 1
        End If
        If ConfigCheck.Checked = True Then
            Total += 1
        End If
        If InputsCheck.Checked = True Then
            Total += 1
        End If
        If LestijdenCheck.Checked = True Then
            Total += 1
        End If
        If CallGrpCheck.Checked = True Then
            Total += 1
        End If
        If LocalCheck.Checked = True Then
            Total += 1
        End If
        If UsersCheck.Checked = True Then
            Total += 1
        End If
        If AudioStreamingCheck.Checked = True Then
            Total += 1
        End If
        Return Total
    End Function

    ''' <summary>
    ''' OK only closes the dialog (a closed modal dialog is not disposed), leaving Tag unset and the
    ''' ticks readable by the caller. An empty selection shows a message and keeps the dialog open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' This check is still needed because Button1 is only enabled or disabled after some box
        ' changes. Until the first tick, its state is whatever it was set to beforehand.
        If CheckCount() = 0 Then
            MsgBox("Er moet minimaal 1 item aangevinkt zijn")
        Else
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The caller can tell cancel apart from OK by this marker, since OK leaves Tag untouched.
        Me.Tag = "NoRestore"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enables each box from RestorePattern entries 1 to 9, in the same order CheckCount uses;
    ''' entry 0 is not read. Disabling a box does not untick it.
    ''' </summary>
    Private Sub RestoreConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For example, if RestorePattern(3) is False, ConfigCheck is greyed out and the user
        ' cannot change it.
        If RestorePattern(1) = True Then
            LokalenCheck.Enabled = True
        Else
            LokalenCheck.Enabled = False
        End If
        If RestorePattern(2) = True Then
            ClientsCheck.Enabled = True
        Else
            ClientsCheck.Enabled = False
        End If
        If RestorePattern(3) = True Then
            ConfigCheck.Enabled = True
        Else
            ConfigCheck.Enabled = False
        End If
        If RestorePattern(4) = True Then
            InputsCheck.Enabled = True
        Else
            InputsCheck.Enabled = False
        End If
        If RestorePattern(5) = True Then
            LestijdenCheck.Enabled = True
        Else
            LestijdenCheck.Enabled = False
        End If
        If RestorePattern(6) = True Then
            CallGrpCheck.Enabled = True
        Else
            CallGrpCheck.Enabled = False
        End If
        If RestorePattern(7) = True Then
            LocalCheck.Enabled = True
        Else
            LocalCheck.Enabled = False
        End If
        If RestorePattern(8) = True Then
            UsersCheck.Enabled = True
        Else
            UsersCheck.Enabled = False
        End If
        If RestorePattern(9) = True Then
            AudioStreamingCheck.Enabled = True
        Else
            AudioStreamingCheck.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all nine boxes, so any tick change recounts them all. If every box is
    ''' unticked, Button1 is disabled.
    ''' </summary>
    Private Sub MicInputsCheck_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InputsCheck.CheckedChanged, LocalCheck.CheckedChanged, LokalenCheck.CheckedChanged, LestijdenCheck.CheckedChanged, ConfigCheck.CheckedChanged, CallGrpCheck.CheckedChanged, ClientsCheck.CheckedChanged, AudioStreamingCheck.CheckedChanged, UsersCheck.CheckedChanged
        If CheckCount() = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub
End Class
