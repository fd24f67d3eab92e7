Imports System.Data.SqlClient
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Grid tile of the multi report center: shows the rows of a saved report (CrReport) for the dates
''' or business day of the shared options, with the report's totals below. The tile can be closed,
''' given another report (ChangeReport) and selected (SelectionChanged). Without a report it draws
''' its template as a GridDashBlock.
''' </summary>
Public Class MultiGridDashBlock
    Inherits GridDashBlock

    ''' <summary>
    ''' This event is raised only by the Change Report button. Handlers are expected to choose a
    ''' report and assign it to CrReport.
    ''' </summary>
    Public Event ChangeReport(ByVal board As MultiGridDashBlock)
    ''' <summary>
    ''' This is raised after the tile has set itself selected. This class only ever sets IsSelected
    ''' to True, so clearing the other tiles is left to the handler.
    ''' </summary>
    Public Event SelectionChanged(ByVal board As MultiGridDashBlock)

    Public gvTotals As New POSDataGrid
    Public WithEvents btnClose As New POSButton
    Public WithEvents btnChangeReport As New POSButton
    ''' <summary>
    ''' Because the field is WithEvents, assigning Options hooks up Options_Changed. Assigning
    ''' Nothing unhooks it.
    ''' </summary>
    Private WithEvents m_Options As ReporterOptionsV2
    Private m_CrReport As Dramelio.Reports.Report
    Private m_IsSelected As Boolean

    Public Sub New()
        gvTotals.Dock = DockStyle.Bottom
        gvTotals.Height = 50
        gvTotals.ReadOnly = True
        gvTotals.RowHeadersVisible = False
        Panel1.Controls.Add(gvTotals)
        btnClose.Text = "Close"
        btnChangeReport.Text = "Change Report"
        For Each b As POSButton In New POSButton() {btnClose, btnChangeReport}
            b.Dock = DockStyle.Left
            b.Width = 100
            pnlZoom.Controls.Add(b)
        Next
        ' Clicks on the grid or on the title select the whole tile.
        AddHandler Grid.Click, AddressOf Block_Click
        AddHandler lblTitle.Click, AddressOf Block_Click
    End Sub

    <ComponentModel.Browsable(False)> _
    Public Property Options() As ReporterOptionsV2
        Get
            Return m_Options
        End Get
        Set(ByVal value As ReporterOptionsV2)
            ' Setting Options does not rerun the report. New rows come only from the next options
            ' event or from a CrReport assignment.
            m_Options = value
        End Set
    End Property

    <ComponentModel.Browsable(False)> _
    Public Property CrReport() As Dramelio.Reports.Report
        Get
            Return m_CrReport
        End Get
        Set(ByVal value As Dramelio.Reports.Report)
            m_CrReport = value
            ' When Nothing is assigned, the field is cleared but the grids keep the rows of the
            ' previous report.
            If value Is Nothing Then Exit Property
            ' If the report has no title, the old title stays. Otherwise a leading space pads the
            ' new title in the bar.
            If value.ReportTitle IsNot Nothing Then lblTitle.Text = " " & value.ReportTitle
            PreformReport()
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> _
    Public Property IsSelected() As Boolean
        Get
            Return m_IsSelected
        End Get
        Set(ByVal value As Boolean)
            m_IsSelected = value
            ' The selected tile shows the yellow title bar.
            ColorStyle = If(value, DashColorStyle.Yellow, DashColorStyle.Blue)
        End Set
    End Property

    Private Sub Block_Click(ByVal sender As Object, ByVal e As EventArgs)
        IsSelected = True
        RaiseEvent SelectionChanged(Me)
    End Sub

    Private Sub btnChangeReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnChangeReport.Click
        RaiseEvent ChangeReport(Me)
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        ' The options are cleared before Dispose so their events no longer reach the disposed
        ' tile.
        m_Options = Nothing
        If Me.Parent IsNot Nothing Then Me.Parent.Controls.Remove(Me)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A change of dates, of business day, or a Show Report click each rerun the search.
    ''' </summary>
    Private Sub Options_Changed() Handles m_Options.ParametersChanged, m_Options.ArchiveChanged, m_Options.ShowReportButtonClicked
        PreformReport()
    End Sub

    ''' <summary>
    ''' Runs the report for the business day of the options in archive mode, else for their dates.
    ''' </summary>
    Protected Overrides Sub PreformReport()
        ' With no report, the base GridDashBlock draws its template.
        If m_CrReport Is Nothing Then
            MyBase.PreformReport()
            Exit Sub
        End If
        Try
            Grid.IsLoadingMode = True
            Dim p As New ArrayList
            Dim dt, dtTotal As DataTable
            ' Unless a totals query runs, gvTotals is bound to this empty table, so it shows no
            ' old totals.
            dtTotal = New DataTable
            ' Without options, the report runs unfiltered and gets no totals.
            If m_Options Is Nothing Then
                dt = m_CrReport.Search()
            ElseIf m_Options.Type = ReporterOptionsV2.OptionType.Archive Then
                ' The parameter name carries the arcs alias of the report's archive SQL. The
                ' totals search gets empty dates, so only the archive parameter filters it.
                p.Add(New SqlParameter("arcs.ArchiveID", m_Options.ArchiveID))
                dt = m_CrReport.Search(p)
                If m_CrReport.BaseTotalSql <> "" Then dtTotal = m_CrReport.SearchTotal(New Date, New Date, Nothing, Nothing, Nothing, p)
            Else
                ' In date mode the list p stays empty, and the totals search is given the dates
                ' and no parameters.
                dt = m_CrReport.Search(m_Options.StartDate, m_Options.EndDate, p)
                If m_CrReport.BaseTotalSql <> "" Then dtTotal = m_CrReport.SearchTotal(m_Options.StartDate, m_Options.EndDate, Nothing, Nothing, Nothing, Nothing)
            End If
            BaseControl.SetDataSource(Grid, dt, Nothing)
            BaseControl.SetDataSource(gvTotals, dtTotal, Nothing)
        Catch ex As Exception
            ' In the designer, errors are swallowed so the tile can still be laid out.
            If Not Me.DesignMode Then GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
