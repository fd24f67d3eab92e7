' A dashboard block that fills its ZedGraph chart from a report picked by the block's template.
' Interval changes store the new dates and template changes reuse the stored ones; both then call
' PreformReport. PreformReport either builds an ItemsReport, configures and runs it through
' ApplyCommonTasks, or fetches a report from ReportCollection, then hands the results to a chart
' provider. Until IntervalChanged fires, the stored dates keep the DateTime default. Print
' requests print the chart as drawn.
Imports Dramelio.POS.Controls
Imports ZedGraph

Public Class ChartDashBlock
    Inherits BaseDashBoardBlock
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Public ReadOnly Property Chart() As ZedGraphControl
        Get
            Return ChartCTl
        End Get
    End Property
    ''' <summary>
    ''' Shared between the interval handler and ApplyCommonTasks, so every later report uses the
    ''' most recent interval.
    ''' </summary>
    Dim startDate, endDate As DateTime
    Private Sub ChartDashBlock_IntervalChanged(ByVal StartDate As System.DateTime, ByVal EndDate As System.DateTime) Handles Me.IntervalChanged
        Me.startDate = StartDate
        Me.endDate = EndDate
        ' The dates must be stored before the report runs, because ApplyCommonTasks reads these
        ' fields rather than the event arguments.
        Me.PreformReport()
    End Sub

    Private Sub ChartDashBlock_PrintRequest(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.PrintRequest
        Me.Chart.DoPrint()
    End Sub

    Private Sub ChartDashBlock_TemplateChanged(ByVal Type As BaseDashBoardBlock.DashBordTemplate) Handles Me.TemplateChanged
        PreformReport()
    End Sub
    Private Sub ApplyCommonTasks(ByVal rpt2 As Dramelio.Reports.ItemsReport)
        ' The AllTimes period sets ArchiveID to -2; every other period sets it to 0.
        If IntervaluType = BaseDashBoardBlock.DashBorderPeriodType.AllTimes Then
            rpt2.ArchiveID = -2
        Else
            rpt2.ArchiveID = 0
        End If
        rpt2.StartDate = startDate
        rpt2.MaxReturn = Me.MaxReturn
        rpt2.EndDate = endDate
        ' Search runs last so it sees the archive, dates and row limit set above; callers read
        ' SortableReportList or ReportList only after this call.
        rpt2.Search(Nothing)
    End Sub
    Private Sub PreformReport()
        ' Stays Nothing in the ItemsReport cases, which sends control to the branch that shows
        ' every option.
        Dim rb As Dramelio.Reports.Report = Nothing

        Select Case Me.TemplateType

            Case BaseDashBoardBlock.DashBordTemplate.TopItemsAmount
                Dim rpt2 As New Dramelio.Reports.ItemsReport(Reports.ReportType.OrderItemBuyFrequently, 10)
                Me.ApplyCommonTasks(rpt2)
                Dim C As New AdminChartProvider
                C.ReportList = rpt2.SortableReportList
                Dim itemsList As New Dramelio.Templates.ItemObjects
                For Each item As Reports.ItemAnalysisItem In rpt2.ReportList

                    ' Each row keeps its name, value and order hour, with the last argument fixed
                    ' at 0; the hour matches the "Hour" title given to the X axis.
                    itemsList.Add(New Dramelio.Templates.ItemObject(item.ItemName, item.Value, item.OrderHour, 0))
                Next
                C.ItList = itemsList
                C.TitleX = "Hour"
                C.TitleY = "Amount $"

                C.CreateCurveItemsChart2(Me.Chart, 1, 0, ZedGraph.AxisType.Linear)

            Case BaseDashBoardBlock.DashBordTemplate.TopSelling
                Dim rpt2 As New Dramelio.Reports.ItemsReport(Reports.ReportType.ItemSellingFrequently, 10)
                Me.ApplyCommonTasks(rpt2)

                Dim C As New ChartProvider
                C.ReportList = rpt2.SortableReportList
                C.GetPiePane(Me.Chart, False)

            Case BaseDashBoardBlock.DashBordTemplate.TopVoiding
                Dim rpt2 As New Dramelio.Reports.ItemsReport(Reports.ReportType.ItemVoidFrequently, 10)
                Me.ApplyCommonTasks(rpt2)
                Dim C As New ChartProvider
                C.ReportList = rpt2.SortableReportList
                C.GetPiePane(Me.Chart, False)

            ' Both templates draw the same TopSalesClerk pie.
            Case BaseDashBoardBlock.DashBordTemplate.TopSalesClerk, BaseDashBoardBlock.DashBordTemplate.BestSellingEmployees
                Dim rpt2 As New Dramelio.Reports.ItemsReport(Reports.ReportType.TopSalesClerk, 10)
                Me.ApplyCommonTasks(rpt2)
                Dim C As New ChartProvider

                C.ReportList = rpt2.SortableReportList
                C.GetPiePane(Me.Chart, False)

            Case BaseDashBoardBlock.DashBordTemplate.SalesPaymentsChart
                ' The report is fetched and searched, and it then sets option visibility and the
                ' title below.
                rb = Reports.ReportCollection.GetReport(1, Reports.CustomReportGroupType.DateTotals)
                rb.Search()
            Case BaseDashBoardBlock.DashBordTemplate.BestSellingCategories
                Dim rpt2 As New Dramelio.Reports.ItemsReport(Reports.ReportType.BestSellingCategories, 10)
                Me.ApplyCommonTasks(rpt2)
                Dim C As New ChartProvider
                C.ReportList = rpt2.SortableReportList
                C.GetPiePane(Me.Chart, False)
            Case BaseDashBoardBlock.DashBordTemplate.TotalSalesChart, BaseDashBoardBlock.DashBordTemplate.SalesOverTime
                rb = Reports.ReportCollection.GetReport(2, Reports.CustomReportGroupType.DateTotals)
                ' Results are grouped by year before the search, so each chart point is one year's
                ' total.
                rb.DateGroupType = Dramelio.Reminders.DateFrequentlyType.Years
                Dim tbl As DataTable = rb.Search

                Dim C As New AdminChartProvider
                C.Table = tbl
                C.Title = ""
                C.TitleX = ""
                C.TitleY = "Amount $"
                C.CreateTableDateChart(Me.Chart, 2, 1)
                

        End Select
        If rb IsNot Nothing Then
            ' Each flag matches only with a trailing comma, so ExtendedProperites must list it as
            ' "NoZoom," and not end with a bare "NoZoom". Each option is shown or hidden here to
            ' match the report.
            Me.lblMaxReturn.Visible = (rb.ExtendedProperites.IndexOf("NoMaxReturn,") = -1)
            Me.lblModifiy.Visible = (rb.ExtendedProperites.IndexOf("NoInterval,") = -1)
            Me.pnlZoom.Visible = (rb.ExtendedProperites.IndexOf("NoZoom,") = -1)
            ' A report with no title leaves the previous label text in place.
            If rb.ReportTitle IsNot Nothing Then
                Me.lblTitle.Text = " " & rb.ReportTitle
            End If
        Else
            ' Item reports carry no extended properties, so all three options are shown.
            Me.lblMaxReturn.Visible = True
            Me.lblModifiy.Visible = True
            Me.pnlZoom.Visible = True
        End If


    End Sub

    
End Class
