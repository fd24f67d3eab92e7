' Shows an admin dashboard with three grids: clocked-in employees with their previewed commission,
' a totals grid filled from the closed-case detail report, and a report block driven by a cloned
' stored report. The constructor shapes the totals grid's columns before any data arrives. Load
' then runs RefreshReport, which binds the employee grid, adds its columns and starts a background
' thread that fills the totals grid through ClosedTbBS. Clicking column 2 of the employee grid
' clocks that employee out and rebinds the list. Load, RefreshReport, PrepareTotalReport and
' GetTableDisplayName return early when ConnectionString is empty.
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms.GAMsgBox
Imports Dramelio.Common.Services

Public Class ArcEmpCommission

    ''' <summary>
    ''' Rebuilds the employee grid's data by overwriting each clocked-in employee's Desc with the
    ''' commission string the archive preview holds for its ID. The collection then becomes the
    ''' grid's data source. The clocked-in list is fetched again on every call, so it changes after
    ''' a clock-out.
    ''' </summary>
    Private Sub RefreshEmpReport()
        Dim ARC As New Dramelio.Financial.Archive
        Dim EMPCOL As Dramelio.Model.Employees.EmployeeCollection
        Dim CLOCKED As Dramelio.Model.Employees.Commissions.PreviewCommissionReturn = _
            ARC.PreviewEmployeeComissions()

        EMPCOL = Dramelio.Model.Employees.EmployeeCollection.GetClockedInEmployees

        For Each emp As Dramelio.Model.Employees.Employee In EMPCOL
            ' Desc carries the commission text, which is why the Commission column added in
            ' RefreshReport binds to "Desc".
            emp.Desc = CStr(CLOCKED.GetEmpCom(emp.ID))
        Next

        ' Column generation is off, so only the columns RefreshReport adds explicitly appear and
        ' the employees' other properties get no columns.
        Me.MDGComm.Grid.AutoGenerateColumns = False
        Me.MDGComm.Grid.DataSource = EMPCOL

        ' On the first call, from RefreshReport, no columns exist yet, and this check keeps the
        ' index Count - 1 from being -1.
        If Me.MDGComm.Grid.Columns.Count > 0 Then
            Me.MDGComm.Grid.Columns(Me.MDGComm.Grid.Columns.Count - 1).DefaultCellStyle = Nothing
        End If

        Me.MDGComm.Grid.AlternatingRowsDefaultCellStyle = Nothing

    End Sub

    Private Sub RefreshReport()

        If ConnectionString = "" OrElse _
           IsEmployeeLoggedIn(False) = False Then Exit Sub

        Dim TotalsTable As DataTable
        Dim EC As New List(Of Dramelio.Model.Employees.Commissions.EmployeeComission)
        Dim CRR As Dramelio.Reports.Report


        Dim dlgT As System.Threading.Thread

        MGDTotals.lblTitle.Text = " Summary"
        ' Binding happens before the columns exist; with column generation off, the Name and
        ' Commission columns added next pick up the data through their DataPropertyName.
        RefreshEmpReport()


        Me.MDGComm.Grid.Columns.Add("ClnName", "Employee")
        Me.MDGComm.Grid.Columns(0).DataPropertyName = "Name"
        Me.MDGComm.Grid.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Me.MDGComm.Grid.Columns.Add("ClnCommission", "Commission")
        Me.MDGComm.Grid.Columns(1).DataPropertyName = "Desc"

        Me.MDGComm.lblTitle.Text = " Clocked In Employees"

        ' The totals grid is filled on a separate thread while this method goes on, so the report
        ' setup below does not wait for the closed-case query.
        dlgT = GetNewThread(AddressOf BuildCloseTablesReport)
        dlgT.Start()

        CRR = Dramelio.Reports.ReportCollection.GetReport(123, Dramelio.Reports.CustomReportGroupType.Reports)
        ' The report is cloned before TotalSQL is cleared, so the instance GetReport returned is
        ' not changed.
        CRR = DirectCast(CRR.Clone, Dramelio.Reports.Report)
        CRR.TotalSQL = ""
        ' One ReporterOptionsV2 is created on first use and kept in rptopt; the block's Options is
        ' reassigned only when it holds a different instance.
        If Me.rptopt Is Nothing Then Me.rptopt = New ReporterOptionsV2
        Me.rptopt.Type = ReporterOptionsV2.OptionType.SimpleReport
        If Not Me.MultiGridDashBlock1.Options Is Me.rptopt Then Me.MultiGridDashBlock1.Options = Me.rptopt


        Me.MultiGridDashBlock1.lblModifiy.Visible = False
        Me.MultiGridDashBlock1.lblMaxReturn.Visible = False
        Me.MultiGridDashBlock1.btnClose.Visible = False
        Me.MultiGridDashBlock1.CrReport = CRR


        Me.MDGComm.lblModifiy.Visible = False
        Me.MDGComm.lblMaxReturn.Visible = False
        Me.MDGComm.btnClose.Visible = False


        Me.MGDTotals.lblModifiy.Visible = False
        Me.MGDTotals.lblMaxReturn.Visible = False
        Me.MGDTotals.btnClose.Visible = False

        TotalsTable = New DataTable
        Me.MDGComm.gvTotals.DataSource = TotalsTable
        ' Both blocks' totals grids share one empty table.
        Me.MGDTotals.gvTotals.DataSource = TotalsTable
        Me.MDGComm.Grid.ShowRemoveCln = True
        Me.MDGComm.Grid.Columns(Me.MDGComm.Grid.Columns.Count - 1).DefaultCellStyle = Nothing
        Me.MDGComm.Grid.AlternatingRowsDefaultCellStyle = Nothing
        If Me.MDGComm.Grid.Columns.Count > 0 Then Me.MDGComm.Grid.Columns(Me.MDGComm.Grid.Columns.Count - 1).DefaultCellStyle = Nothing
        AddHandler Me.MDGComm.Grid.CellClick, AddressOf gvClockedIn_CellClick

    End Sub

    Private Sub gvClockedIn_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        ' RowIndex -1 is the header row. Column index 2 is the first column after Name (0) and
        ' Commission (1), and a click on it clocks the row's employee out.
        If e.RowIndex > -1 AndAlso e.ColumnIndex = 2 Then

            ' DataBoundItem is the Employee from the collection bound in RefreshEmpReport.
            Dim emp As Dramelio.Model.Employees.Employee = DirectCast(DirectCast(sender, POSDataGrid).Rows(e.RowIndex).DataBoundItem, Model.Employees.Employee)

            If Not emp Is Nothing Then

                emp.ClockOut()
                ' Rebinding reads the clocked-in employees and their commissions again, so the
                ' grid reflects the clock-out.
                RefreshEmpReport()

            End If

        End If

    End Sub


    Private Sub ArcEmpCommission_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Docking is set before the connection check so the layout applies even when no data
        ' loads.
        Me.MultiGridDashBlock1.Dock = DockStyle.Fill

        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub


        RefreshReport()

    End Sub
    ''' <summary>
    ''' Runs on the thread started by RefreshReport; any exception is caught here and shown rather
    ''' than leaving the thread.
    ''' </summary>
    Private Sub BuildCloseTablesReport()
        Try
            Dim repT As New POS.Reporting.AdminReporter
            Dramelio.POS.UI.Forms.BaseControl.SetDataSource(Me.MGDTotals.Grid, repT.GetDetailReport(Order.CaseStatus.Closed), ClosedTbBS)
        Catch ex As Exception
            ShowMsgbox(ex)
        End Try
    End Sub


    ''' <summary>
    ''' The totals grid is bound to ClosedTbBS with two fixed columns: column 0 for theName, and a
    ''' placeholder column 1 that PrepareTotalReport renames to Total and binds to theValue. Both
    ''' columns must exist before PrepareTotalReport runs, since it styles them by index.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MGDTotals.Grid.DataSource = Me.ClosedTbBS
        Me.MGDTotals.Grid.AutoGenerateColumns = False
        Me.MGDTotals.Grid.Columns.Clear()
        Me.MGDTotals.Grid.Columns.Add("", "")
        Me.MGDTotals.Grid.Columns(0).DataPropertyName = "theName"

        Me.MGDTotals.Grid.Columns.Add("", "2")
        PrepareTotalReport(MGDTotals.Grid)

    End Sub


    Private rptopt As ReporterOptionsV2


