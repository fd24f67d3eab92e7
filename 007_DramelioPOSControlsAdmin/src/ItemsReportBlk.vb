' Runs an item report when the embedded options control reports new parameters, shows its rows
' through a binding source and draws them as a pie chart. The options control raises
' ParametersChanged, and the handler builds an ItemsReport from the chosen type and maximum row
' count. It then searches, binds the resulting list and hands that same list to a fresh chart
' provider. ReportListNeeded later returns that bound list to the options control. Two properties
' collapse the first two layout rows to hide the header or the options.
Imports Dramelio.Data
Imports Dramelio.Reports
Imports Dramelio.POS.UI
Imports System.Data.SqlClient
Imports Dramelio.POS.Reseources
Public Class ItemsReportBlk
    Inherits BaseAdminControl

    Private m_HideHeader As Boolean
    Private m_HideReportOptions As Boolean
    Private m_ReportTitle As String
    Private m_ItemsReprotType As Reports.ReportType = Reports.ReportType.ItemAnalysis
    Private cprov As New ChartProvider()
    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        Me.ReporterOptions1.ShowChart = True
    End Sub

    Public Property HideHeader() As Boolean
        Get
            Return m_HideHeader
        End Get
        Set(ByVal value As Boolean)
            ' Skips the work when the value is unchanged; otherwise height 0 collapses row 0 and
            ' 60 restores it.
            If value = m_HideHeader Then
                Return
            End If
            m_HideHeader = value

            If value Then
                Me.TableLayoutPanel1.RowStyles(0).Height = 0

            Else
                Me.TableLayoutPanel1.RowStyles(0).Height = 60
            End If

        End Set
    End Property
    Public Property Options() As ReporterOptions
        Get
            Return Me.ReporterOptions1
        End Get
        Set(ByVal value As ReporterOptions)
            ' Swapping the instance here does not move its event handlers, which are tied to the
            ' designer field.
            Me.ReporterOptions1 = value
        End Set
    End Property

    Public Property HideReportOptions() As Boolean
        Get
            Return m_HideReportOptions
        End Get
        Set(ByVal value As Boolean)

            If value = m_HideReportOptions Then
                Return
            End If
            m_HideReportOptions = value

            If value Then
                Me.TableLayoutPanel1.RowStyles(1).Height = 0

            Else
                Me.TableLayoutPanel1.RowStyles(1).Height = 60
            End If

        End Set
    End Property


    Public Property ReportTitle() As String
        Get
            Return m_ReportTitle
        End Get
        Set(ByVal value As String)
            m_ReportTitle = value
            ' TitleText becomes the pie chart's title on the next report run.
            Me.TitleText = value
        End Set
    End Property
    Public Property ItemsReportType() As Reports.ReportType
        Get
            Return m_ItemsReprotType
        End Get
        Set(ByVal value As Reports.ReportType)
            ' The new type takes effect only when ParametersChanged next builds a report.
            m_ItemsReprotType = value

        End Set
    End Property
    Private Sub ReporterOptions1_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles ReporterOptions1.ParametersChanged
        Dim rpt As New ItemsReport(m_ItemsReprotType, e.MaxReturn)
        ' A period or an archived day reports the dates chosen.
        If e.Type = OptionType.Active Then
            ' Active covers noon of the previous day through 11 PM today. Other option types leave
            ' the dates unset here.
            rpt.StartDate = Today.AddHours(-12)
            rpt.EndDate = Today.AddDays(1).AddHours(-1)
        ElseIf e.Type = OptionType.Archive OrElse e.Type = OptionType.Period Then
            rpt.StartDate = e.StartDate
            rpt.EndDate = e.EndDate

        End If


        rpt.Search(Nothing)

        Me.ItemAnalysisItemBindingSource.DataSource = rpt.SortableReportList

        ' A new provider on each run keeps the chart tied only to the current list.
        ReporterOptions1.ChartProv = New ChartProvider()
        ReporterOptions1.ChartProv.ReportList = rpt.SortableReportList


        ReporterOptions1.ChartProv.GetPiePane(ReporterOptions1.Chart)
        ReporterOptions1.Chart.GraphPane.Title.Text = Me.TitleText

        ReporterOptions1.Chart.Invalidate()

    End Sub

    Private Sub ReporterOptions1_ReportListNeeded(ByRef rptLst As SortBList(Of Reports.ItemAnalysisItem)) Handles ReporterOptions1.ReportListNeeded
        ' Returns, through the ByRef argument, the list bound by the last ParametersChanged run.
        rptLst = CType(Me.ItemAnalysisItemBindingSource.DataSource, SortBList(Of Reports.ItemAnalysisItem))
    End Sub
End Class
