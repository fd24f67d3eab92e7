Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reports

''' <summary>
''' Shows one stored report, picked by its type and group, for the period or business day chosen
''' in the options above it, with the sales and expenses of that period charted below it.
''' </summary>
Public Class ReportViewer
    Inherits BaseControl

    Friend WithEvents rptOptions As New ReporterOptionsV2
    Friend gvReport As New POSDataGrid
    Friend zgcSales As New ZedGraph.ZedGraphControl
    Private SalesChart As New SalesReportChart
    Private rpt As Report

    Public Sub New(ByVal Type As ReportType, ByVal GroupType As CustomReportGroupType)
        rpt = ReportCollection.GetReport(CInt(Type), GroupType)
        gvReport.Dock = DockStyle.Fill
        gvReport.ReadOnly = True
        rptOptions.Dock = DockStyle.Top
        zgcSales.Dock = DockStyle.Bottom
        zgcSales.Height = 240
        Controls.Add(gvReport)
        Controls.Add(zgcSales)
        Controls.Add(rptOptions)
        Size = New Size(800, 560)
        ShowCloseButton = True
        If rpt IsNot Nothing Then TitleText = rpt.ReportTitle
    End Sub

    Private Sub rptOptions_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles rptOptions.ParametersChanged
        Try
            ' The grid needs the stored report of this type; the chart runs its own queries.
            If rpt IsNot Nothing Then SetDataSource(gvReport, rpt.Search(e.StartDate, e.EndDate, Nothing), Nothing)
            SalesChart.FromDate = e.StartDate
            SalesChart.ToDate = e.EndDate
            SalesChart.GenerateReport()
            SalesChart.CreateChart(zgcSales)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub rptOptions_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) Handles rptOptions.ArchiveChanged
        Try
            Dim params As New ArrayList
            params.Add(New System.Data.SqlClient.SqlParameter("ArchiveID", arc.ArchiveID))
            SetDataSource(gvReport, rpt.Search(params), Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
