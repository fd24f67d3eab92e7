Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reports

Namespace Admin
    ''' <summary>
    ''' Reports center (header): open, closed and archived checks, expenses and employees for the
    ''' period or business day chosen in the options, one button per report.
    ''' </summary>
    Public Class AdminReportCenter
        Inherits BaseControl

        Friend WithEvents rptOptions As New ReporterOptionsV2
        Friend gvReport As New POSDataGrid
        Private pnlReports As New FlowLayoutPanel
        Private rep As New Dramelio.POS.Reporting.POSReporter
        Private params() As IDataParameter

        Public Sub New()
            For Each t As ReportType In New ReportType() {ReportType.OpenCases, ReportType.ClosedCases, ReportType.ArchivedCases, ReportType.Expenses, ReportType.Employees}
                Dim btn As New POSButton
                btn.Text = t.ToString
                btn.Tag = t
                btn.Size = New Size(120, 40)
                AddHandler btn.Click, AddressOf ReportButton_Click
                pnlReports.Controls.Add(btn)
            Next
            pnlReports.Dock = DockStyle.Top
            pnlReports.Height = 46
            gvReport.Dock = DockStyle.Fill
            gvReport.ReadOnly = True
            rptOptions.Dock = DockStyle.Top
            Controls.Add(gvReport)
            Controls.Add(pnlReports)
            Controls.Add(rptOptions)
            Size = New Size(800, 560)
            ShowCloseButton = True
            TitleText = "Reports Center"
            rep.Type = ReportType.ClosedCases
        End Sub

        Private Sub ShowReport()
            Try
                ' Each report gets a list of its own (the checks reports add to the last one).
                rep.Clear()
                SetDataSource(gvReport, rep.Search(params), Nothing)
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            End Try
        End Sub

        Private Sub ReportButton_Click(ByVal sender As Object, ByVal e As EventArgs)
            rep.Type = CType(sender, Control).Tag
            ShowReport()
        End Sub

        Private Sub rptOptions_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles rptOptions.ParametersChanged
            params = New IDataParameter() {New System.Data.SqlClient.SqlParameter("StartDate", e.StartDate), New System.Data.SqlClient.SqlParameter("EndDate", e.EndDate), New System.Data.SqlClient.SqlParameter("ArchiveID", e.ArchiveID)}
            ' Today is the open business day, which the reporter reports when given no period
            ' (a period is one of closed business days).
            If e.Type = ReporterOptionsV2.OptionType.Today Then params = Nothing
            ShowReport()
        End Sub
    End Class
End Namespace
