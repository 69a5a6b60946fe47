' The YearCalender form: the year calendar, a list of holiday periods
' (description, from, to) on which no lesson bell rings. The client fills YearDateGrid cell by cell
' from CL_Lestijden.Dat (dates as text in this PC's short date format); the server binds it to its
' HolydayTable (Omschrijving, Van, Tot) and uses it through a class derived from this one.
Public Class YearCalender

    ' The server's HolydayTable while the calendar is open (Nothing in the client). Mono's bound grid
    ' puts a period typed into its new row below an empty row of its own, keeps it pending (lost when
    ' a row is removed), then takes no further period and has no new row when reopened; so the open
    ' calendar holds the periods unbound, as the client's, and closing puts them back in the table.
    Private Table As DataTable

    Public Sub New()
        InitializeComponent()
        ' Bound to the server's table, the designer columns take Omschrijving, Van and Tot by their
        ' DataPropertyName; no further columns are generated.
        YearDateGrid.AutoGenerateColumns = False
    End Sub

    ''' <summary>
    ''' Sets LTBlockedToday when today lies in one of the periods (from and to included).
    ''' </summary>
    Public Sub TestBlocked()
        Dim Blocked As Boolean = False
        For Each Row As DataGridViewRow In YearDateGrid.Rows
            If Not Row.IsNewRow AndAlso IsDate(Row.Cells(1).Value) AndAlso IsDate(Row.Cells(2).Value) Then
                If CDate(Row.Cells(1).Value).Date <= Today And Today <= CDate(Row.Cells(2).Value).Date Then Blocked = True
            End If
        Next
        LTBlockedToday = Blocked
    End Sub

    Private Sub YearCalender_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Periods are added in the grid's new row while the calendar is open. Closed, the grid has
        ' no new row, so RowCount (saved with the lesson times) counts only the periods.
        If Visible AndAlso TypeOf YearDateGrid.DataSource Is DataTable Then
            Table = CType(YearDateGrid.DataSource, DataTable)
            YearDateGrid.DataSource = Nothing
            For Each Period As DataRow In Table.Rows
                YearDateGrid.Rows.Add(Period(0), CDate(Period(1)).ToShortDateString(), CDate(Period(2)).ToShortDateString())
            Next
        ElseIf Not Visible AndAlso Table IsNot Nothing AndAlso YearDateGrid.DataSource Is Nothing Then
            Table.Clear()
            For Each Row As DataGridViewRow In YearDateGrid.Rows
                If Not Row.IsNewRow AndAlso IsDate(Row.Cells(1).Value) AndAlso IsDate(Row.Cells(2).Value) Then Table.Rows.Add(Row.Cells(0).Value, CDate(Row.Cells(1).Value), CDate(Row.Cells(2).Value))
            Next
            YearDateGrid.DataSource = Table
            Table = Nothing
        End If
        ' Mono moves the current cell from the new row it removes to the last period; filled again
        ' while hidden (a Lestijden.Dat pushed back), that period then became the new row when opened.
        If Not Visible Then YearDateGrid.CurrentCell = Nothing
        YearDateGrid.AllowUserToAddRows = Visible
    End Sub

    Private Sub YearCalender_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The user closes the calendar only with a from and a to date in every period (the server
        ' reads them into date columns); empty rows are dropped and today's bells follow the rest.
        If e.CloseReason <> CloseReason.UserClosing Then Exit Sub
        If Not YearDateGrid.EndEdit() Then
            e.Cancel = True
            Exit Sub
        End If
        For Index As Integer = YearDateGrid.RowCount - 1 To 0 Step -1
            Dim Row As DataGridViewRow = YearDateGrid.Rows(Index)
            If Row.IsNewRow Then Continue For
            If Trim(String.Concat(Row.Cells(0).Value, Row.Cells(1).Value, Row.Cells(2).Value)) = "" Then
                YearDateGrid.Rows.RemoveAt(Index)
            ElseIf Not (IsDate(Row.Cells(1).Value) AndAlso IsDate(Row.Cells(2).Value)) Then
                YearDateGrid.CurrentCell = Row.Cells(1)
                ' Not shown inside a timer's tick (that timer would stop while it is open): the
                ' close is then tried again once idle.
                If Not ClickedInTick(AddressOf Close, sender, e) Then MsgBox("Vul bij elke periode een datum in bij Van en Tot.", MsgBoxStyle.Exclamation)
                e.Cancel = True
                Exit Sub
            End If
        Next
        TestBlocked()
    End Sub

    Private Sub YearDateGrid_Changed(sender As Object, e As EventArgs) Handles YearDateGrid.CellValueChanged, YearDateGrid.RowsRemoved
        ' A period added, changed or removed by the user marks the client's lesson times changed,
        ' so that closing the settings saves and sends the periods with them (CL_Lestijden.Dat).
        ' The server's periods go back to its HolydayTable and are not saved this way.
        If Visible AndAlso YearDateGrid.DataSource Is Nothing AndAlso Table Is Nothing Then Config.LTChanged = True
    End Sub

    Private Sub YearDateGrid_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles YearDateGrid.CellValidating
        ' From and to must be dates (the server reads them into date columns).
        If (e.ColumnIndex = 1 Or e.ColumnIndex = 2) AndAlso Not YearDateGrid.Rows(e.RowIndex).IsNewRow AndAlso Not IsDate(e.FormattedValue) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub YearDateGrid_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles YearDateGrid.CellClick
        ' The server adds a trash can column (StatPic): a click on it removes that period.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso YearDateGrid.Columns(e.ColumnIndex).Name = "StatPic" AndAlso Not YearDateGrid.Rows(e.RowIndex).IsNewRow Then
            YearDateGrid.Rows.RemoveAt(e.RowIndex)
        End If
    End Sub

End Class
