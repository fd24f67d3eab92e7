' Fills a dashboard block's grid with the report that matches the block's current template and
' reformats the grid once binding finishes. A change of template or of period both lead to
' PreformReport, which builds or looks up the report, binds its result through SetDataSource, and
' shows or hides the header, labels and zoom panel according to the report's extended properties.
' The grid's DataBindingComplete handler then hides columns, renames headers and sets alignment
' per template. It finishes by reapplying the row style that the constructor first set.
Imports Dramelio.Reports
Imports Dramelio.Data
Imports Dramelio.POS.UI.Forms
Imports System.Data.SqlClient

Public Class GridDashBlock
#Region " Properites "
    ''' <summary>
    ''' Read-only access to the designer-created grid, which the rest of the class uses as well as
    ''' myGrid.
    ''' </summary>
    Public ReadOnly Property Grid() As Dramelio.POS.UI.POSDataGrid
        Get
            Return Me.myGrid
        End Get
    End Property

    ''' <summary>
    ''' Hidden from the property browser; it passes straight through to the grid, so setting it
    ''' triggers the same DataBindingComplete formatting.
    ''' </summary>
    <ComponentModel.Browsable(False)> _
    Public Property DataSource() As Object
        Get
            Return Me.myGrid.DataSource
        End Get
        Set(ByVal value As Object)
            Me.myGrid.DataSource = value

        End Set
    End Property
#End Region

