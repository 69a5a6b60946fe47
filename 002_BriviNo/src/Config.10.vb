Partial Public Class Config
    ''' <summary>
    ''' Shows the Input1-16 columns of LokalenGrid for the inputs in use on the active interfaces.
    ''' </summary>
    Public Sub SetInputColumns()
        Int1InputsGrid_CellValueChanged(Nothing, Nothing)
        Int2InputsGrid_CellValueChanged(Nothing, Nothing)
    End Sub

    Public Sub SyncPicture_Click(sender As System.Object, e As System.EventArgs) Handles SyncPicture.Click, SyncDCFPicture.Click
        ' Asks the server for its time (NTP or DCF); the answer arrives as TimeString.
        ClockSync(MainServerIP.Text, MainServerPort.Text)
    End Sub

    Private Sub MaxAB_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MaxAB.SelectedIndexChanged
        ' Another room limit rebuilds the room rows as the start does, then the rows shown and the
        ' tiles; the room list is saved when the settings close.
        If StartupFlag = True Then Exit Sub
        Main.BuildABRows()
        ABChanged = True
        Main.ShowABRows()
        Main.SetLokDisplay()
    End Sub

    Public Sub MaxGrp_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MaxGrp.SelectedIndexChanged
        Dim x As Integer

        Try
            If StartupFlag = True Then Exit Sub
            For x = 1 To 15
                LokalenGrid.Columns("Group" & x.ToString).Visible = (x <= Val(MaxGrp.Text))
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub MaxLT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles MaxLT.SelectedIndexChanged
        Dim x As Integer

        Try
            If StartupFlag = True Then Exit Sub
            For x = 1 To 8
                LokalenGrid.Columns("LT" & x.ToString).Visible = (x <= Val(MaxLT.Text))
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The 28 slave checkboxes and the two interface radios decide which rooms are shown: rows,
    ''' input columns and tiles are rebuilt, except while the grids are being filled.
    ''' </summary>
    Private Sub CheckBoxInt_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxInt1_01.CheckedChanged, CheckBoxInt1_02.CheckedChanged, CheckBoxInt1_03.CheckedChanged, CheckBoxInt1_04.CheckedChanged, CheckBoxInt1_05.CheckedChanged, CheckBoxInt1_06.CheckedChanged, CheckBoxInt1_07.CheckedChanged, CheckBoxInt1_08.CheckedChanged, CheckBoxInt1_09.CheckedChanged, CheckBoxInt1_10.CheckedChanged, CheckBoxInt1_11.CheckedChanged, CheckBoxInt1_12.CheckedChanged, CheckBoxInt1_13.CheckedChanged, CheckBoxInt1_14.CheckedChanged, CheckBoxInt2_01.CheckedChanged, CheckBoxInt2_02.CheckedChanged, CheckBoxInt2_03.CheckedChanged, CheckBoxInt2_04.CheckedChanged, CheckBoxInt2_05.CheckedChanged, CheckBoxInt2_06.CheckedChanged, CheckBoxInt2_07.CheckedChanged, CheckBoxInt2_08.CheckedChanged, CheckBoxInt2_09.CheckedChanged, CheckBoxInt2_10.CheckedChanged, CheckBoxInt2_11.CheckedChanged, CheckBoxInt2_12.CheckedChanged, CheckBoxInt2_13.CheckedChanged, CheckBoxInt2_14.CheckedChanged, NetwerkRadio.CheckedChanged, SerieleRadio.CheckedChanged
        If StartupFlag = True Then Exit Sub
        Main.ShowABRows()
        SetInputColumns()
        Main.SetLokDisplay()
    End Sub

    Private Sub AutoDisconCheck_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles AutoDisconCheck.CheckedChanged
        ' The seconds can only be set while auto-disconnect is on.
        AutoDisconTime.Enabled = AutoDisconCheck.Checked
    End Sub

    Private Sub DCFActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles DCFActive.CheckedChanged
        LastDCFSynch.Text = "N/A"
        TimeserverTxt.Text = ""
    End Sub

    Private Sub TimeserverActive_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles TimeserverActive.CheckedChanged
        LastSync.Text = "N/A"
        TimeserverTxt.Text = ""
    End Sub

    Private Sub LastDCFSynch_TextChanged(sender As System.Object, e As System.EventArgs) Handles LastDCFSynch.TextChanged
        ' The DCF icon turns active once a DCF time has been received.
        If DCFActive.Checked = False Then Exit Sub
        If LastDCFSynch.Text = "N/A" Then
            Main.SyncStatusPicture.Image = My.Resources.DCFiconInActive
        Else
            Main.SyncStatusPicture.Image = My.Resources.DCFiconActive
        End If
    End Sub

    Private Sub OrganisationName_Leave(sender As System.Object, e As System.EventArgs) Handles OrganisationName.Leave
        Main.SetOrganisatie()
    End Sub
End Class