#Region "Reporting"

    ''' <summary>
    ''' Lays out the totals grid by keeping columns 0 and 1, styling them, and then adding one
    ''' column per report table type, cloned from column 1 and bound to theValue2 upward.
    ''' </summary>
    Private Sub PrepareTotalReport(ByVal GV As POSDataGrid)

        If ConnectionString = "" Then Exit Sub

        Dim x, i As Integer
        Try
            ' A failed lookup is ignored and leaves CurrentTableTypes as it was. If the field is
            ' still Nothing, the method stops after styling the first two columns.
            CurrentTableTypes = POS.Reporting.POSReporter.GetReportTableTypes
        Catch ex As Exception
        End Try

        ' Strips every column past index 1. For 5 columns, the inner loop removes index 2 three
        ' times and leaves 2, and the outer loop's later passes find nothing to remove.
        For x = 2 To GV.Columns.Count - 1
            While x <= GV.Columns.Count - 1
                GV.Columns.RemoveAt(x)
            End While
        Next

        GV.RowTemplate.Height = 24

        GV.Columns(0).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
        GV.Columns(0).HeaderCell.Style.BackColor = basePOSPreferences.DefaultBackColor
        GV.Columns(0).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        GV.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        GV.Columns(1).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
        GV.Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(1).HeaderCell.Style.BackColor = basePOSPreferences.DefaultBackColor
        GV.Columns(1).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(1).HeaderText = "Total"
        GV.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(1).DefaultCellStyle.Font = New Font(GV.Columns(1).DefaultCellStyle.Font, FontStyle.Bold)
        GV.Columns(1).DataPropertyName = "theValue"

        GV.CellBorderStyle = DataGridViewCellBorderStyle.None
        If CurrentTableTypes Is Nothing Then Exit Sub

        For i = 0 To CurrentTableTypes.Length - 1
            ' Table type i goes in column i + 2, since columns 0 and 1 hold the name and the
            ' total.
            Dim ind As Integer = i + 2
            If GV.Columns.Count <= ind Then
                ' A clone can share column 1's header cell and cell style and keep its display
                ' place, so each gets copies of its own and its place.
                Dim cln As DataGridViewColumn = DirectCast(GV.Columns(1).Clone, DataGridViewColumn)
                cln.HeaderCell = New DataGridViewColumnHeaderCell With {.Style = GV.Columns(1).HeaderCell.Style.Clone}
                cln.DefaultCellStyle = GV.Columns(1).DefaultCellStyle.Clone
                GV.Columns.Add(cln)
                cln.DisplayIndex = ind
            End If
            GV.Columns(ind).HeaderText = GetTableDisplayName(CurrentTableTypes(i))

            GV.Columns(ind).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
            GV.Columns(ind).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            GV.Columns(ind).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Three table types, for example, fill columns 2, 3 and 4, bound to theValue2,
            ' theValue3 and theValue4. Only the first eight types get a binding name here.
            Select Case i
                Case 0
                    GV.Columns(ind).DataPropertyName = "theValue2"
                Case 1
                    GV.Columns(ind).DataPropertyName = "theValue3"
                Case 2
                    GV.Columns(ind).DataPropertyName = "theValue4"
                Case 3
                    GV.Columns(ind).DataPropertyName = "theValue5"
                Case 4
                    GV.Columns(ind).DataPropertyName = "theValue6"
                Case 5
                    GV.Columns(ind).DataPropertyName = "theValue7"
                Case 6
                    GV.Columns(ind).DataPropertyName = "theValue8"
                Case 7
                    GV.Columns(ind).DataPropertyName = "theValue9"
            End Select
        Next i

        ' The last column fills the remaining width and is left-aligned; it is a table-type
        ' column, or column 1 when the array is empty.
        GV.Columns(GV.Columns.Count - 1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GV.Columns(GV.Columns.Count - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
        GV.Columns(GV.Columns.Count - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

    End Sub

    ''' <summary>
    ''' Holds the table types from the last successful lookup and is kept between calls.
    ''' </summary>
    Private CurrentTableTypes() As TableType

    ''' <summary>
    ''' Returns Nothing without a connection. When the lookup throws, it shows the error and returns
    ''' an empty string, so the column header is blank in both cases.
    ''' </summary>
    Private Function GetTableDisplayName(ByVal [Type] As Dramelio.TableType) As String

        Try
            If ConnectionString = "" Then Return Nothing

            Return Dramelio.POS.Tables.Tables.GetTableDisplayName([Type])

        Catch ex As Exception
            ShowMsgbox(ex)
        End Try
        Return ""
    End Function

#End Region
End Class
