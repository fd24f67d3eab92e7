' A user control that shows logged user actions from LogActions, joined to action types and
' employees, in a grid. Rows are filtered by action type, employee, date range and current
' company. In check mode, set through LogForCheck and then CheckNum, rows are limited to one case
' and the employee and check selectors are hidden. Each selector or parameter change calls
' LoadReport, which rebuilds the SQL text from scratch. LogForCheck must be set before CheckNum,
' because assigning CheckNum reloads at once.
Imports System.Data.SqlClient
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS
Imports Dramelio.POS.Tables

Public Class UserLogViewer
    ''' <summary>
    ''' Case number used in check mode; a value of zero or less adds no case filter.
    ''' </summary>
    Private m_CheckNum As Integer
    Private m_LogForCheck As Boolean
    Public Property CheckNum() As Integer
        Get
            Return m_CheckNum
        End Get
        Set(ByVal value As Integer)
            m_CheckNum = value
            ' Reload reads LogForCheck, so if CheckNum is set first the general log loads instead
            ' of the case log.
            Reload()
        End Set
    End Property
    Public Property LogForCheck() As Boolean
        Get
            Return m_LogForCheck
        End Get
        Set(ByVal value As Boolean)
            m_LogForCheck = value
        End Set
    End Property
    Private Sub Reload()
        ' In check mode the bound list holds only the order loaded for CheckNum, and the first two
        ' layout rows collapse so the third row takes the full height.
        If LogForCheck And m_CheckNum > 0 Then
            Dim cases As New POSOrders
            cases.Add(POSOrderDataSource.Load(CheckNum, Nothing))
            CasesBindingSource.DataSource = cases
            TableLayoutPanel1.RowStyles(0).Height = 0
            TableLayoutPanel1.RowStyles(1).Height = 0
            TableLayoutPanel1.RowStyles(2).Height = 100
            TableLayoutPanel1.RowStyles(2).SizeType = SizeType.Percent
        End If
        ' Runs even when the check condition fails, so a CheckNum of 0 still loads the general
        ' filtered log.
        LoadReport()
    End Sub
    Private Sub UsserLogView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cboEmployees_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployees.SelectedIndexChanged
        If ParentForm IsNot Nothing AndAlso ParentForm.Visible Then LoadReport()
    End Sub

    Private Sub cboArchives_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ParentForm IsNot Nothing AndAlso ParentForm.Visible Then LoadReport()
    End Sub

    Private Sub LoadReport()
        Try

            If LogForCheck Then
                cboEmployees.Visible = False
                cboCheck.Visible = False
            End If
            Dim dt As New DataTable
            Dim parameters() As SqlParameter
            ' The bracketed and plain aliases become the grid's column headers.
            Dim fields As String = "Select LogActions.TDate [Date And Time] ,Emps.Name [Employee], ActionTypes.DisplayName Action , LogActions.Log , LogActions.MachineName  "

            ' In check mode the employee name is added a second time as the last column, which
            ' gvLog_DataBindingComplete then hides.
            If LogForCheck Then fields += "  , Emps.Name Employee"

            fields += " from LogActions "

            Dim whereClause As String = ""
            fields += " Inner Join ActionTypes On EnumValue = LogActions.Action"
            fields += " Inner Join Employees Emps on LogActions.UserID = Emps.ID "
            ' The case filter is appended to the employee join condition rather than the where
            ' clause; with an inner join it still drops rows from other cases.
            If LogForCheck AndAlso CheckNum > 0 Then fields += " And LogActions.CaseID = " & CheckNum
            whereClause = ""
            Dim type As ActionType
            Try
                ' Text that is not an ActionType name makes Parse throw, and the empty Catch then
                ' leaves the action filter out; ActionType.Null also adds no filter.
                type = CType([Enum].Parse(GetType(ActionType), cboActionType.Text), ActionType)
                If type <> ActionType.Null Then
                    If whereClause <> "" Then whereClause += " and "
                    whereClause += " Action = " & CType(type, Integer)
                End If
            Catch ex As Exception

            End Try
            ' Employee and date filters apply only in general mode; in check mode parameters stays
            ' Nothing and the case's rows for every date are returned.
            If Not LogForCheck Then
                If Not cboEmployees.SelectedValue Is Nothing AndAlso cboEmployees.Visible Then
                    If CInt(cboEmployees.SelectedValue) > 0 Then
                        If whereClause <> "" Then whereClause += " and "
                        whereClause += " UserID = " & CInt(cboEmployees.SelectedValue)
                    End If
                End If


                If whereClause <> "" Then whereClause += " and "

                whereClause += " Tdate  between @StartDate And @EndDate "
                parameters = New SqlParameter() {New SqlParameter("StartDate", ReporterOptions1.StartDate), New SqlParameter("EndDate", ReporterOptions1.EndDate)}
            End If
            If whereClause <> "" Then whereClause += " and "
            ' The company filter is always appended, so the where clause is never empty; with
            ' employee 5 and no action type it reads " where  UserID = 5 and Tdate between
            ' @StartDate And @EndDate and CompanyID = n".
            whereClause += " CompanyID = " & Dramelio.Common.Services.CurrentCompanyID
            If whereClause <> "" Then whereClause = " where " & whereClause

            fields += whereClause
            Dramelio.Data.Tools.DbTools.Fill(dt, fields, Services.GetConnectionString, parameters)
            gvLog.DataSource = dt
            ' Setting None and then DisplayedCells makes each column re-measure against the newly
            ' bound data.
            For i As Integer = 0 To gvLog.Columns.Count - 1
                gvLog.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                gvLog.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
            Next
            If ParentForm Is Nothing Then Exit Sub
            gvLog.Update()
        Catch ex As Exception
            ' Any failure while building or running the query is shown in a message box instead of
            ' being raised.
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Private Sub cboCheck_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCheck.SelectedIndexChanged
        If ParentForm IsNot Nothing AndAlso ParentForm.Visible Then LoadReport()
    End Sub

    Private Sub PreLoad()
        Dim empls As New Model.Employees.EmployeeCollection
        empls.Load("")
        Dim emp As New Model.Employees.Employee
        ' A placeholder employee at index 0 gives the combo an unfiltered "[All]" choice.
        emp.Name = "[All]"
        empls.Insert(0, emp)

        EmployeeBindingSource.DataSource = empls
        CommonPOSTools.GetEnumValues(GetType(ActionType), cboActionType)
        ' Selecting Null means the first load applies no action filter.
        cboActionType.SelectedValue = ActionType.Null
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Services.ConnectionString = "" Then Exit Sub
        PreLoad()
        gvLog.SetDefaultTemplate()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ParentForm.Dispose()
    End Sub

    Private Sub gvLog_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvLog.DataBindingComplete
        For i As Integer = 0 To gvLog.Columns.Count - 1
            gvLog.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        Next
        If LogForCheck AndAlso CheckNum > 0 Then
            ' Hides the duplicated employee column that LoadReport adds in check mode.
            gvLog.Columns(gvLog.Columns.Count - 1).Visible = False
        End If

    End Sub

    Private Sub chkOpenedCases_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ParentForm.Dispose()
    End Sub

    Private Sub ReporterOptions1_ParametersChanged(ByVal sender As System.Object, ByVal e As ReportParameters) Handles ReporterOptions1.ParametersChanged
        ' Date-range changes reload only once the parent form exists, is not disposed and is
        ' visible.
        If ParentForm Is Nothing OrElse ParentForm.IsDisposed OrElse Not ParentForm.Visible Then Exit Sub
        LoadReport()

    End Sub

    Private Sub cboActionType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActionType.SelectedIndexChanged
        ' Unlike the other selectors, this handler has no parent-form check, so it can also run
        ' when PreLoad sets the selection in the constructor.
        LoadReport()
    End Sub
End Class
