' Hosts one dashboard report tile as a WinForms user control: a header row with the title, a
' row-count selector and a period menu, a body panel supplied through MyPanel, and a footer row.
' The control loads no data; it raises TemplateChanged and IntervalChanged, and handlers reload in
' response. INitd is set only at the end of the constructor, and every TemplateChanged goes
' through RaiseTemplateChange, so setup steps raise nothing until construction is done. Zooming
' moves the whole tile into a modal BaseAdminControl dialog and, when that closes, puts it back in
' the same layout cell.
Option Strict On
Option Explicit On
Imports Dramelio.POS.Controls.Reports.Grid
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.POS.Controls.Reports
<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner)), System.ComponentModel.DefaultProperty("Text")> Public Class BaseDashBoardBlock
    Inherits System.Windows.Forms.UserControl


#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Custom is pinned to -1 so CurrentDay gets 0, which is the value IntervaluType names as its
    ''' designer default.
    ''' </summary>
    Public Enum DashBorderPeriodType
        Custom = -1
        CurrentDay
        LastWeek
        LastMonth
        Last6Month
        LastYear
        Last2Years
        Last5Years
        AllTimes
    End Enum
    Public Enum DashBordTemplate
        None
        BestSellingItems
        BestSellingCategories
        BestSellingEmployees
        TopProfitableItems
        InventorySummary
        SalesOverTime
        SalesOverPeriod
        TopRunOutItems
        OutOfStock
        OverStock
        SalesSummary
        GiftCardUsageGrid
        GiftCardUsageChart
        ' The templates ChartDashBlock and GridDashBlock draw.
        TopItemsAmount
        TopSelling
        TopVoiding
        TopSalesClerk
        SalesPaymentsChart
        TotalSalesChart
        ItemsBySold
        StaffBySales
        ItemSmallestReorder
        CustomerBalance
        ItemCurrentBalance
        ItemSales
        CustomersByRevenues
        GoodsReceivableAccore
    End Enum

    Public Enum DashColorStyle
        Yellow
        Blue
    End Enum

    ''' <summary>
    ''' Each setup step below runs while INitd is still False. Setting lblMaxReturn.SelectedIndex
    ''' fires SelectedIndexChanged, which returns early instead of changing MaxReturn. The first
    ''' TemplateChanged therefore comes from Load.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Matches the modify label to the first gradient colour of the title. ColorStyle repeats
        ' this whenever the colours change.
        lblModifiy.BackColor = lblTitle.Parameters.Colors.BackColors(0)
        lblMaxReturn.SelectedIndex = 0
        lblTitle.Font = New System.Drawing.Font("Tahoma", 8, System.Drawing.FontStyle.Bold)
        btnRefresh.Image = My.Resources.Refresh_16
        pcZoom.Image = New Bitmap(My.Resources.Zoom_In, 18, 18)
        INitd = True
        'Add any initialization after the InitializeComponent() call
			
    End Sub
    ''' <summary>
    ''' After MyPanel is set, any other control added to the block moves into the body panel,
    ''' because adding it there reparents it. The exceptions are the layout table, the header
    ''' labels, the zoom picture and any control named "btnClose". Before MyPanel is set, added
    ''' controls stay on the block; the MyPanel setter moves them later.
    ''' </summary>
    Private Sub BaseDashBoardBlock_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If Not e.Control Is TableLayoutPanel1 AndAlso _
        Not e.Control Is lblModifiy AndAlso _
         Not e.Control Is lblMaxReturn AndAlso _
          Not e.Control Is pcZoom Then
            If e.Control.Name <> "btnClose" Then
                If Not m_pnl Is Nothing Then
                    m_pnl.Controls.Add(e.Control)
                End If
            End If
        End If


    End Sub

    Private Sub Panel1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        e.Control.BringToFront()


    End Sub

    Private Sub lblModifiy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblModifiy.Click
        Me.modifiyMnu.Show(lblModifiy, New Point(0, lblModifiy.Height))
    End Sub

    Private Sub BaseDashBoardBlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RaiseTemplateChange()
    End Sub
    ''' <summary>
    ''' Removing the handler before adding it keeps a single Activated subscription when the control
    ''' is reparented more than once within the same form.
    ''' </summary>
    Private Sub BaseDashBoardBlock_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        If Not Me.ParentForm Is Nothing Then
            RemoveHandler Me.ParentForm.Activated, AddressOf Parent_Changed
            AddHandler Me.ParentForm.Activated, AddressOf Parent_Changed
        End If
    End Sub
    Private Sub Parent_Changed(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Public Sub RefreshReport()
        RaiseTemplateChange()
    End Sub

#End Region

#Region "Form Properties"

    ''' <summary>
    ''' Field defaults: the period starts at CurrentDay, no template, the Blue style, 10 rows, and
    ''' header and footer both shown.
    ''' </summary>
    Private m_IntervalType As DashBorderPeriodType = DashBorderPeriodType.CurrentDay
    Private m_TemplateType As DashBordTemplate = DashBordTemplate.None
    Private m_ColorStyle As DashColorStyle = DashColorStyle.Blue
    Private m_MaxReturn As Integer = 10
    Private m_ShowHeader As Boolean = True
    Private m_ShowFooter As Boolean = True

#End Region


#Region "Dash Board Template"
    ''' <summary>
    ''' The early exit for an equal value prevents a redundant reload. Choosing 10 again in the
    ''' selector while MaxReturn is already 10 raises nothing.
    ''' </summary>
    <System.ComponentModel.DefaultValue(10)> Public Property MaxReturn() As Integer
        Get
            Return m_MaxReturn
        End Get
        Set(ByVal value As Integer)
            If m_MaxReturn = value Then
                Exit Property
            End If
            m_MaxReturn = value
            RaiseTemplateChange()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> Public Property DoFirstReport() As Boolean
        Get
            Return m_DoFirstReport
        End Get
        Set(ByVal value As Boolean)
            m_DoFirstReport = value
            If Not MyPanel Is Nothing Then

            End If
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> Public Property DoSndReport() As Boolean
        Get
            Return m_DoSndReport
        End Get
        Set(ByVal value As Boolean)
            m_DoSndReport = value

        End Set
    End Property

    ''' <summary>
    ''' Row 0 of TableLayoutPanel1 holds the header. Setting its height to 0 collapses it, and the
    ''' title, row-count selector and modify label are hidden with it.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> Public Property ShowHeader() As Boolean
        Get
            Return m_ShowHeader
        End Get
        Set(ByVal value As Boolean)
            m_ShowHeader = value
            If value Then
                TableLayoutPanel1.RowStyles(0).Height = 29
            Else
                TableLayoutPanel1.RowStyles(0).Height = 0
            End If
            lblTitle.Visible = value

            lblMaxReturn.Visible = value

            lblModifiy.Visible = value

        End Set
    End Property
    ''' <summary>
    ''' Row 2 is the footer row. It is set to 21 or collapsed to 0, the same way ShowHeader handles
    ''' row 0.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> Public Property ShowFooter() As Boolean
        Get
            Return m_ShowFooter
        End Get
        Set(ByVal value As Boolean)
            m_ShowFooter = value
            If value Then
                TableLayoutPanel1.RowStyles(2).Height = 21
            Else
                TableLayoutPanel1.RowStyles(2).Height = 0
            End If
        End Set
    End Property
    ''' <summary>
    ''' Every TemplateChanged goes through here: Load, RefreshReport, the refresh button, MaxReturn
    ''' and TemplateType. The INitd guard drops calls made during construction.
    ''' </summary>
    Private Sub RaiseTemplateChange()

        If Not INitd Then Exit Sub
        RaiseEvent TemplateChanged(TemplateType)
    End Sub

    ''' <summary>
    ''' The setter always raises IntervalChanged, even when the same period is chosen again. Each
    ''' range ends at Now and starts a whole number of days, months or years earlier. For example,
    ''' LastMonth chosen on 15 March gives 15 February to 15 March at the current time.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(DashBorderPeriodType), "0")> Public Property IntervaluType() As DashBorderPeriodType
        Get
            Return m_IntervalType
        End Get

        Set(ByVal value As DashBorderPeriodType)
            Dim startDate, EndDate As Date
            Me.m_IntervalType = value

            ' CurrentDay, AllTimes and Custom match no case here. For those periods both dates are
            ' raised at Date's default value (midnight, 1 January of year 1), so a handler must
            ' read IntervaluType to tell them apart.
            Select Case value
                Case DashBorderPeriodType.Last2Years
                    startDate = Now().AddYears(-2)
                    EndDate = Now

                Case DashBorderPeriodType.Last5Years
                    startDate = Now().AddYears(-5)
                    EndDate = Now
                Case DashBorderPeriodType.LastYear
                    startDate = Now().AddYears(-1)
                    EndDate = Now

                Case DashBorderPeriodType.Last6Month
                    startDate = Now.AddMonths(-6)
                    EndDate = Now
                Case DashBorderPeriodType.LastMonth
                    startDate = Now.AddMonths(-1)
                    EndDate = Now
                Case DashBorderPeriodType.LastWeek
                    startDate = Now.AddDays(-7)
                    EndDate = Now
            End Select
            DesignSetConString()
            RaiseEvent IntervalChanged(startDate, EndDate)

        End Set
    End Property

    ''' <summary>
    ''' Storing the value, setting the title and raising TemplateChanged happen in that order, so
    ''' handlers already see the new TitleText. Only the first eleven templates get a title here;
    ''' for the others TitleText keeps whatever was set before.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(DashColorStyle), "0")> Public Property TemplateType() As DashBordTemplate
        Get
            Return m_TemplateType
        End Get
        Set(ByVal value As DashBordTemplate)
            m_TemplateType = value
            DesignSetConString()
            Select Case value
                Case DashBordTemplate.BestSellingCategories
                    TitleText = "Best Selling Categories"
                Case DashBordTemplate.BestSellingEmployees
                    TitleText = "Best Selling Employees"
                Case DashBordTemplate.BestSellingItems
                    TitleText = "Best Selling Items"
                Case DashBordTemplate.InventorySummary
                    TitleText = "Inventory Summary"
                Case DashBordTemplate.SalesOverPeriod
                    TitleText = "Sales Over Period"
                Case DashBordTemplate.SalesOverTime
                    TitleText = "Sales Over Time"
                Case DashBordTemplate.TopProfitableItems
                    TitleText = "Top Profitable Items"
                Case DashBordTemplate.TopRunOutItems
                    TitleText = "Top Run Out Items"
                Case DashBordTemplate.OutOfStock
                    TitleText = "Out Of Stock"
                Case DashBordTemplate.OverStock
                    TitleText = "Over Stock"
                Case DashBordTemplate.SalesSummary
                    TitleText = "Sales Summary"
            End Select
            RaiseTemplateChange()

        End Set
    End Property
    Public Event TemplateChanged(ByVal Type As DashBordTemplate)
    Public Event IntervalChanged(ByVal StartDate As Date, ByVal EndDate As Date)
    Public Event PrintRequest(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' Yellow uses a light-yellow gradient with an olive border, and Blue a grey-blue gradient with
    ''' the POS default back colour as the border. Both use navy text.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(DashColorStyle), "1")> Public Property ColorStyle() As DashColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As DashColorStyle)
            m_ColorStyle = value
            Select Case value
                Case DashColorStyle.Yellow
                    lblTitle.Parameters.Colors.BackColors = _
                    New Color() {Color.FromArgb(255, 255, 192), Color.FromArgb(255, 255, 128)}
                    lblTitle.Parameters.Colors.BorderColor = System.Drawing.Color.Olive
                    lblTitle.Parameters.Colors.ForeColor = Color.Navy

                Case DashColorStyle.Blue
                    lblTitle.Parameters.Colors.BackColors = _
                    New Color() {Color.FromArgb(226, 231, 236), Color.FromArgb(238, 243, 248)}
                    lblTitle.Parameters.Colors.BorderColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
                    lblTitle.Parameters.Colors.ForeColor = System.Drawing.Color.Navy
            End Select
            ' The two header controls beside the title copy its first gradient colour so they
            ' blend into it after a style change.
            lblModifiy.BackColor = lblTitle.Parameters.Colors.BackColors(0)
            lblMaxReturn.BackColor = lblModifiy.BackColor

        End Set
    End Property
    Private m_pnl As Panel
    Private m_Text As String
    Private m_Zoomed As Boolean
    Private m_DoFirstReport As Boolean = True
    Private m_DoSndReport As Boolean = True


    ''' <summary>
    ''' Assigning Nothing clears the field but leaves the layout alone. A panel is placed in row 1
    ''' of the layout table, spans both columns and fills the cell. Location and Size are overridden
    ''' by the Fill docking once layout runs.
    ''' </summary>
    Public Property MyPanel() As Panel
        Get
            Return m_pnl
        End Get
        Set(ByVal value As Panel)

            m_pnl = value
            If value Is Nothing Then Exit Property
            Dim ctl As Control

            TableLayoutPanel1.Controls.Add(m_pnl, 0, 1)

            m_pnl.BackColor = System.Drawing.Color.WhiteSmoke
            TableLayoutPanel1.SetColumnSpan(m_pnl, 2)
            m_pnl.Dock = System.Windows.Forms.DockStyle.Fill
            m_pnl.Location = New System.Drawing.Point(4, 33)
            m_pnl.Margin = New System.Windows.Forms.Padding(4)
            m_pnl.Size = New System.Drawing.Size(484, 271)
            m_pnl.TabIndex = 1

            ' The controls are copied to an array first, because adding each one to m_pnl removes
            ' it from Me.Controls and would change the collection during the loop.
            Dim ctls(Me.Controls.Count - 1) As Control
            Me.Controls.CopyTo(ctls, 0)
            For Each ctl In ctls
                If Not ctl Is TableLayoutPanel1 AndAlso _
                Not ctl Is lblModifiy AndAlso _
                   Not ctl Is lblMaxReturn AndAlso _
                    Not ctl Is pcZoom Then
                    m_pnl.Controls.Add(ctl)
                End If

            Next
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(System.String), "")> _
    <System.ComponentModel.Browsable(True)> Public Property TitleText() As String
        Get
            Return m_Text
        End Get
        Set(ByVal value As String)
            m_Text = value
            lblTitle.Text = value
        End Set
    End Property
    ''' <summary>
    ''' The early exit on an unchanged value is what keeps the nested "Zoomed = False" call from
    ''' ChangeZoom from looping. m_Zoomed is updated before ChangeZoom runs, so that nested set sees
    ''' True and proceeds.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> Public Property Zoomed() As Boolean
        Get
            Return m_Zoomed
        End Get
        Set(ByVal value As Boolean)
            Dim img As Bitmap
            If m_Zoomed = value Then Exit Property

            m_Zoomed = value
            If value = True Then
                pcZoom.Visible = True
                img = New Bitmap(My.Resources.Zoom_Out, 18, 18)

            Else
                pcZoom.Visible = True
                img = New Bitmap(My.Resources.Zoom_In, 18, 18)
            End If
            ' The old bitmap is disposed only after the new one is assigned, so the picture box
            ' never holds a disposed image.
            Dim oldImg As Image = pcZoom.Image
            pcZoom.Image = img
            If Not oldImg Is Nothing Then oldImg.Dispose()
            ChangeZoom()
        End Set
    End Property

    Private Sub pcZoom_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcZoom.Click, pnlZoom.Click
        Zoomed = Not Zoomed
    End Sub

    Private Sub RaisePrintRequested()
        RaiseEvent PrintRequest(Me, New System.EventArgs())
    End Sub