#Region " Handles Events "
    ''' <summary>
    ''' The period is kept in fields before the report is rebuilt.
    ''' </summary>
    Private Sub GridDashBlock_IntervalChanged(ByVal periodStart As Date, ByVal periodEnd As Date) Handles Me.IntervalChanged
        Me.startDate = periodStart
        Me.endDate = periodEnd

        PreformReport()
    End Sub

    Private Sub GridDashBlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub GridDashBlock_PrintRequest(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PrintRequest

    End Sub

    Private Sub GridDashBlock_TemplateChanged(ByVal Type As DashBordTemplate) Handles Me.TemplateChanged

        PreformReport()

    End Sub
#End Region

#Region " Public Methods "
#End Region

#Region "Private Methods "
    ''' <summary>
    ''' Binding an ItemsReport or a collection report also raises DataBindingComplete, where the
    ''' per-template column work happens.
    ''' </summary>
    Protected Overridable Sub PreformReport()
        ' Without a window handle the block has not been shown, so no query runs and no error box
        ' can appear.
        If Not Me.IsHandleCreated Then Exit Sub
        Try
            Grid.IsLoadingMode = True
            Dim report As Dramelio.Reports.Report = Nothing

            ' Only the collection-report branches assign report. The ItemsReport branches leave it
            ' Nothing, so they fall to the Else branch below.
            Select Case TemplateType
                Case DashBordTemplate.ItemsBySold, DashBordTemplate.BestSellingItems
                    Dim itemsRpt As New Dramelio.Reports.ItemsReport(ReportType.SalesByItem, 10)
                    itemsRpt.MaxReturn = MaxReturn
                    SetDataSource(Grid, itemsRpt, Nothing)
                Case DashBordTemplate.StaffBySales
                    Dim itemsRpt As New Dramelio.Reports.ItemsReport(ReportType.SalesByEmployees, 10)
                    itemsRpt.MaxReturn = MaxReturn
                    ' ArchiveID 0 is set here only. Both Search and the sortable list are used,
                    ' unlike the first case, which binds the report object itself.
                    itemsRpt.ArchiveID = 0
                    itemsRpt.Search()
                    SetDataSource(Grid, itemsRpt.SortableReportList, Nothing)
                Case DashBordTemplate.ItemSmallestReorder
                    Dim itemsRpt As New Dramelio.Reports.ItemsReport(ReportType.ReorderLevel, 10)
                    itemsRpt.MaxReturn = MaxReturn
                    itemsRpt.Search()
                    ' The reorder list is also kept in sortList after binding.
                    sortList = itemsRpt.SortableReportList
                    SetDataSource(Grid, itemsRpt.SortableReportList, Nothing)
                Case DashBordTemplate.CustomerBalance
                    report = ReportCollection.GetReport(CustomReportType.CustomersBalance, CustomReportGroupType.General)
                    If Not report Is Nothing Then
                        SetDataSource(Grid, report.Search(, , CustomersBalanceReportOptionType.All), Nothing)
                    End If

                Case DashBordTemplate.ItemCurrentBalance
                    report = ReportCollection.GetReport(CustomReportType.EndValueAnalysis, CustomReportGroupType.General)
                    If Not report Is Nothing Then
                        SetDataSource(Grid, report.Search(), Nothing)
                    End If
                Case DashBordTemplate.ItemSales
                    Dim params As New ArrayList
                    ' A 35-day window with WeeksCount 5 gives five 7-day weeks ending now. This
                    ' case does not use the stored period.
                    params.Add(New SqlParameter("StartDate", Now.AddDays(-35)))
                    params.Add(New SqlParameter("EndDate", Now))
                    params.Add(New SqlParameter("WeeksCount", 5))
                    report = ReportCollection.GetReport(8, CustomReportGroupType.General)
                    report.MaxReturn = MaxReturn
                    SetDataSource(Grid, report.Search(params), Nothing)
                Case DashBordTemplate.CustomersByRevenues
                    ' The current-day period takes report 13 from the General group, and every
                    ' other period takes report 14.
                    If Me.IntervaluType = DashBorderPeriodType.CurrentDay Then
                        report = ReportCollection.GetReport(13, CustomReportGroupType.General)
                    Else
                        report = ReportCollection.GetReport(14, CustomReportGroupType.General)
                    End If
                    report.MaxReturn = MaxReturn
                    SetDataSource(Grid, report.Search(), Nothing)
                Case DashBordTemplate.SalesSummary
                    ' Number 1 gives different reports in the DateTotals and Accounts groups,
                    ' because the group is part of the lookup.
                    report = ReportCollection.GetReport(1, CustomReportGroupType.DateTotals)
                    SetDataSource(Grid, report.Search(), Nothing)
                Case DashBordTemplate.GoodsReceivableAccore
                    report = ReportCollection.GetReport(1, CustomReportGroupType.Accounts)
                    SetDataSource(Grid, report.Search(), Nothing)
                Case Else
                    ' A template with no report here (None: its owner binds the grid) loads
                    ' nothing, so the loading cover goes.
                    Grid.IsLoadingMode = False
            End Select

            If Not report Is Nothing Then
                ' Each flag is matched with its trailing comma. For example, "HideColumns,NoZoom,"
                ' hides the headers and the zoom panel but keeps both labels, while "NoZoom"
                ' without a comma hides nothing.
                Grid.ColumnHeadersVisible = report.ExtendedProperites.IndexOf("HideColumns,") = -1
                Me.lblMaxReturn.Visible = report.ExtendedProperites.IndexOf("NoMaxReturn,") = -1

                Me.lblModifiy.Visible = report.ExtendedProperites.IndexOf("NoInterval,") = -1


                Me.pnlZoom.Visible = report.ExtendedProperites.IndexOf("NoZoom,") = -1
                If Not report.ReportTitle Is Nothing Then
                    ' The title is only replaced when the report has one, and a leading space pads
                    ' it from the label edge.
                    Me.lblTitle.Text = " " & report.ReportTitle
                End If
            Else
                ' The header, max-return label, interval label and zoom panel are all shown for
                ' reports without extended properties.
                Grid.ColumnHeadersVisible = True
                Me.lblMaxReturn.Visible = True
                Me.lblModifiy.Visible = True
                Me.pnlZoom.Visible = True
            End If
        Catch ex As Exception
            ' Errors are shown to the user except in the designer, where a message box would
            ' interrupt editing.
            If Not Me.DesignMode Then
                GAMsgBox.ShowMsgbox(ex)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Header font, row height and header height are set after InitializeComponent so they override
    ''' the designer values.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        Grid.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
        Grid.RowTemplate.Height = 22
        Grid.ColumnHeadersHeight = 27
        ' Add any initialization after the InitializeComponent() call.
        SetALternativeStyle()
    End Sub
    ''' <summary>
    ''' Makes odd and even rows look the same apart from colour. Alternating rows are white and the
    ''' rest are AliceBlue.
    ''' </summary>
    Private Sub SetALternativeStyle()
        myGrid.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.White
        Dim rowStaye As New DataGridViewCellStyle

        rowStaye.BackColor = Color.AliceBlue
        ' The grid's font, which .NET takes for a style without one and Mono does not.
        rowStaye.Font = myGrid.Font
        rowStaye.ForeColor = Color.Black
        ' The selection colours match the normal ones, so selecting a row does not change how it
        ' looks.
        rowStaye.SelectionBackColor = Color.AliceBlue
        rowStaye.SelectionForeColor = Color.Black

        ' With the row template's style cleared, the grid-level default style applies to every new
        ' row.
        myGrid.RowTemplate.DefaultCellStyle = Nothing
        myGrid.DefaultCellStyle = rowStaye


    End Sub
