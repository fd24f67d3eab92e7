' Builds and runs the employee commission report. GetSql assembles a SQL Server query over
' CaseCommissions, Employees, Cases and Archives, and Search executes it, turning each row into an
' EmpComReportItem in the shared ReportList. Search must set StartDate, EndDate and ArchiveID
' before calling GetSql, because the WHERE clause is built from those members. The filters in
' FilterParms choose which of three column layouts the query returns, and Search tells the layouts
' apart only by the reader's field count. IReporter.Generate and the parameterless Search both
' lead into the same Search path.
Imports System.Text
Imports System.Data.Common
Imports Dramelio.Common.Services
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Reports
Imports Dramelio.Common.Caching
Imports Dramelio.Model.Employees.Commissions
Imports Dramelio.Financial.Accounts

Namespace Reporting
    Public Class EmployeeComissionReport
        Inherits POSReporter
        Implements IReporter


        Sub New()
            ' Date grouping is on by default, so when any filter has a value, GetSql sums
            ' commissions per employee and period rather than listing single cases.
            GroupByDate = True
        End Sub

        ''' <summary>
        ''' The returned expression goes into both the select list and the Group By, which keeps the
        ''' two identical. Without date grouping it is the raw business date.
        ''' </summary>
        Private Function GetDateSQL() As String
            Dim Sql As String = Nothing
            If Not IsDateGrouped Then
                Return " ARC.BusinessDate "
            End If
            Select Case DateGroupType

                Case Dramelio.Reminders.DateFrequentlyType.Daily
                    Sql = "  Day(ARC.BusinessDate) "

                Case Dramelio.Reminders.DateFrequentlyType.Weekly
                    ' Moves the date back by its weekday number modulo 7. Weekday 3 moves back 3
                    ' days and weekday 7 gives 0, so the seven dates that follow a weekday-7 date
                    ' all land on that same date.
                    Sql = " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw, ARC.BusinessDate)) % 7 , ARC.BusinessDate)) "

                Case Dramelio.Reminders.DateFrequentlyType.Biweekly

                Case Dramelio.Reminders.DateFrequentlyType.Monthly
                    Sql = "  Month(ARC.BusinessDate) "


                Case Dramelio.Reminders.DateFrequentlyType.Yearly
                    Sql = "  Year(ARC.BusinessDate) "
                ' Any other group type falls back to the weekly expression.
                Case Else
                    Sql = " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw, ARC.BusinessDate)) % 7 , ARC.BusinessDate)) "

            End Select
            Return Sql
        End Function

        ''' <summary>
        ''' Looks up a filter by its lowercased name, matching the lowercase keys that FilterParms
        ''' creates. An unknown name yields Nothing.
        ''' </summary>
        Private Function GetParmValue(ByVal ParmName As String) As Object
            If FilterParms.ContainsKey(ParmName.ToLower) Then
                Return FilterParms(ParmName.ToLower).Value
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Returns the select and join part, then a WHERE clause joined from each active condition
        ''' with " and ", then the Group By part.
        ''' </summary>
        Private Function GetSql() As String

            Dim qSql = ""
            Dim SQLL As String
            Dim OrderSQL As String
            Type = Dramelio.Reports.ReportType.EmployeesComission
            ' With any filter set, the query either sums per employee and period (four columns) or
            ' lists each commission with case date, case ID and commission ID (six columns). With
            ' no filter set it only totals per employee (three columns). Search relies on these
            ' column positions.
            If IsValuesExist() Then
                If GroupByDate Then
                    SQLL = "select Emps.Name , sum(CCom.Value) ,Emps.ID ," & GetDateSQL() & " from CaseCommissions CCom Inner join Employees Emps On CCom.EmployeeID = Emps.ID"
                    OrderSQL = " Group By Emps.Name  ," + GetDateSQL() + " ,Emps.ID  "
                Else
                    SQLL = "select Emps.Name , CCom.Value ,Emps.ID,Cas.OpenDate , Cas.ID , CCOm.EmployeeCommissionID  from CaseCommissions CCom Inner join Employees Emps On CCom.EmployeeID = Emps.ID"
                    OrderSQL = ""
                End If
                SQLL &= " Inner Join Cases CAS on Cas.ID = CCom.CaseID left outer Join Archives ARC on ARc.ARchiveID = Cas.ArchiveID"

            Else
                SQLL = "select Emps.Name , sum(CCom.Value) ,Emps.ID from CaseCommissions CCom Inner join Employees Emps On CCom.EmployeeID = Emps.ID"
                SQLL = SQLL & " Inner Join Cases CAS on Cas.ID = CCom.CaseID left outer Join Archives ARC on ARc.ARchiveID = Cas.ArchiveID"
                OrderSQL = " Group By Emps.ID,Emps.Name"
            End If
            ' Both dates must be later than the default date. The actual values come from the
            ' @StartDate and @EndDate parameters handed to the reader.
            If StartDate > Nothing AndAlso EndDate > Nothing Then
                If qSql <> "" Then

                    qSql = qSql + " and "
                End If
                qSql = qSql + " Arc.BusinessDate Between @StartDate And @EndDate "
            End If
            ' ArchiveID 0, the value Search resets to, limits rows to cases with no archive. A
            ' positive ID picks that archive, and a negative one adds no filter.
            If ArchiveID = 0 Then
                If qSql <> "" Then

                    qSql = qSql + " and "
                End If
                qSql = qSql + " Cas.ArchiveID is Null "
            ElseIf ArchiveID > 0 Then
                If qSql <> "" Then

                    qSql = qSql + " and "
                End If
                qSql = qSql & " Cas.ArchiveID =" & ArchiveID
            End If
            Dim employeeId = GetParmValue("EmployeeID")
            ' The employeeid filter defaults to -1, so only a chosen employee narrows the query. A
            ' missing entry returns Nothing, which also fails this test.
            If employeeId > 0 Then
                If qSql <> "" Then

                    qSql = qSql + " and "
                End If
                qSql = qSql & " Emps.ID=" & CInt(GetParmValue("EmployeeID")).ToString
            End If
            If qSql <> "" Then
                qSql = " where " & qSql
            End If
            Return SQLL & qSql & OrderSQL

        End Function

        ''' <summary>
        ''' Returns True at the first filter that holds a date differing from Nothing, or an integer
        ''' or decimal above zero.
        ''' </summary>
        Private Function IsValuesExist() As Boolean
            For Each cParm As GASearchParm In FilterParms.Values
                Select Case cParm.DbType
                    Case DbType.DateTime, DbType.Date
                        If cParm.Value <> Nothing Then

                            Return True
                        End If
                    Case DbType.Int32, DbType.Decimal
                        If Val(cParm.Value) > 0 Then

                            Return True
                        End If
                End Select

            Next
            Return False
        End Function

        ''' <summary>
        ''' DbParameter implements IDbDataParameter, so the array passes straight to Search.
        ''' </summary>
        Private Function Fill(ByVal parms() As System.Data.Common.DbParameter) As Object Implements IReporter.Generate
            Return Search(parms)
        End Function


        Function Search() As Object
            ' With no parameters ArchiveID stays 0, so only unarchived cases are reported and no
            ' date range applies.
            Return Search(Nothing)
        End Function


        Function Search(ByVal parms() As IDbDataParameter) As List(Of EmpComReportItem)
            ' The date range and archive are reset before the parameters are read, so values from
            ' an earlier call never reach GetSql. Names are matched trimmed and
            ' case-insensitively, and every parameter is still passed to the reader.
            baseParms = parms
            MyBase.Clear()
            StartDate = Nothing
            EndDate = Nothing
            ArchiveID = 0
            If parms IsNot Nothing Then
                Dim cParm As IDataParameter
                For iCount = 0 To parms.Length - 1
                    cParm = parms(iCount)
                    If cParm.ParameterName.ToLower.Trim = "startdate" Then
                        StartDate = CDate(cParm.Value)
                    End If
                    If cParm.ParameterName.ToLower.Trim = "enddate" Then
                        EndDate = CDate(cParm.Value)
                    End If
                    If cParm.ParameterName.ToLower.Trim = "archiveid" Then
                        ArchiveID = CInt(cParm.Value)
                    End If

                Next
            Else
                StartDate = Nothing
                EndDate = StartDate
                ArchiveID = 0
            End If
            Dim Sql As String = GetSql()
            Try
                ' ReportList is the same list on every call, so clearing it also empties any
                ' result a caller kept from an earlier Search.
                ReportList.Clear()
                Dim dt As IDataReader = DbTools.ExecuteReader(Sql, parms, GetConnectionString())
                Try
                    Do While dt.Read
                        Dim reportItem As New EmpComReportItem(dt.GetString(0), dt.GetDecimal(1))
                        reportItem.EmployeeID = dt.GetInt32(2)
                        ' The field count stands in for the query layout: four columns add a date
                        ' group or date, and six also add the case ID and commission ID.
                        If dt.FieldCount > 3 Then
                            If IsDateGrouped Then
                                reportItem.Description = DateGroupType.ToString & " " & dt.GetValue(3)
                            Else
                                reportItem.ComDate = dt.GetValue(3)
                            End If

                            If dt.FieldCount > 4 Then

                                ' Column 4 is the case ID, stored as the check number. Column 5 is
                                ' the commission ID, whose description is appended.
                                reportItem.CheckNum = dt.GetInt32(4)
                                Dim comm As IEmployeeComission = EmployeeComissionExtenstion.GetComissionByID(New List(Of EmployeeComission)(), dt.GetInt32(5), Nothing)
                                reportItem.Description = reportItem.Description & comm.Description
                            End If

                        End If


                        ReportList.Add(reportItem)
                    Loop
                Finally
                    ' The reader is disposed even when a row fails to convert, and the Catch then
                    ' rethrows the exception unchanged.
                    If dt IsNot Nothing Then dt.Dispose()
                End Try

            Catch ex As Exception
                Throw

            End Try
            Return ReportList

        End Function


        Dim m_FiltParms As Dictionary(Of String, GASearchParm)
        Public Overrides ReadOnly Property FilterParms() As Dictionary(Of String, GASearchParm)
            Get


                ' Created once per instance with lowercase keys. Both dates start at Date.MinValue
                ' and the employee at -1, which GetSql treats as no employee filter.
                If m_FiltParms Is Nothing Then
                    m_FiltParms = New Dictionary(Of String, GASearchParm)

                    m_FiltParms.Add("fromdate", New GASearchParm("fromdate", Date.MinValue, DocumentType.Payment, GaControlType.DateTimePicker))
                    m_FiltParms.Add("todate", New GASearchParm("todate", Date.MinValue, DocumentType.Payment, GaControlType.DateTimePicker))

                    m_FiltParms.Add("employeeid", New GASearchParm("employeeid", -1, DocumentType.Payment, GaControlType.ComboBox))

                End If
                Return m_FiltParms
            End Get

        End Property


        Private ReadOnly Property List() As Object
            Get
                Return ReportList
            End Get

        End Property

        Dim m_ResultList As List(Of EmpComReportItem)
        Public ReadOnly Property ReportList() As List(Of EmpComReportItem)
            Get
                ' Created lazily and kept, so Search, List and SortableReportList all share one
                ' instance.
                If m_ResultList Is Nothing Then
                    m_ResultList = New List(Of EmpComReportItem)
                End If
                Return m_ResultList
            End Get
        End Property
        Public Property ReportType() As Dramelio.Reports.ReportType
            Get
                ' Always reports EmployeesComission; the setter discards assigned values.
                Return Dramelio.Reports.ReportType.EmployeesComission
            End Get
            Set(ByVal value As Dramelio.Reports.ReportType)
            End Set
        End Property

        Public ReadOnly Property SortableReportList() As SortBList(Of EmpComReportItem)
            Get
                ' Builds a new SortBList over ReportList on each read.
                Return New SortBList(Of EmpComReportItem)(ReportList)
            End Get
        End Property


    End Class
End Namespace
