Imports System.Data.SqlClient
Imports Dramelio.Common
Imports Dramelio.Data.Tools
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Split business day (accounting center): the closed checks and the time sheets of the current,
''' not yet archived, business day are listed; the rows selected in both lists are moved into a new
''' business day of the date given (Archive.Split).
''' </summary>
Public Class BussnessDayHandler
    Inherits BaseAdminControl

    Friend WithEvents gvCases As New POSDataGrid
    Friend WithEvents gvSheets As New POSDataGrid
    Friend WithEvents dtSplit As New DateTimePicker
    Friend WithEvents btnSplit As New POSButton

    Public Sub New()
        Dim tbl As New TableLayoutPanel
        tbl.Dock = DockStyle.Fill
        tbl.ColumnCount = 2
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        tbl.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
        For Each gv As POSDataGrid In New POSDataGrid() {gvCases, gvSheets}
            gv.Dock = DockStyle.Fill
            gv.ReadOnly = True
            gv.MultiSelect = True
            gv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Next
        dtSplit.Format = DateTimePickerFormat.Custom
        dtSplit.CustomFormat = "ddd MM/dd/yyyy HH:mm"
        dtSplit.Dock = DockStyle.Fill
        btnSplit.Text = "Split Business Day"
        btnSplit.Dock = DockStyle.Fill
        tbl.Controls.Add(gvCases, 0, 0)
        tbl.Controls.Add(gvSheets, 1, 0)
        tbl.Controls.Add(dtSplit, 0, 1)
        tbl.Controls.Add(btnSplit, 1, 1)
        Me.Controls.Add(tbl)
        Me.TitleText = "Split Business Day"
    End Sub

    ''' <summary>
    ''' Lists the closed checks and the time sheets that no business day holds yet.
    ''' </summary>
    Public Shadows Sub Refresh()
        MyBase.Refresh()
        If Services.ConnectionString = "" Then Exit Sub
        Try
            Dim cases As New DataTable
            DbTools.Fill(cases, "SELECT ID, PersonName, OpenDate, CloseDate FROM Cases WHERE ArchiveID IS NULL AND CompanyID = @CompanyID AND Status = @Status ORDER BY CloseDate", _
                         Services.ConnectionString, New SqlParameter() {New SqlParameter("CompanyID", Services.CurrentCompanyID), New SqlParameter("Status", CInt(Dramelio.Order.CaseStatus.Closed))})
            BaseControl.SetDataSource(gvCases, cases, Nothing)
            Dim sheets As New DataTable
            DbTools.Fill(sheets, "SELECT ts.EmployeeTimeSheetID, e.Name, ts.ClockIn, ts.ClockOut FROM EmployeesTimeSheet ts INNER JOIN Employees e ON e.ID = ts.EmployeeID WHERE ts.ArchiveID IS NULL ORDER BY ts.ClockIn", _
                         Services.ConnectionString, Nothing)
            BaseControl.SetDataSource(gvSheets, sheets, Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Function SelectedIDs(ByVal gv As POSDataGrid) As Integer()
        Dim ids As New List(Of Integer)
        For Each r As DataGridViewRow In gv.SelectedRows
            ids.Add(CInt(DirectCast(r.DataBoundItem, DataRowView)(0)))
        Next
        Return ids.ToArray
    End Function

    Private Sub btnSplit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSplit.Click
        Try
            ' Split refuses an empty check list and rolls everything back on any failure.
            Dramelio.Financial.Archive.Split(SelectedIDs(gvCases), SelectedIDs(gvSheets), dtSplit.Value)
            Refresh()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
