' Shows saved reports in a grid via ReportsBS, filling the type, group and edit-link cells on
' demand; clicking the edit cell opens a ReportEditor and reloads the list only when it returns
' OK.
Imports Dramelio.POS.UI.Forms

Public Class ReportsList

    Private Sub Reload()

        Dim rpts As New Dramelio.Reports.ReportCollection
        rpts.Load()
        ReportsBS.DataSource = rpts
        ' False because only the list contents changed, not its schema.
        ReportsBS.ResetBindings(False)

    End Sub

    Private Sub ReportsList_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated

    End Sub

    Private Sub PosDataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PosDataGrid1.CellClick

        ' RowIndex is -1 on the header row, so header clicks are skipped.
        If e.ColumnIndex = 3 AndAlso e.RowIndex >= 0 Then
            Dim ed As New ReportEditor(CType(PosDataGrid1.Rows(e.RowIndex).DataBoundItem, Dramelio.Reports.Report))
            If ed.ShowKeyBoardForm = Windows.Forms.DialogResult.OK Then
                Reload()
            End If
        End If

    End Sub

    Private Sub PosDataGrid1_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles PosDataGrid1.CellValueNeeded

        ' Column indexes other than 1, 2 and 3 get no computed value here.
        Dim rpt As Dramelio.Reports.Report = PosDataGrid1.Rows(e.RowIndex).DataBoundItem
        If e.ColumnIndex = 1 Then
            e.Value = rpt.Type.ToString
        ElseIf e.ColumnIndex = 2 Then
            e.Value = rpt.GroupType.ToString
        ElseIf e.ColumnIndex = 3 Then
            e.Value = "Click here to edit"
        End If
    End Sub

    Private Sub ReportsList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Reload()
    End Sub
End Class
