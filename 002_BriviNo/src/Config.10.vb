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
End Class