#End Region

#Region " Controls Events "
    ''' <summary>
    ''' Runs after each bind, so any column the report adds is hidden or renamed again every time
    ''' the data changes.
    ''' </summary>
    Private Sub PosDataGrid1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles myGrid.DataBindingComplete

        Select Case TemplateType
            Case DashBordTemplate.ItemsBySold, DashBordTemplate.BestSellingItems
                Grid.HideColumns("OrderHour", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total")
                ' After the hidden columns are removed from view, the first column holds the
                ' grouping value, and this template labels it Category.
                Grid.Columns(0).HeaderText = "Category"
            Case DashBordTemplate.StaffBySales
                Grid.HideColumns("OrderHour", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total", "SalesQty")
                If Not Grid.Columns(0) Is Nothing Then
                    Grid.Columns(0).HeaderText = "Employee"
                End If
            Case DashBordTemplate.ItemSmallestReorder
                Grid.HideColumns("OrderHour", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total")
                Grid.Columns(0).HeaderText = "Item Name"
            Case DashBordTemplate.CustomerBalance

                Grid.HideColumns("OrderHour", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total")

            Case DashBordTemplate.ItemCurrentBalance
                Grid.HideColumns("Bought Qty", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total")
            Case DashBordTemplate.ItemSales
                Grid.HideColumns("Bought Qty", "ID", "Description", "OnhandQty", "ReorderQty", "ImportedQty", "Adjustment", "Total")
                ' These headers are looked up by their report column names, so a renamed report
                ' column changes which header is found.
                Grid.Columns("Usage Average").HeaderText = "Usage(AVG)"
                Grid.Columns("Price Average").HeaderText = "Price(AVG)"
            Case DashBordTemplate.CustomersByRevenues

        End Select



        ' Applies to the ItemsReport templates: the Value column, when present, shows as currency
        ' with two decimals in the current culture.
        Select Case TemplateType
            Case DashBordTemplate.ItemsBySold, DashBordTemplate.StaffBySales, DashBordTemplate.ItemSmallestReorder, DashBordTemplate.BestSellingItems
                If Not Grid.Columns("Value") Is Nothing Then
                    Grid.Columns("Value").HeaderText = "Amount"
                    Grid.Columns("Value").DefaultCellStyle.Format = "C2"
                End If
        End Select


        ' Every visible column is set to Fill so the columns share the block's width. Only Int32
        ' and Decimal columns are right-aligned; a Double column, for example, keeps the default
        ' alignment.
        If Grid.ColumnCount > 0 Then
            Dim col As DataGridViewColumn
            For i As Integer = 0 To Grid.ColumnCount - 1
                col = Grid.Columns(i)
                If Not col Is Nothing Then
                    If col.Visible Then
                        col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                        ' Compared this way round: a column no data binds (Mono raises this event for
                        ' columns added by code too) has no ValueType.
                        If GetType(Int32).Equals(col.ValueType) Or GetType(Decimal).Equals(col.ValueType) Then
                            col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        End If
                    End If
                End If

            Next
        End If

        ' Reapplied after binding so columns created by the bind pick up the same row style.
        SetALternativeStyle()
    End Sub
#End Region

#Region "Variables "
    ''' <summary>
    ''' Set from the IntervalChanged arguments before each rebuild.
    ''' </summary>
    Private startDate As Date
    Private endDate As Date
    ''' <summary>
    ''' Holds the last reorder-level list bound in PreformReport.
    ''' </summary>
    Private sortList As SortBList(Of ItemAnalysisItem)

#End Region


End Class