#End Region

#Region "View Detail"
    'Detail View
    Private prevParent As Control
    ''' <summary>
    ''' The zoom host is created on first use and then kept. Its PrintClicked handler is therefore
    ''' attached once and is re-raised as this block's PrintRequest, with the block as sender.
    ''' </summary>
    Private ReadOnly Property ZommedCTl() As BaseAdminControl
        Get
            If m_bsCtl Is Nothing Then
                m_bsCtl = New BaseAdminControl
                m_bsCtl.DisposeForm = False
                m_bsCtl.ShowMenu = False
                m_bsCtl.ShowPrintButton = True
                AddHandler m_bsCtl.PrintClicked, AddressOf RaisePrintRequested
            End If
            Return m_bsCtl
        End Get
    End Property
    ''' <summary>
    ''' The fields below record the table cell and spans the block had before zooming, so the same
    ''' place can be restored afterwards.
    ''' </summary>
    Dim m_bsCtl As BaseAdminControl
    Dim clnID As Integer
    Dim rowInd As Integer
    Dim clnSpan As Integer
    Dim rowSpan As Integer
    ''' <summary>
    ''' Zooming in records the parent and, for a TableLayoutPanel, the column, row and spans. It
    ''' then moves the block into the zoom host and shows it modally. ShowDialog blocks until the
    ''' dialog closes; setting Zoomed to False then re-enters this method on the restore branch.
    ''' Restoring adds the block back to the recorded parent, which takes it out of the host. Spans
    ''' are reapplied only when they exceed 1, the table default. If the restore starts while the
    ''' dialog is still open (the zoom picture clicked inside it), the host form is hidden, which
    ''' ends ShowDialog. ZoomChanged is raised at the end of both branches.
    ''' </summary>
    Private Sub ChangeZoom()


        If Zoomed Then
            prevParent = Me.Parent
            If TypeOf (prevParent) Is TableLayoutPanel Then
                With CType(prevParent, TableLayoutPanel)
                    clnID = .GetColumn(Me)
                    rowInd = .GetRow(Me)
                    clnSpan = .GetColumnSpan(Me)
                    rowSpan = .GetRowSpan(Me)
                End With
            End If
            Me.ZommedCTl.Controls.Add(Me)
            Me.Dock = DockStyle.Fill
            Me.ZommedCTl.IsModal = True
            Me.ZommedCTl.ShowDialog()
            ' If the block was disposed while the dialog was open, there is nothing to restore.
            If Me.IsDisposed = False Then
                Zoomed = False
            End If
        Else
            If Not prevParent Is Nothing Then
                Try
                    ' Layout is suspended while the block is re-inserted, and the Finally block
                    ' resumes it and repaints even if the add throws. The exception is still
                    ' rethrown.
                    prevParent.SuspendLayout()
                    If TypeOf (prevParent) Is TableLayoutPanel Then
                        With CType(prevParent, TableLayoutPanel)
                            .Controls.Add(Me, clnID, rowInd)
                            If rowSpan > 1 Then
                                .SetRowSpan(Me, rowSpan)
                            End If
                            If clnSpan > 1 Then
                                .SetColumnSpan(Me, clnSpan)
                            End If
                        End With
                    Else
                        prevParent.Controls.Add(Me)
                    End If
                Catch ex As Exception
                    Throw
                Finally
                    prevParent.ResumeLayout()
                    prevParent.Invalidate()
                End Try

            End If

            If Not ZommedCTl.ParentForm Is Nothing Then
                ZommedCTl.ParentForm.Hide()
            End If
        End If
        RaiseEvent ZoomChanged(Me, New EventArgs)
    End Sub

    Public Event ZoomChanged(ByVal sender As Object, ByVal e As EventArgs)


#End Region

    ''' <summary>
    ''' Keeps the selector 8 pixels from the right edge with the modify label directly to its left.
    ''' For a block 492 wide, a selector 60 wide sits at Left 424, and a modify label 40 wide at
    ''' Left 384.
    ''' </summary>
    Private Sub BaseDashBoardBlock_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        lblMaxReturn.Left = Me.Width - lblMaxReturn.Width - 8
        lblMaxReturn.Top = 4
        lblModifiy.Top = 10
        lblModifiy.Left = lblMaxReturn.Left - lblModifiy.Width
    End Sub

    Private Sub CurrentBusinessDayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentBusinessDayToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.CurrentDay
    End Sub
    ''' <summary>
    ''' In the designer, when no connection string is set, this supplies a fixed design-time
    ''' connection string and company ID. At run time, or once a connection string exists, it
    ''' changes nothing. Both the IntervaluType and TemplateType setters call it before raising
    ''' events.
    ''' </summary>
    Protected Sub DesignSetConString()
        If Me.DesignMode AndAlso Dramelio.Common.Services.ConnectionString = "" Then
            Dramelio.Common.Services.ConnectionString = "Data Source=10.10.10.10;Initial Catalog=pos;Integrated Security=false;User Id=sa;password=<password>;"
            Dramelio.Common.Services.CurrentCompanyID = 1001
        End If
    End Sub

    Private Sub lblMaxReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' The INitd check stops the constructor's SelectedIndex assignment from setting MaxReturn.
    ''' MaxReturn reloads only when the parsed number differs from the current value.
    ''' </summary>
    Private Sub lblMaxReturn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxReturn.SelectedIndexChanged
        Dim newMax As Integer
        Try
            If Not INitd Then Exit Sub
            ' Val reads the leading number, so "Unlimited" becomes 0. A conversion exception is
            ' swallowed and MaxReturn is left as it was.
            newMax = CInt(Val(lblMaxReturn.SelectedItem))
        Catch ex As Exception
            Exit Sub
        End Try
        MaxReturn = newMax
    End Sub

    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

    End Sub

    ''' <summary>
    ''' Each period menu item only sets IntervaluType. That setter computes the dates and raises
    ''' IntervalChanged, which triggers the reload.
    ''' </summary>
    Private Sub Last2YearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last2YearToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.Last2Years
    End Sub

    Private Sub Last5YearsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last5YearsToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.Last5Years
    End Sub

    Private Sub Last6MonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last6MonthToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.Last6Month
    End Sub

    Private Sub LastMonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastMonthToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.LastMonth
    End Sub

    Private Sub LastWeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastWeekToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.LastWeek
    End Sub

    Private Sub AllTimesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllTimesToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.AllTimes
    End Sub

    Private Sub LsatYearToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LsatYearToolStripMenuItem.Click
        IntervaluType = DashBorderPeriodType.LastYear

    End Sub

    ''' <summary>
    ''' INitd is False until the last step of the constructor. RaiseTemplateChange and the row-count
    ''' handler both check it.
    ''' </summary>
    Dim INitd As Boolean
    ''' <summary>
    ''' The refresh button raises TemplateChanged with the current template, so handlers reload with
    ''' unchanged settings.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        RaiseTemplateChange()
    End Sub
End Class
