Imports System.ComponentModel
Imports Dramelio.Reminders
''' <summary>
''' Option bar over a report: which period to report (today, an interval of dates or an archived
''' business day), how many rows and how to group dates. Each change, or the Show button when
''' UseButton is set, raises ParametersChanged with the chosen ReportParameters.
''' </summary>
Public Class ReporterOptions
    Inherits UserControl

    ''' <summary>
    ''' Today, Interval and Archive are 0, 1 and 2: ReportIntervalSelector's menu tags hold these
    ''' numbers. The other names are the ones the report screens set.
    ''' </summary>
    Public Enum OptionType
        ''' <summary>
        ''' Lets the user pick which period a report covers and turns each choice into a
        ''' ReportParameters object. Type decides which of the date scrollers and the archive
        ''' scroller are visible, and what StartDate and EndDate return. Changes to the dates, the
        ''' row count, the grouping or the type call PreformSearch, which raises ParametersChanged.
        ''' This is skipped while busy is set, when the Show button is in use, or before the control
        ''' has a handle. ShowChart asks the screen for its report list through ReportListNeeded and
        ''' redraws the late-bound chart from it.
        ''' </summary>
        Today
        Interval
        Archive
        None
        All
        Both
        Admin
        SimpleReport
        List
        Search
        Standard
        Name
        ''' <summary>
        ''' The aliases share their values: Active acts exactly as Today, Period and Date act as
        ''' Interval, and Regular acts as Archive everywhere in this class.
        ''' </summary>
        Active = Today
        Period = Interval
        [Date] = Interval
        Regular = Archive
    End Enum
    Public Enum ReportView
        Embedded
        Grid
        List
        Transaction
        Table
        Active
    End Enum

    Public Event ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters)
    Public Event ArchiveChanged(ByVal arc As Archive)
    Public Event ShowReportButtonClicked(ByVal Sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' ByRef lets the handler fill in the list; ShowChart reads it back after the event returns.
    ''' </summary>
    Public Event ReportListNeeded(ByRef rptLst As Dramelio.Data.SortBList(Of Dramelio.Reports.ItemAnalysisItem))

    Private ReadOnly tbl As New FlowLayoutPanel
    Private WithEvents cboType As New ComboBox
    Private WithEvents dtFrom As New DateScroller
    Private WithEvents dtTo As New DateScroller
    Private WithEvents arcScroller As New ArchiveScroller
    Private WithEvents numMax As New NumericUpDown
    Private WithEvents cboGroup As New ComboBox
    Private WithEvents btnShow As New POSButton
    Private m_Type As OptionType = OptionType.Today
    ''' <summary>
    ''' Set while the Type setter moves cboType, so that the resulting SelectedIndexChanged neither
    ''' sets Type again nor starts a search.
    ''' </summary>
    Private busy As Boolean

    Public Sub New()
        tbl.Dock = DockStyle.Fill
        tbl.WrapContents = False
        cboType.DropDownStyle = ComboBoxStyle.DropDownList
        ' Only the first three values are offered, so the other types show the box empty (see the
        ' Type setter).
        cboType.Items.AddRange(New Object() {OptionType.Today, OptionType.Interval, OptionType.Archive})
        cboGroup.DropDownStyle = ComboBoxStyle.DropDownList
        ' The items are the enum values themselves, which lets GroupDateType cast SelectedItem
        ' straight back.
        cboGroup.DataSource = [Enum].GetValues(GetType(DateFrequentlyType))
        numMax.Maximum = 100000
        btnShow.Text = "Show"
        ' Hidden means UseButton reads False, so each change searches at once until a screen shows
        ' the button.
        btnShow.Visible = False
        tbl.Controls.AddRange(New Control() {cboType, dtFrom, dtTo, arcScroller, numMax, cboGroup, btnShow})
        Me.Controls.Add(tbl)
        Me.Type = OptionType.Today
    End Sub

#Region "Parameters"
    <DefaultValue(GetType(OptionType), "Today")> _
    Public Property Type() As OptionType
        Get
            Return m_Type
        End Get
        Set(ByVal value As OptionType)
            m_Type = value
            busy = True
            ' A type not in the list, such as Search, clears the selection instead of failing.
            If cboType.Items.Contains(value) Then cboType.SelectedItem = value Else cboType.SelectedIndex = -1
            busy = False
            ' The date scrollers show for every type except Today and Archive, and only while
            ' ShowInterval is set. The check runs only here, so changing ShowInterval or
            ' ShowArchiveOption later takes effect on the next Type assignment.
            dtFrom.Visible = ShowInterval AndAlso value <> OptionType.Today AndAlso value <> OptionType.Archive
            dtTo.Visible = dtFrom.Visible
            arcScroller.Visible = ShowArchiveOption AndAlso value = OptionType.Archive
        End Set
    End Property

    Public Property StartDate() As Date
        Get
            Select Case m_Type
                Case OptionType.Today
                    Return Today
                Case OptionType.Archive
                    ' With no archive selected this falls through to the From scroller's date.
                    If Archive IsNot Nothing Then Return Archive.BusinessDate.Date
            End Select
            Return dtFrom.Value.Date
        End Get
        Set(ByVal value As Date)
            dtFrom.Value = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Select Case m_Type
                Case OptionType.Today
                    ' The end of the day is 23:59:59, one second before the next midnight, so a
                    ' report covers the whole day.
                    Return Today.AddDays(1).AddSeconds(-1)
                Case OptionType.Archive
                    If Archive IsNot Nothing Then Return Archive.BusinessDate.Date.AddDays(1).AddSeconds(-1)
            End Select
            ' The To scroller's date is stretched to its last second, so the last day chosen is
            ' fully included.
            Return dtTo.Value.Date.AddDays(1).AddSeconds(-1)
        End Get
        Set(ByVal value As Date)
            dtTo.Value = value
        End Set
    End Property

    Public ReadOnly Property Archive() As Archive
        Get
            Return arcScroller.Current
        End Get
    End Property

    Public ReadOnly Property ArchiveID() As Integer
        Get
            Return arcScroller.SelectedArchiveID
        End Get
    End Property

    Public Property GroupDateType() As DateFrequentlyType
        Get
            ' With nothing selected the cast gives the enum's zero value.
            Return CType(cboGroup.SelectedItem, DateFrequentlyType)
        End Get
        Set(ByVal value As DateFrequentlyType)
            cboGroup.SelectedItem = value
        End Set
    End Property

    Public Property MaxReturn() As Integer
        Get
            Return CInt(numMax.Value)
        End Get
        Set(ByVal value As Integer)
            ' NumericUpDown rejects values outside its range (0 to 100000 here) with an exception.
            numMax.Value = value
        End Set
    End Property

    Public ReadOnly Property MaxReturnValue() As Integer
        Get
            Return MaxReturn
        End Get
    End Property

    ''' <summary>
    ''' Raises ParametersChanged with the period, archive, row count and grouping now chosen.
    ''' </summary>
    Public Sub PreformSearch()
        ' ArchiveID and the grouping flag are passed whatever the type, and receivers tell them
        ' apart by the type.
        RaiseEvent ParametersChanged(Me, New ReportParameters(StartDate, EndDate, ArchiveID, m_Type, MaxReturn, ShowGrouping, GroupDateType))
    End Sub

    Public Sub RefreshReport()
        PreformSearch()
    End Sub

    Private Sub Options_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles dtFrom.ValueChanged, dtTo.ValueChanged, numMax.ValueChanged, cboGroup.SelectedIndexChanged
        ' Without a handle the control is still being set up, so no search is raised. With
        ' UseButton set, only btnShow_Click searches.
        If Not busy AndAlso Not UseButton AndAlso Me.IsHandleCreated Then PreformSearch()
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboType.SelectedIndexChanged
        ' Ignores changes the Type setter makes itself, and a cleared selection.
        If busy OrElse cboType.SelectedItem Is Nothing Then Exit Sub
        Type = CType(cboType.SelectedItem, OptionType)
        ' The archive scroller is asked to load its archives each time Archive is chosen.
        If Type = OptionType.Archive Then arcScroller.LoadArchives()
        ' A type change goes through the same guard as the other options, so UseButton still
        ' defers the search.
        Options_Changed(sender, e)
    End Sub

    Private Sub arcScroller_ArchiveChanged(ByVal arc As Archive) Handles arcScroller.ArchiveChanged
        RaiseEvent ArchiveChanged(arc)
    End Sub

    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        ' The button event is raised before ParametersChanged, so its handlers run before the new
        ' parameters go out.
        RaiseEvent ShowReportButtonClicked(Me, e)
        PreformSearch()
    End Sub
#End Region

#Region "Appearance"
    Public Property CurrentView() As ReportView
    Public Property IsDocked() As Boolean
    Public Property ShowPrint() As Boolean
    Public Property AllowUserToChange() As Boolean = True
    Public Property Grid() As POSDataGrid
    ''' <summary>
    ''' The chart control and its chart provider; they live in later parts, so they are held
    ''' untyped and used late-bound.
    ''' </summary>
    Public Property Chart() As Object
    Public Property ChartProv() As Object

    Public Property ShowTodayOption() As Boolean = True
    Public Property ShowArchiveOption() As Boolean = True
    Public Property ShowInterval() As Boolean = True

    Public Property ShowGrouping() As Boolean
        Get
            ' Control.Visible reads False while the control or a parent is not displayed, so
            ' ShowGrouping and UseButton do so as well, for example on a hidden tab.
            Return cboGroup.Visible
        End Get
        Set(ByVal value As Boolean)
            cboGroup.Visible = value
        End Set
    End Property

    Public Property ShowMaxReturn() As Boolean
        Get
            Return numMax.Visible
        End Get
        Set(ByVal value As Boolean)
            numMax.Visible = value
        End Set
    End Property

    Public Property UseButton() As Boolean
        Get
            Return btnShow.Visible
        End Get
        Set(ByVal value As Boolean)
            btnShow.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides the chart; shown, it is drawn again from the report list the screen hands
    ''' over through ReportListNeeded.
    ''' </summary>
    Public Property ShowChart() As Boolean
        Get
            Return m_ShowChart
        End Get
        Set(ByVal value As Boolean)
            m_ShowChart = value
            ' Without a chart only the flag is kept.
            If Chart Is Nothing Then Exit Property
            Chart.Visible = value
            If value AndAlso ChartProv IsNot Nothing Then
                Dim lst As Dramelio.Data.SortBList(Of Dramelio.Reports.ItemAnalysisItem) = Nothing
                RaiseEvent ReportListNeeded(lst)
                ' If the handler supplies no list, the chart keeps what it last drew.
                If lst Is Nothing Then Exit Property
                ChartProv.ReportList = lst
                ChartProv.GetPiePane(Chart)
                Chart.Invalidate()
            End If
        End Set
    End Property
    Private m_ShowChart As Boolean

    Public Property TableBaackColor() As Color
        Get
            Return tbl.BackColor
        End Get
        Set(ByVal value As Color)
            tbl.BackColor = value
        End Set
    End Property

    Public Property DateFont() As Font
        Get
            Return dtFrom.Font
        End Get
        Set(ByVal value As Font)
            ' A null font is ignored, so both scrollers always keep a font.
            If value Is Nothing Then Exit Property
            dtFrom.Font = value
            dtTo.Font = value
        End Set
    End Property

    Public Property DateFormat() As DateTimePickerFormat
        Get
            Return dtFrom.Format
        End Get
        Set(ByVal value As DateTimePickerFormat)
            dtFrom.Format = value
            dtTo.Format = value
        End Set
    End Property

    Public Property DateCustomFormat() As String
        Get
            Return dtFrom.CustomFormat
        End Get
        Set(ByVal value As String)
            dtFrom.CustomFormat = value
            dtTo.CustomFormat = value
        End Set
    End Property
#End Region
End Class

''' <summary>
''' The option bar of the newer report screens; same options and parameters.
''' </summary>
Public Class ReporterOptionsV2
    Inherits ReporterOptions
End Class
