' Builds point-of-sale report rows as ItemObject entries in ReportList, and the Type set on the
' instance decides which report is built. Search copies the startdate, enddate and archiveid
' parameters into StartDate, EndDate and ArchiveID, then hands off to the cases, expenses or
' employees builder. Each builder writes SQL text whose scope comes from those three values: a
' business-date range over archives, ArchiveID 0 for cases not yet archived, or one numbered
' archive. Per-table-type columns follow the shared types array, which is read from a preference
' and cleared when preferences are reset in the cache. Helpers also read instance state such as
' crTableType, CaseStatusRp and the case table names, so callers must set that state before
' calling them.
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Data.Search
Imports Dramelio.Common
Imports Dramelio.Common.Caching
Imports Dramelio.Common.Services
Imports TORVARA = Dramelio
Imports Dramelio.Data.Common
Imports Dramelio.Catalog
Imports Dramelio.Reports
Imports Dramelio.Templates
Imports Dramelio.Payments
Imports Dramelio.Financial
Imports Dramelio.Financial.Accounts
Imports Dramelio.Financial.management
Imports Dramelio.Interfaces
Imports Dramelio.Companies
Imports Dramelio.Order

Namespace Reporting
    ''' <summary>
    ''' IReporter.Generate is implemented privately and forwards to Search, so interface callers and
    ''' direct callers get the same dispatch.
    ''' </summary>
    Public Class POSReporter
        Inherits Dramelio.Reports.Reporter
        Implements Dramelio.Reports.IReporter


#Region "Members"
        ''' <summary>
        ''' Report types
        ''' </summary>
        Shared types() As TableType
        ''' <summary>
        ''' Cache of the whole TableTypes table, filled on the first GetTableDisplayName call and
        ''' kept for the life of this instance.
        ''' </summary>
        Private typesTb As DataTable
        ''' <summary>
        ''' Backing field for SkipTotal, read only by the SQL-running AddItem overload.
        ''' </summary>
        Private m_SkipTotal As Boolean = False
        ''' <summary>
        ''' Backing field for SkipFirst, read only by the SQL-running AddItem overload.
        ''' </summary>
        Private m_SkipFirst As Boolean = False
#Region "For Employee report"
        ''' <summary>
        ''' The leading space matters because the name is concatenated straight after "FROM" or
        ''' "Join". GetUdfSumValue trims it before prefixing "dbo.".
        ''' </summary>
        Dim CaseTableName As String = " Cases"
        ''' <summary>
        ''' Set together with CaseTableName by GetEmployeesReport, so the items table matches the
        ''' chosen case table.
        ''' </summary>
        Dim csItemsTb As String = "CaseItems"
        ''' <summary>
        ''' Expense table used by GetExpenseValue. It switches to the current-cases table when the
        ''' employees report runs with ArchiveID 0.
        ''' </summary>
        Dim csExpTb As String = "CasesExpenses"
#End Region
#End Region
#Region "Instances"
        Public Sub New()
            MyBase.new()
        End Sub
        ''' <summary>
        ''' Type chooses the builder in Search. MaxReturn is stored for the base reporter.
        ''' </summary>
        Public Sub New(ByVal rptType As ReportType, ByVal MaxReturn As Integer)
            MyBase.new()
            Me.Type = rptType
            Me.MaxReturn = MaxReturn
        End Sub
#End Region
#Region "Shared"

        ''' <summary>
        ''' Runs once per type load, so the handler is registered a single time and every instance
        ''' sees the shared types array cleared after a preference reset.
        ''' </summary>
        Shared Sub New()
            AddHandler CacheStorage.CacheItemReset, AddressOf ResetCache
        End Sub

#End Region
#Region "Private"
        Dim arrFilterKeys As ArrayList
        ''' <summary>
        ''' Builds one row from a per-type DataTable. For each entry in the shared types array, in
        ''' order, the row of Dtrows with the matching EnumValue supplies FieldName into slot i+1.
        ''' Only the first five types get a slot. The shared types must already be loaded by
        ''' GetReportTableTypes, because this overload does not load them itself.
        ''' </summary>
        Private Sub AddItem(ByVal Title As String, ByVal Dtrows As DataTable, ByVal drTotals As DataRow, ByVal FieldName As String)
            ' theValue starts at 0 rather than Nothing, so a type with no matching row still shows
            ' 0 in the first column.
            Dim It As New ItemObject(Title, 0)
            Dim i As Integer = 0
            For i = 0 To types.Length - 1
                For Each dr As DataRow In Dtrows.Rows
                    If dr("EnumValue") = types(i) Then
                        Select Case i
                            Case 0
                                It.theValue = dr(FieldName)
                            Case 1
                                It.theValue2 = dr(FieldName)
                            Case 2
                                It.theValue3 = dr(FieldName)
                            Case 3
                                It.theValue4 = dr(FieldName)
                            Case 4
                                It.theValue5 = dr(FieldName)

                        End Select

                    End If
                Next

            Next
            ' The grand total goes to slot types.Length+1, right after the per-type columns. With
            ' the default four types that is theValue5. With a single type the Select matches no
            ' case and no total is written.
            Select Case types.Length - 2
                Case 0
                    It.theValue3 = drTotals(FieldName)
                Case 1
                    It.theValue4 = drTotals(FieldName)
                Case 2
                    It.theValue5 = drTotals(FieldName)
                Case 3
                    It.theValue6 = drTotals(FieldName)
                Case 4
                    It.theValue7 = drTotals(FieldName)
                Case 5
                    It.theValue8 = drTotals(FieldName)
                Case 6
                    It.theValue9 = drTotals(FieldName)
            End Select
            ReportList.Add(It)
        End Sub
        
        ''' <summary>
        ''' Places Value in slot TypeLen+1, from theValue2 for 1 up to theValue6 for 5. Any other
        ''' TypeLen leaves the row with only its title. GetExpenseTotals passes rptTypes.Length, so
        ''' four types puts the value in theValue5, the same total column the cases rows use.
        ''' </summary>
        Private Sub AddItem(ByVal Title As String, ByVal Value As Decimal, ByVal TypeLen As Integer, ByVal ItemType As Integer)
            ' theValue stays Nothing, so these rows show only in the total column.
            Dim It As New ItemObject(Title, Nothing)
            Select Case TypeLen
                Case 1
                    It.theValue2 = Value
                Case 2
                    It.theValue3 = Value
                Case 3
                    It.theValue4 = Value
                Case 4
                    It.theValue5 = Value
                Case 5
                    It.theValue6 = Value
            End Select
            ReportList.Add(It)
        End Sub
        ''' <summary>
        ''' Runs SQl once per report type with a table-type filter, putting each scalar in slots 1
        ''' to 6 in order. It then runs SQl once without the filter and puts that total in slot
        ''' rptTypes.Length+1. The status filter that GetArchiveSQLPart adds comes from
        ''' CaseStatusRp, which the caller sets beforehand. SkipFirst drops the per-type queries,
        ''' and SkipTotal ends the call before the total query.
        ''' </summary>
        Private Function AddItem(ByVal Title As String, ByVal SQl As String, ByVal CloseSQL As String, ByVal rptTypes() As TableType, ByVal CaseStat As CaseStatus, ByVal ArchiveID As Integer) As Decimal
            Try
                ' This initial array is replaced before each query, because the parameters depend
                ' on whether both dates are set.
                Dim parms() As SqlClient.SqlParameter = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startDate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
                Dim Subt As Decimal = Decimal.Zero
                Dim val As Object = Nothing, sSQL As String = ""
                Dim It As New ItemObject(Title, 0)
                Dim i As Integer = 0
                If Not SkipFirst Then
                    For i = 0 To rptTypes.Length - 1
                        ' Date parameters are sent only when both dates are set. GetArchiveSQLPart
                        ' emits @StartDate and @EndDate under the same condition, so the SQL never
                        ' references a parameter that was not supplied.
                        If StartDate > Date.MinValue And EndDate > Date.MinValue Then
                            ' Fresh SqlParameter objects are created for every command, because a
                            ' parameter that is still in another command's parameter collection
                            ' cannot be added again.
                            parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startDate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
                        Else
                            parms = Nothing
                        End If
                        sSQL = SQl
                        ' The search is case-insensitive but needs spaces around "where". A query
                        ' with no " where ", such as the Quantity query, gets " where " followed
                        ' by the scope conditions. A query that already filters gets " and ".
                        If sSQL.ToLower.IndexOf(" where ") = -1 Then
                            sSQL = sSQL & " where "

                        Else
                            sSQL = sSQL & " and "
                        End If
                        ' GetArchiveSQLPart reads crTableType, so it must be set before that call.
                        ' After this function returns, crTableType is left as TableType.Unspesified, or as
                        ' the last type when SkipTotal returns early.
                        crTableType = rptTypes(i)
                        ' Final text is base query, connector, scope, table-type and status
                        ' conditions, then CloseSQL. CloseSQL is therefore placed after the scope
                        ' conditions.
                        Dim Realsql As String = sSQL & GetArchiveSQLPart() & CloseSQL


                        val = DbTools.ExecuteScaller(Realsql, parms, GetConnectionString())
                        ' Only Nothing is turned into 0. A DBNull result is stored in the slot as
                        ' is.
                        If val Is Nothing Then val = 0
                        ' The i-th type fills slot i+1. A seventh or later type still runs its
                        ' query but its value is not kept.
                        Select Case i
                            Case 0
                                It.theValue = val
                            Case 1
                                It.theValue2 = val
                            Case 2
                                It.theValue3 = val
                            Case 3
                                It.theValue4 = val
                            Case 4
                                It.theValue5 = val
                            Case 5
                                It.theValue6 = val
                        End Select
                    Next
                    If ArchiveID <> 0 Then
                        Subt = IIf(IsDBNull(val), 0, val)
                    End If
                    ' With SkipTotal, the row is added without a total column. The value returned
                    ' is the last type's result, with DBNull read as 0.
                    If SkipTotal Then
                        Subt = IIf(IsDBNull(val), 0, val)
                        ReportList.Add(It)
                        Return Subt
                    End If
                End If
                ' The total query is rebuilt from the original SQl, so no per-type condition
                ' carries over.
                sSQL = SQl
                If sSQL.ToLower.IndexOf(" where ") = -1 Then
                    sSQL = sSQL & " where "

                Else
                    sSQL = sSQL & " and "
                End If
                ' Unspesified makes GetArchiveSQLPart omit the Tbs.TableType condition, so this
                ' query covers all table types.
                crTableType = TableType.Unspesified
                sSQL = sSQL & GetArchiveSQLPart() & CloseSQL
                If StartDate > Date.MinValue And EndDate > Date.MinValue Then
                    parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startDate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
                Else
                    parms = Nothing
                End If
                val = DbTools.ExecuteScaller(sSQL, parms, GetConnectionString())
                If val Is Nothing Then val = 0
                ' The total slot is rptTypes.Length+1. For example, three types put it in
                ' theValue4, after the values in theValue to theValue3.
                Select Case rptTypes.Length - 1
                    Case 0
                        It.theValue2 = val
                    Case 1
                        It.theValue3 = val
                    Case 2
                        It.theValue4 = val
                    Case 3
                        It.theValue5 = val
                    Case 4
                        It.theValue6 = val
                End Select
                ReportList.Add(It)
                ' The returned total reads DBNull as 0, even though the slot above may hold
                ' DBNull.
                Return IIf(IsDBNull(val), 0, val)

            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Clear Report (reset report items)
        ''' </summary>
        Public Overrides Sub Clear()
            ' Discards all rows. The ReportList getter would also recreate the list if it were
            ' Nothing.
            m_ResultList = New ItemObjects
        End Sub
        ''' <summary>
        ''' Get the Sql constrains part of query. for the archive or current cases.
        ''' </summary>
        Private Function GetArchiveSQLPart() As String
            ' Scope precedence is: a full date range first, then ArchiveID 0 for unarchived cases,
            ' then any other value as a specific archive. The calling query must alias cases as CS
            ' and table rows as Tbs, and must join Archives when the dates are set. The conditions
            ' are numeric values concatenated into the text, with no leading connector.
            Dim strRet As String = ""
            If StartDate <> Date.MinValue And EndDate <> Date.MinValue Then
                strRet = "   CS.ArchiveID is not Null and Archives.BusinessDate Between @StartDate and @EndDate "
            ElseIf ArchiveID = 0 Then ' mean current cases
                strRet = "    CS.ArchiveID is Null "
            Else 'mean Archive
                strRet = "    CS.ArchiveID= " & ArchiveID
            End If
            ' CaseStatusRp is instance state set by the report builders, so it must be assigned
            ' before this runs.
            If CaseStatusRp <> CaseStatus.UnSpecified Then
                strRet = strRet & " and    CS.Status =" & CaseStatusRp
            End If
            ' crTableType is set by AddItem before each per-type query and reset for the total.
            If crTableType <> TableType.Unspesified Then
                strRet = strRet & " and  Tbs.TableType = " & crTableType
            End If
            ' The OID rule for Cs.ID is appended directly after the last condition, so it is part
            ' of every scope this method returns.
            strRet = strRet & SQLS.Sqls.GetOIDRule("Cs.ID")
            Return strRet
        End Function
        ''' <summary>
        ''' Get the Sql part for Guest cases payment
        ''' </summary>
        Private Function GetCSPMTSQL(ByVal PMTOptionID As Integer, ByVal UserID As Integer)

            Dim sSQl As String = "SELECT   Sum(CasePayments.Amount) Amount  "
            Dim GrpBy As String
            Dim Csjoin As String
            Dim Whe As String
            ' -1 is the default archiveid from FilterParms. Only then is the grouping reduced to
            ' the payment option alone.
            If ArchiveID = -1 Then
                GrpBy = " CasePayments.PaymentOptionID"
            Else
                GrpBy = " CasePayments.PaymentOptionID, CAS.ArchiveID, CAS.Status,Archives.BusinessDate "
            End If
            ' Archives is left-joined so that unarchived cases keep their rows with null Archives
            ' columns. The "is null" branch below relies on those null columns.
            Csjoin = " FROM " & CaseTableName & " CAS  INNER JOIN CasePayments ON CAS.ID = CasePayments.CaseID And CasePayments.Status =0   LEFT OUTER JOIN Archives ON CAS.ArchiveID = Archives.ArchiveID "
            Whe = " where "
            Whe = Whe & " CasePayments.PAymentOptionID = " & PMTOptionID & " and "

            If UserID > 0 Then
                sSQl = sSQl & " CasesUsers.UserID,Tables.TableType, "
                Csjoin = Csjoin & "  INNER JOIN Tables ON CAS.TableID = Tables.TableID  INNER JOIN CasesUsers ON CAS.ID = CasesUsers.CaseID "
                Whe = Whe & " UserID = " & UserID & " and "
                GrpBy = GrpBy & " , CasesUsers.UserID,Tables.TableType"
            End If
            ' The date range takes precedence over ArchiveID. In that case the query must be run
            ' with @StartDate and @EndDate supplied.
            If StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                Whe = Whe & " ( Archives.BusinessDate Between @StartDate And @EndDate) "
            ElseIf ArchiveID > 0 Then
                Whe = Whe & " Archives.ARchiveID =" & ArchiveID
            Else
                Whe = Whe & "  Archives.ARchiveID is null "

            End If
            Return sSQl & Csjoin & Whe & " GROUP BY " & GrpBy

        End Function
#End Region
#Region "Reports"
        ''' <summary>
        ''' Get the Cases report for specific archive
        ''' </summary>
        Public Sub GetCasesReoprt(ByVal rptTypes() As TableType)
            GetCurrentCasesReoprt(rptTypes)
        End Sub
        ''' <summary>
        ''' Get the current cases Reports.
        ''' </summary>
        Public Sub GetCurrentCasesReoprt(ByVal rptTypes() As TableType)
            AuthorizationCheck(TORVARA.ActionType.View, Me.GetType.Name, 0)
            Dim archiveValue As Object = ArchiveID
            Dim caseTypes As DbFieldCompareType
            Dim CaseStatVal As Integer
            ' Only OpenCases, ClosedCases and ArchivedCases set a status. Opened is used for open
            ' cases and Closed for the other two.
            Select Case Me.Type
                Case ReportType.OpenCases
                    archiveValue = DataCon.GetNullValue(SqlDbType.Int)
                    caseTypes = DbFieldCompareType.isnull
                    CaseStatVal = CaseStatus.Opened
                Case ReportType.ClosedCases
                    caseTypes = DbFieldCompareType.isnull
                    archiveValue = DataCon.GetNullValue(SqlDbType.Int)
                    CaseStatVal = CaseStatus.Closed
                Case ReportType.ArchivedCases
                    caseTypes = DbFieldCompareType.Equal
                    CaseStatVal = CaseStatus.Closed
            End Select
            ' Must be set before the AddItem call below, because GetArchiveSQLPart reads
            ' CaseStatusRp when it builds each query.
            CaseStatusRp = CaseStatVal
            Dim parMS() As SqlClient.SqlParameter
            ' COUNT(Qty) counts open item rows with a non-null quantity rather than summing
            ' quantities. The company filter sits in the Tables join, and Archives is left-joined
            ' so the date scope can reference BusinessDate.
            Dim strGuestSql As String = "Select Count(Qty) from CaseItems Inner Join Cases CS On CS.ID = CaseItems.CaseID  and CaseItems.ItemStatus =" & ItemStatus.Opened & _
              "  Inner Join Tables Tbs On Tbs.TableID = CS.TableID and Tbs.CompanyID= " & Dramelio.Common.Services.CurrentCompanyID & _
              " Left Outer join Archives On Cs.ArchiveID = Archives.ArchiveID "
            ' An empty CloseSQL means nothing follows the scope conditions. The returned total is
            ' not used here.
            AddItem("Quantity", strGuestSql, "", rptTypes, CaseStatVal, ArchiveID)
            Dim Tsql As String = ""
            ' prms feeds the GetView calls, while parMS is the separate parameter array for the
            ' Fill commands. Keeping separate SqlParameter objects keeps the two uses independent.
            Dim prms As New ArrayList

            If StartDate > Date.MinValue And EndDate > Date.MinValue Then
                prms.Add(New SqlClient.SqlParameter("startDate", StartDate))
                prms.Add(New SqlClient.SqlParameter("enddate", EndDate))

                parMS = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startDate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
            Else
                parMS = Nothing
            End If
            ' The ArchiveID parameter is added only for the views and is never passed to Fill.
            If ArchiveID > 0 Then
                prms.Add(New SqlClient.SqlParameter("ArchiveID", ArchiveID))
            End If
            ' Tsql is appended inside each correlated subquery, so the views must expose a Status
            ' column.
            If CaseStatusRp <> CaseStatus.UnSpecified Then
                Tsql = Tsql & " and Status=" & CaseStatusRp
            End If
            ' Produces one row per TableTypes entry with DisplayName, EnumValue and six correlated
            ' sums. Each sum matches the view's TableType to the row's EnumValue, and the item
            ' sums also filter by LineItemType.
            strGuestSql = " Select Tbs.DisplayName  ,Tbs.EnumValue"
            strGuestSql = strGuestSql & ",(Select Sum(GuestCount) from (  " & GetView(RptSqlViewType.ChekCases, prms.ToArray(GetType(SqlClient.SqlParameter))) & ") CEMP Where CEMP.TableType =Tbs.EnumValue   " & Tsql & ") PPL"
            strGuestSql = strGuestSql & ",(Select Sum(Value) from (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where Cemp.TableType =Tbs.EnumValue And CEMP.ItemType =" & LineItemType.SubTotalItem & Tsql & ") SubTotal"
            strGuestSql = strGuestSql & ",(Select Sum(Value) from (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where Cemp.TableType =Tbs.EnumValue And CEMP.ItemType =" & LineItemType.SalesTaxItem & Tsql & ") SalesTax"
            strGuestSql = strGuestSql & ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ") CEMP Where Cemp.TableType =Tbs.EnumValue And CEMP.ItemType =" & LineItemType.ServiceChargeItem & Tsql & ") ServiceCharge"
            strGuestSql = strGuestSql & ",(Select Sum(Value) from (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where Cemp.TableType =Tbs.EnumValue And CEMP.ItemType =" & LineItemType.Discount & Tsql & ") Discount"
            strGuestSql = strGuestSql & ",(Select Sum(Value) from (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where Cemp.TableType =Tbs.EnumValue And CEMP.ItemType =" & LineItemType.NetTotalItem & Tsql & ") NetTotal" & _
                " from TableTypes  Tbs"
            Dim Ds As New DataTable
            DbTools.Fill(Ds, strGuestSql, GetConnectionString(), parMS)
            Dim DsTotals As New DataTable
            ' The totals query has no table-type filter. Its people count sums GuestCount receipt
            ' text cast to int, whereas the per-type PPL sums GuestCount from the cases view.
            strGuestSql = "Select (Select Sum(Cast(Value as int)) from  (" & GetView(RptSqlViewType.GetReceiptText, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where  CEMP.Title='GuestCount'  " & Tsql & ") PPL" & _
                ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where  CEMP.ItemType =" & LineItemType.SubTotalItem & Tsql & ") SubTotal" & _
                ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where   CEMP.ItemType =" & LineItemType.SalesTaxItem & Tsql & ") SalesTax" & _
                ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where  CEMP.ItemType =" & LineItemType.ServiceChargeItem & Tsql & ") ServiceCharge" & _
                ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where  CEMP.ItemType =" & LineItemType.Discount & Tsql & ") Discount" & _
                ",(Select Sum(Value) from  (" & GetView(RptSqlViewType.ChekCasesItemsFoxPro, prms.ToArray(GetType(SqlClient.SqlParameter))) & ")  CEMP Where   CEMP.ItemType =" & LineItemType.NetTotalItem & Tsql & ") NetTotal"
            DbTools.Fill(DsTotals, strGuestSql, GetConnectionString(), parMS)
            ' The aggregate-only SELECT always returns exactly one row, so Rows(0) exists even
            ' when every sum is NULL.
            AddItem("PPL. Count", Ds, DsTotals.Rows(0), "PPL")
            AddItem("Sub Total", Ds, DsTotals.Rows(0), "SubTotal")
            AddItem("Sales Tax", Ds, DsTotals.Rows(0), "SalesTax")
            AddItem("Service Ch.", Ds, DsTotals.Rows(0), "ServiceCharge")
            AddItem("Discount", Ds, DsTotals.Rows(0), "Discount")
            AddItem("G.Total", Ds, DsTotals.Rows(0), "NetTotal")
            ' A NULL grand total is read as 0. For example, NetTotal 1000 and drawer expenses of
            ' 150 give an N.Total of 850.
            Dim TotalCK As Decimal = Decimal.Zero
            If Not IsDBNull(DsTotals.Rows(0)("NetTotal")) Then
                TotalCK = DsTotals.Rows(0)("NetTotal")
            End If

            Dim totalsItem As New ItemObject("Guest Count", 0)
            If (Me.Type = ReportType.ClosedCases Or Me.Type = ReportType.ArchivedCases) Then
                ' GetExpenseTotals adds the three expense rows before N.Total. It returns only the
                ' drawer and cash-account sum, so safe-box and bank expenses are shown but not
                ' subtracted.
                Dim TotalExp As Decimal = GetExpenseTotals(rptTypes)
                Dim TotalNet As Decimal = Decimal.Zero
                TotalNet = TotalCK - TotalExp
                totalsItem = New ItemObject("N.Total", Nothing)
                ' Same slot rule as the other totals: rptTypes.Length+1.
                Select Case rptTypes.Length - 1
                    Case 0
                        totalsItem.theValue2 = TotalNet
                    Case 1
                        totalsItem.theValue3 = TotalNet
                    Case 2
                        totalsItem.theValue4 = TotalNet
                    Case 3
                        totalsItem.theValue5 = TotalNet
                    Case 4
                        totalsItem.theValue6 = TotalNet
                End Select
                ReportList.Add(totalsItem)

                Dim TotalCC As Decimal = Decimal.Zero
                Dim TotalCash As Decimal = Decimal.Zero

                ' PaymentOptionID is read straight from the returned option, so a Cash,
                ' CreditCard, CashTips and CCTips option must each exist for this branch to run.
                Dim PMT As PaymentOption = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.Cash)
                Dim val As Decimal
                val = DbTools.ExecuteScaller(GetCSPMTSQL(PMT.PaymentOptionID, 0), parMS, GetConnectionString())
                If IsDBNull(val) Then val = Decimal.Zero
                TotalCash = val
                totalsItem = New ItemObject("Cash", Nothing)
                ' Index rptTypes.Length+1 puts each payment amount in the total column, lined up
                ' with the grand totals above.
                SetItemValue(totalsItem, val, rptTypes.Length + 1)
                ReportList.Add(totalsItem)

                PMT = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CreditCard)
                ' Each later payment query gets copies of the date parameters with the same names
                ' and values, because the parMS objects were already attached to the Cash query's
                ' command.
                Dim parmS2() As SqlClient.SqlParameter = Nothing
                If Not parMS Is Nothing Then
                    ReDim parmS2(parMS.Length - 1)
                    For I = 0 To parMS.Length - 1
                        parmS2(I) = New SqlClient.SqlParameter(parMS(I).ParameterName, parMS(I).Value)
                    Next
                End If
                val = DbTools.ExecuteScaller(GetCSPMTSQL(PMT.PaymentOptionID, 0), parmS2, GetConnectionString())
                If IsDBNull(val) Then val = Decimal.Zero
                TotalCC = val
                totalsItem = New ItemObject("Credit Card", Nothing)
                SetItemValue(totalsItem, val, rptTypes.Length + 1)
                ReportList.Add(totalsItem)


                PMT = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CashTips)
                If Not parMS Is Nothing Then
                    ReDim parmS2(parMS.Length - 1)
                    For I = 0 To parMS.Length - 1
                        parmS2(I) = New SqlClient.SqlParameter(parMS(I).ParameterName, parMS(I).Value)
                    Next
                End If
                Dim TotalCashTips As Decimal = 0
                val = DbTools.ExecuteScaller(GetCSPMTSQL(PMT.PaymentOptionID, 0), parmS2, GetConnectionString())
                If IsDBNull(val) Then val = Decimal.Zero
                TotalCashTips = val
                totalsItem = New ItemObject("Cash Tips", Nothing)
                SetItemValue(totalsItem, val, rptTypes.Length + 1)
                ReportList.Add(totalsItem)
                PMT = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CCTips)

                If Not parMS Is Nothing Then
                    ReDim parmS2(parMS.Length - 1)
                    For I = 0 To parMS.Length - 1
                        parmS2(I) = New SqlClient.SqlParameter(parMS(I).ParameterName, parMS(I).Value)
                    Next
                End If
                Dim TotalCcTips As Decimal = 0
                val = DbTools.ExecuteScaller(GetCSPMTSQL(PMT.PaymentOptionID, 0), parmS2, GetConnectionString())
                If IsDBNull(val) Then val = Decimal.Zero
                TotalCcTips = val

                totalsItem = New ItemObject("CC. Tips", Nothing)

                SetItemValue(totalsItem, val, rptTypes.Length + 1)

                ReportList.Add(totalsItem)
                TotalNet = TotalCC

            End If

        End Sub
        ''' <summary>
        ''' Get the Employee Payment Reports.
        ''' </summary>
        Public Sub GetEmployeesReport()
            AuthorizationCheck(TORVARA.ActionType.View, Me.GetType.Name, 0)
            Dim archiveValue As Object = ArchiveID

            Dim caseTypes As DbFieldCompareType
            Dim CaseStatVal As Integer
            Select Case Me.Type
                Case ReportType.OpenCases
                    archiveValue = DataCon.GetNullValue(SqlDbType.Int)
                    caseTypes = DbFieldCompareType.isnull
                    CaseStatVal = CaseStatus.Opened
                Case ReportType.ClosedCases
                    caseTypes = DbFieldCompareType.isnull
                    archiveValue = DataCon.GetNullValue(SqlDbType.Int)
                    CaseStatVal = CaseStatus.Closed
                Case ReportType.ArchivedCases
                    caseTypes = DbFieldCompareType.Equal
                    CaseStatVal = CaseStatus.Closed
            End Select
            ' Set as instance state because the payment and expense helpers filter through it
            ' indirectly via the chosen tables.
            Me.CaseStatusRp = CaseStatVal
            Dim Ds As New DataTable
            Dim taSql As String = Nothing
            Dim taSqlClose As String = Nothing
            ' Reset to the archived tables on every call before the scope branch below decides
            ' whether to switch.
            CaseTableName = " Cases"
            csItemsTb = "CaseItems"
            csExpTb = "CasesExpenses"
            ' A full date range filters the case table's ArchiveDate, and a positive or negative
            ' ArchiveID filters that archive. ArchiveID 0 switches to the current tables and adds
            ' no condition.
            If StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                taSqlClose = " And ArchiveDate Between @StartDate And @EndDate  "
            ElseIf ArchiveID = 0 Then
                ' These fields are instance state, set back above on every call.
                CaseTableName = " CurrentCases"
                csItemsTb = "CurrentCaseItems"
                csExpTb = "CurrentCasesExpenses"
            Else
                taSqlClose = " And ArchiveID = " & ArchiveID

            End If

            ' Parameters are added only for a date range, matching the @StartDate and @EndDate
            ' references the helpers emit in that case.
            Dim Parms As New ArrayList
            If StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                Parms.Add(New SqlClient.SqlParameter("StartDate", StartDate))
                Parms.Add(New SqlClient.SqlParameter("endDate", EndDate))
            End If
            Dim ChkPmts As PaymentOptionType() = {}
            ReDim ChkPmts(ChkPmts.Length + 2)


            ChkPmts = New PaymentOptionType() {PaymentOptionType.CashTips, PaymentOptionType.CCTips, PaymentOptionType.Cash, PaymentOptionType.CreditCard}
            ' Lists each user linked to at least one case in the chosen table. The account join
            ' from GetObjJoin supplies UserName.
            taSql = " Select Distinct UserId  ,UserName from CasesUsers CUS " & SQLS.Sqls.GetObjJoin("Cus.UserID", CompanyObjectType.Account) & "  Inner Join " & CaseTableName & "  Cas on Cas.ID = CUs.CaseID  "
            ' "where 1=1" lets taSqlClose, which starts with " And", be appended unchanged.
            If taSqlClose <> "" Then
                taSql = taSql & " where 1=1 " & taSqlClose
            End If

            Clear()
            Dim dr As IDataReader = DbTools.ExecuteReader(taSql, Parms.ToArray(GetType(SqlClient.SqlParameter)), GetConnectionString())
            Try


                While dr.Read
                    ' The user ID is stored in the item's theType, and the loop below reads it
                    ' back from there as the employee filter.
                    ReportList.Add(New ItemObject(dr.GetString(1), Nothing, dr.GetInt32(0)))
                End While
            Finally
                ' The reader is disposed before the per-user queries, which each open their own
                ' command.
                If Not dr Is Nothing Then dr.Dispose()
            End Try
            Try
                ' Each user costs nine separate scalar queries. For example, 10 users mean 90
                ' round trips after the user list.
                For i = 0 To ReportList.Count - 1
                    ReportList(i).theValue = GetUdfSumValue(ReportList(i).theType, Parms)
                    ReportList(i).theValue2 = GetExpenseValue(LineItemType.SubTotalItem, ReportList(i).theType, Parms)
                    ReportList(i).theValue3 = GetExpenseValue(LineItemType.SalesTaxItem, ReportList(i).theType, Parms)
                    ReportList(i).theValue4 = GetExpenseValue(LineItemType.ServiceChargeItem, ReportList(i).theType, Parms)
                    ReportList(i).theValue5 = GetExpenseValue(LineItemType.NetTotalItem, ReportList(i).theType, Parms)
                    ' A payment option the company does not offer counts no payments.
                    Dim PMTID As Integer
                    PMTID = If(PaymentOptionCollection.GetPaymentOption(PaymentOptionType.Cash), New PaymentOption).PaymentOptionID
                    ReportList(i).theValue6 = GetPaymentValue(PMTID, ReportList(i).theType, Parms)
                    PMTID = If(PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CreditCard), New PaymentOption).PaymentOptionID
                    ReportList(i).theValue7 = GetPaymentValue(PMTID, ReportList(i).theType, Parms)
                    PMTID = If(PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CashTips), New PaymentOption).PaymentOptionID
                    ReportList(i).theValue8 = GetPaymentValue(PMTID, ReportList(i).theType, Parms)
                    PMTID = If(PaymentOptionCollection.GetPaymentOption(PaymentOptionType.CCTips), New PaymentOption).PaymentOptionID
                    ReportList(i).theValue9 = GetPaymentValue(PMTID, ReportList(i).theType, Parms)
                Next
            Catch ex As Exception
                Throw

            End Try



        End Sub
        ''' <summary>
        ''' Returns SQL summing credits on the given accounts, restricted to vendor bills, refund
        ''' checks or entries with a check. Accounts 12 and 15 would give "AccountID In (12,15)".
        ''' The ByRef parms is set to Nothing, or to the date parameters when both dates are set.
        ''' </summary>
        Private Function GetExpenseAccountsSQL(ByVal Acc As List(Of ISystemAccount), ByRef parms() As SqlClient.SqlParameter) As String
            ' With no account of the kind the list holds only 0, which no account has.
            Dim strAcc As String = IIf(Acc.Count = 0, "(0", "(")
            For i = 0 To Acc.Count - 1
                strAcc = strAcc & CType(Acc(i), IBaseAccount).Account.AccountID & IIf(i = Acc.Count - 1, "", ",")
            Next
            strAcc = strAcc & ")"
            Dim sSQl As String = "select sum(Credit) from Txns Inner Join TxnEntries On  TxnEntries.EntryID = Txns.EntryID "
            Dim whereSql As String = " where AccountID In " & strAcc & " and Credit>0 And (Txns.DocumentType = " & GADocumentType.VendorBill & "  or Txns.DocumentType=" & GADocumentType.RefundCheck & "  or CheckID Is Not Null) "

            ' 0 limits the sum to unarchived entries and a positive ID to that archive. A negative
            ' ArchiveID adds no archive condition.
            If ArchiveID = 0 Then
                whereSql = whereSql & " and TxnEntries.archiveid is null"
            ElseIf ArchiveID > 0 Then
                whereSql = whereSql & " and TxnEntries.archiveid=" & ArchiveID
            End If
            parms = Nothing
            If StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then

                ' The Archives join is added to sSQl rather than the where text, so it sits before
                ' the WHERE clause in the final query.
                sSQl = sSQl & " Inner   Join Archives Arcs On Arcs.ArchiveID = TxnEntries.ArchiveID  And Arcs.BusinessDate Between @StartDate and @EndDate "
                parms = {New SqlClient.SqlParameter("StartDate", StartDate), New SqlClient.SqlParameter("EndDate", EndDate)}
            End If
            Return sSQl & whereSql
        End Function
        ''' <summary>
        ''' Adds one row per qualifying credit entry. The row holds the account name as title,
        ''' Credit in theValue, the memo in theValue2, the check ID in theType and the entry ID in
        ''' theValue3, ordered by account.
        ''' </summary>
        Private Sub GetExpensesReport()
            AuthorizationCheck(TORVARA.ActionType.View, Me.GetType.Name, 0)
            Dim archiveValue As Object
            Dim caseTypes As DbFieldCompareType = DbFieldCompareType.Equal
            archiveValue = ArchiveID
            Dim sSQl As String = "select AccountName ,Credit, Te.Memo ,Te.CheckID ,Te.EntryID from Txns Inner Join TxnEntries TE  On   TE.EntryID = Txns.EntryID "
            sSQl = sSQl & " Inner Join Accounts On Txns.AccountID = Accounts.AccountID Left Outer join Archives On Archives.ArchiveID = TE.ArchiveID "
            ' The text ends in "and", so exactly one scope condition must be appended by the
            ' branch below.
            sSQl = sSQl & " where (Txns.DocumentType = " & GADocumentType.VendorBill & "  or Txns.DocumentType=" & GADocumentType.RefundCheck & "  or CheckID Is Not Null) And credit > 0  and "
            ' In both branches a full date range wins. Otherwise ArchiveID 0 selects unarchived
            ' entries and any other value selects that archive.
            If ArchiveID = 0 Then
                archiveValue = DataCon.GetNullValue(SqlDbType.Int)
                caseTypes = DbFieldCompareType.isnull
                If StartDate <> Date.MinValue And EndDate <> Date.MinValue Then
                    sSQl = sSQl & "   Te.ArchiveID Is NOT Null and Archives.BusinessDate Between @StartDate and @EndDate "
                Else

                    sSQl = sSQl & " TE.archiveid is null"
                End If
            Else
                If StartDate <> Date.MinValue And EndDate <> Date.MinValue Then
                    sSQl = sSQl & "   Te.ArchiveID Is NOT Null and Archives.BusinessDate Between @StartDate and @EndDate "
                Else

                    sSQl = sSQl & " TE.archiveid=" & ArchiveID
                End If

            End If

            Dim parms() As SqlClient.SqlParameter
            If StartDate > Date.MinValue And EndDate > Date.MinValue Then
                parms = {New SqlClient.SqlParameter("startDate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
            Else
                parms = Nothing
            End If
            Dim Val As Decimal = Decimal.Zero, Nm As String = ""
            ' The trimmed company constraint is prefixed with "Txns.", so its first column is
            ' qualified with the Txns table.
            sSQl = sSQl & " and Txns." & SQLS.Sqls.OnlyCompanyConstraint.Trim
            sSQl = sSQl & " Order By Txns.AccountID "
            Dim dr As IDataReader = DbTools.ExecuteReader(sSQl, parms, GetConnectionString())
            Try
                While dr.Read
                    ' Null account names and credits become "" and 0. Null memo, check and entry
                    ' columns leave their slots unset.
                    If dr.IsDBNull(0) Then Nm = "" Else Nm = dr.GetString(0)
                    If dr.IsDBNull(1) Then Val = 0 Else Val = dr.GetDecimal(1)
                    Dim entryItem As New ItemObject(Nm, Val)
                    If Not dr.IsDBNull(2) Then entryItem.theValue2 = dr.GetString(2)
                    If Not dr.IsDBNull(3) Then entryItem.theType = dr.GetInt32(3)
                    If Not dr.IsDBNull(4) Then entryItem.theValue3 = dr.GetInt32(4)

                    ReportList.Add(entryItem)

                End While

            Finally
                If Not dr Is Nothing Then dr.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Adds three rows to the total column: drawer expenses over the Cash and DrawerAccount
        ''' system accounts, then safe-box and bank-account expenses. It returns only the first sum.
        ''' </summary>
        Private Function GetExpenseTotals(ByVal rptTypes() As TableType) As Decimal
            Dim total As Decimal = 0
            Dim parms() As SqlClient.SqlParameter = Nothing
            Dim Acc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.Cash)
            Acc.AddRange(Accountant.GetSysAccounts(DefaultAccountType.DrawerAccount))
            If Not (StartDate = Date.MinValue OrElse EndDate = Date.MinValue) Then
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startdate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
            Else
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("archiveid", ArchiveID)}
            End If

            ' Wrapping parms in parentheses passes a copy, so the ByRef assignment inside
            ' GetExpenseAccountsSQL does not reach this variable. The parameters built just above
            ' are the ones sent.
            Dim ValExp As Object = DbTools.ExecuteScaller(GetExpenseAccountsSQL(Acc, (parms)), parms, GetConnectionString())
            total = IIf(IsDBNull(ValExp), 0, ValExp)
            Dim Title As String = "Drawer(s) Expenses"
            ' Each expense row lands in slot rptTypes.Length+1 through the TypeLen overload.
            AddItem(Title, IIf(IsDBNull(ValExp), 0, ValExp), rptTypes.Length, Catalog.ItemsCollection.GetDefaultItem(LineItemType.SubTotalItem).ID)
            Title = "Safe Box(s) Expenses"
            Acc = Accountant.GetSysAccounts(DefaultAccountType.SafeBoxAccount)
            If Not (StartDate = Date.MinValue OrElse EndDate = Date.MinValue) Then
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startdate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
            Else
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("archiveid", ArchiveID)}
            End If
            ValExp = DbTools.ExecuteScaller(GetExpenseAccountsSQL(Acc, (parms)), parms, GetConnectionString())
            AddItem(Title, IIf(IsDBNull(ValExp), 0, ValExp), rptTypes.Length, Catalog.ItemsCollection.GetDefaultItem(LineItemType.SubTotalItem).ID)
            Title = "Bank Acc.(s) Expenses"
            Acc = Accountant.GetSysAccounts(DefaultAccountType.BankAccount)
            If Not (StartDate = Date.MinValue OrElse EndDate = Date.MinValue) Then
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("startdate", StartDate), New SqlClient.SqlParameter("enddate", EndDate)}
            Else
                parms = New SqlClient.SqlParameter() {New SqlClient.SqlParameter("archiveid", ArchiveID)}
            End If

            ValExp = DbTools.ExecuteScaller(GetExpenseAccountsSQL(Acc, (parms)), parms, GetConnectionString())
            AddItem(Title, IIf(IsDBNull(ValExp), 0, ValExp), rptTypes.Length, Catalog.ItemsCollection.GetDefaultItem(LineItemType.SubTotalItem).ID)

            Return total
        End Function
        ''' <summary>
        ''' Sums case expense Value for expense types whose ItemType is ExpenseType, optionally for
        ''' one user. It reads CaseTableName and csExpTb, so it relies on GetEmployeesReport having
        ''' set them first.
        ''' </summary>
        Private Function GetExpenseValue(ByVal ExpenseType As LineItemType, ByVal EmpID As Integer, ByVal parms As ArrayList) As Object
            Dim sSQL As String = ""
            Dim WHere As String = ""
            sSQL = "SELECT SUM(Value)  , ce.CaseExpenseTypeID "
            If EmpID > 0 Then
                sSQL = sSQL & " ,Cus.UserID "
            End If
            ' No WHERE clause is ever built. The conditions below start with "And" and extend the
            ' ON clause of the last join, which acts as the filter because all joins are inner.
            sSQL = sSQL & " FROM dbo." & csExpTb & "  CE INNER JOIN " & CaseTableName & "  Cas ON Cas.Id = Ce.CaseID "
            If EmpID > 0 Then
                ' The user filter is part of the CasesUsers join, so cases without that user drop
                ' out.
                sSQL = sSQL & " INNER JOIN dbo.CasesUsers CUS ON Cus.CaseID = Cas.ID And Cus.UserID=" & EmpID
            End If
            sSQL = sSQL & " INNER JOIN dbo.CasesExpenseTypes CET ON Ce.CaseExpenseTypeID = Cet.CaseExpenseTypeID And CET.ItemType=" & ExpenseType
            Dim GrpBy As String = " GROUP BY ce.CaseExpenseTypeID "
            If EmpID > 0 Then
                GrpBy = GrpBy & " ,Cus.UserID"
            End If
            ' Unlike GetArchiveSQLPart, a positive ArchiveID takes precedence over a date range
            ' here. With neither, only the table choice limits the cases.
            If ArchiveID > 0 Then
                sSQL = sSQL & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                WHere = WHere & " And  Archives.ArchiveID = " & ArchiveID
            ElseIf StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                sSQL = sSQL & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                WHere = WHere & " And  Archives.BusinessDate Between @StartDate and @EndDate  "
            End If
            Dim val As Object = DbTools.ExecuteScaller(sSQL & WHere & GrpBy, parms.ToArray(GetType(SqlClient.SqlParameter)), GetConnectionString())
            ' Both Nothing and DBNull become 0, so every employee column gets a number.
            If val Is Nothing OrElse IsDBNull(val) Then
                val = 0
            End If
            Return val
        End Function
        ''' <summary>
        ''' Check the Open payment for employee
        ''' </summary>
        ''' <param name="PMTID">Payment Option ID</param>
        ''' <param name="EmpID">Employee ID</param>
        ''' <param name="parms">Parameters Array</param>
        ''' <returns>decimal</returns>
        Private Function GetPaymentValue(ByVal PMTID As Integer, ByVal EmpID As Integer, ByVal parms As ArrayList) As Decimal
            Dim val As Object = DbTools.ExecuteScaller(GetPMTSQL(PMTID, EmpID), parms.ToArray(GetType(SqlClient.SqlParameter)), GetConnectionString())
            If val Is Nothing OrElse IsDBNull(val) Then
                val = 0
            End If
            Return val
        End Function
        ''' <summary>
        ''' Get the Sql part for Guest Employee payment.
        ''' </summary>
        Private Function GetPMTSQL(ByVal PMTOptionID As Integer, ByVal UserID As Integer)
            Dim sSQl As String, Whe As String
            Whe = " where "
            Whe = Whe & " CasePayments.PAymentOptionID = " & PMTOptionID

            sSQl = "SELECT   Sum(CasePayments.Amount) Amount from CasePayments Inner join " & CaseTableName & " cas  ON Cas.ID = CasePayments.CaseID And CasePayments.Status =0  "
            Dim GrpBy As String = " CasePayments.PaymentOptionID "
            If ArchiveID > 0 Then
                sSQl = sSQl & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                Whe = Whe & " And  Archives.ArchiveID = " & ArchiveID
            ElseIf StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                sSQl = sSQl & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                Whe = Whe & " And  Archives.BusinessDate Between @StartDate and @EndDate  "
            End If

            ' The user filter is placed in the CasesUsers join condition and the user ID is added
            ' to the grouping.
            If UserID > 0 Then
                sSQl = sSQl & " INNER JOIN CasesUsers ON CAS.ID = CasesUsers.CaseID and  UserID = " & UserID
                GrpBy = GrpBy & " , CasesUsers.UserID "
            End If
            Return sSQl & Whe & " GROUP BY " & GrpBy
        End Function
#End Region
#Region "Public"



        ''' <summary>
        ''' Return the TableType Array, From the Pref .
        ''' </summary>
        Public Shared Function GetReportTableTypes() As TableType()
            If types Is Nothing Then
                Dim DefTypes As String = TableType.ToGo & "," & TableType.DinnerInHouse & "," & TableType.DinnerOutHouse & "," & TableType.Delivery
                Dim rawtypestr As String() = PrefItem.getValue("MainReportTypes", GADataType.Str, Services.CurrentCompanyID, DefTypes).Value.Split(New Char() {Convert.ToChar(",")}, StringSplitOptions.RemoveEmptyEntries)
                ReDim types(rawtypestr.Length - 1)
                For i = 0 To rawtypestr.Length - 1
                    ' CInt requires each entry to be numeric; a non-numeric entry throws and
                    ' leaves types partly filled.
                    types(i) = CInt(rawtypestr(i))
                Next
            End If
            Return types
        End Function
        ''' <summary>
        ''' Get the Tabletype Display name
        ''' </summary>
        Private Function GetTableDisplayName(ByVal Type As TableType) As String
            Try
                If typesTb Is Nothing Then
                    typesTb = New DataTable
                    DbTools.Fill(typesTb, "Select * from TableTypes", GetConnectionString)
                End If

                Dim drlist As DataRow() = typesTb.Select(" EnumValue=" & Type)
                For i = 0 To drlist.Length - 1
                    Return IIf(IsDBNull(drlist(i)("DisplayName")), Type.ToString, drlist(i)("DisplayName"))

                Next

            Catch ex As Exception
                Throw

            End Try
            Return ""
        End Function
        ''' <summary>
        ''' Sums GuestCount over the case table, optionally for one user. As in GetExpenseValue, the
        ''' accumulated "And" conditions land in the ON clause of the last inner join, which filters
        ''' the same way a WHERE clause would.
        ''' </summary>
        Private Function GetUdfSumValue(ByVal Emp As Integer, ByVal parms As ArrayList) As Object
            Dim sSQL As String = ""
            Dim WHere As String = ""
            ' The name is trimmed because it is prefixed with "dbo." rather than following a
            ' space.
            sSQL = "SELECT SUM(GuestCount) " & " FROM dbo." & CaseTableName.Trim & " Cas "
            If Emp > 0 Then
                sSQL = sSQL & " INNER JOIN CasesUsers Cus ON Cus.CaseID = Cas.Id "
                WHere = WHere & " And Cus.UserID=" & Emp
            End If

            If ArchiveID > 0 Then
                sSQL = sSQL & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                WHere = WHere & " And  Archives.ArchiveID = " & ArchiveID
            ElseIf StartDate > Date.MinValue AndAlso EndDate > Date.MinValue Then
                sSQL = sSQL & " Inner Join Archives On Archives.ArchiveID = Cas.archiveID "
                WHere = WHere & " And  Archives.BusinessDate Between @StartDate and @EndDate  "
            End If

            Dim val As Object = DbTools.ExecuteScaller(sSQL & WHere, parms.ToArray(GetType(SqlClient.SqlParameter)), GetConnectionString())
            If val Is Nothing OrElse IsDBNull(val) Then
                val = 0
            End If
            Return val

        End Function


#End Region
#Region "Properties"

#Region "Class Properties"
        ''' <summary>
        ''' List that contains all report items.
        ''' </summary>
        Public Overrides ReadOnly Property ReportList() As ItemObjects
            Get
                ' Created on demand, so callers never receive Nothing even before a report runs.
                If m_ResultList Is Nothing Then m_ResultList = New ItemObjects
                Return m_ResultList
            End Get

        End Property
        Private ReadOnly Property List() As Object
            Get
                Return ReportList
            End Get
        End Property
#End Region


        ''' <summary>
        ''' Shared across all instances and built once. Both dates default to the day of first
        ''' access, and archiveid defaults to -1, shown as a combo box.
        ''' </summary>
        Public Shared m_FiltParms As Dictionary(Of String, GASearchParm)
        ''' <summary>
        ''' Get the standard search parms.
        ''' </summary>
        Public Overrides ReadOnly Property FilterParms() As System.Collections.Generic.Dictionary(Of String, Common.Caching.GASearchParm)
            Get
                If m_FiltParms Is Nothing Then
                    m_FiltParms = New Dictionary(Of String, GASearchParm)
                    m_FiltParms.Add("startdate", New GASearchParm("startdate", Today))
                    m_FiltParms.Add("enddate", New GASearchParm("enddate", Today))
                    m_FiltParms.Add("archiveid", New GASearchParm("archiveid", -1, DocumentType.Invalid, Common.Caching.GaControlType.ComboBox))

                End If
                Return m_FiltParms
            End Get
        End Property
        ''' <summary>
        ''' Get or set if total row will be skipped in the report list.
        ''' </summary>
        Public Property SkipTotal() As Boolean
            Get
                Return m_SkipTotal
            End Get
            Set(ByVal value As Boolean)
                m_SkipTotal = value
            End Set
        End Property
        ''' <summary>
        ''' Get or set if skip the first column.
        ''' </summary>
        Public Property SkipFirst() As Boolean
            Get
                Return m_SkipFirst
            End Get
            Set(ByVal value As Boolean)
                m_SkipFirst = value
            End Set
        End Property

#End Region


        ''' <summary>
        ''' A DbParameter array is accepted where Search expects IDataParameter, through array
        ''' covariance.
        ''' </summary>
        Private Function IReporter_Generate(ByVal parms() As System.Data.Common.DbParameter) As Object Implements Dramelio.Reports.IReporter.Generate
            Return Search(parms)
        End Function
        Private Sub PopulateReader(ByVal St As String, ByVal StartIndex As Integer)
            PopulateReader(St, baseParms, StartIndex)
        End Sub


        ''' <summary>
        ''' Clears the list, then for each row uses column StartIndex as the title and each later
        ''' column as a value in slots 1, 2 and so on. A DBNull column still advances the slot. For
        ''' example, with StartIndex 0 the row ("Delivery", 5, NULL, 12.5) gives theValue 5 and
        ''' theValue3 12.5. Columns past the ninth value are dropped.
        ''' </summary>
        Friend Sub PopulateReader(ByVal St As String, ByVal Parms() As SqlClient.SqlParameter, ByVal StartIndex As Integer)
            Clear()
            Dim dr As IDataReader = DbTools.ExecuteReader(St, baseParms, GetConnectionString())
            Try
                While dr.Read
                    Dim Index As Integer = StartIndex
                    Dim rowItem As New ItemObject(CStr(dr.GetValue(Index)), Nothing)
                    ReportList.Add(rowItem)
                    Index = Index + 1

                    Dim Measureindex As Integer = 1
                    For i = Index To dr.FieldCount - 1
                        If Not (dr.IsDBNull(i)) Then SetItemValue(rowItem, dr.GetValue(i), Measureindex)
                        Measureindex = Measureindex + 1
                    Next
                End While
            Finally
                If Not dr Is Nothing Then dr.Dispose()
            End Try
        End Sub
        ''' <summary>
        ''' Fills the first empty slot and drops the value when all nine are taken. A row created as
        ''' ItemObject(Title, 0) already has theValue filled.
        ''' </summary>
        Private Sub SetItemValue(ByVal It As ItemObject, ByVal Value As Object)
            If It.theValue Is Nothing Then
                It.theValue = Value
            ElseIf It.theValue2 Is Nothing Then
                It.theValue2 = Value
            ElseIf It.theValue3 Is Nothing Then
                It.theValue3 = Value
            ElseIf It.theValue4 Is Nothing Then
                It.theValue4 = Value
            ElseIf It.theValue5 Is Nothing Then
                It.theValue5 = Value
            ElseIf It.theValue6 Is Nothing Then
                It.theValue6 = Value
            ElseIf It.theValue7 Is Nothing Then
                It.theValue7 = Value
            ElseIf It.theValue8 Is Nothing Then
                It.theValue8 = Value
            ElseIf It.theValue9 Is Nothing Then
                It.theValue9 = Value
            End If
        End Sub
        ''' <summary>
        ''' Index is 1-based: 1 maps to theValue and 9 to theValue9. Any other index is ignored.
        ''' </summary>
        Private Sub SetItemValue(ByVal It As ItemObject, ByVal Value As Object, ByVal Index As Integer)
            Select Case Index
                Case 1
                    It.theValue = Value
                Case 2
                    It.theValue2 = Value
                Case 3
                    It.theValue3 = Value
                Case 4
                    It.theValue4 = Value
                Case 5
                    It.theValue5 = Value
                Case 6
                    It.theValue6 = Value
                Case 7
                    It.theValue7 = Value
                Case 8
                    It.theValue8 = Value
                Case 9
                    It.theValue9 = Value
            End Select
        End Sub
        ''' <summary>
        ''' Only a preferences reset clears types, and the next GetReportTableTypes call rereads the
        ''' preference.
        ''' </summary>
        Private Shared Sub ResetCache(ByVal itemtype As CacheItemStatusType)
            If itemtype = CacheItemStatusType.Preferences Then
                types = Nothing
            End If
        End Sub
        Public Function Search() As Object
            Return Search(Nothing)
        End Function
        ''' <summary>
        ''' Resets the scope, then reads parameters by trimmed, case-insensitive name. Values are
        ''' assigned as is, so they must convert to the property types. The employees report clears
        ''' ReportList first, while the cases and expenses builders append to whatever rows it
        ''' already holds.
        ''' </summary>
        Public Function Search(ByVal parms() As IDataParameter) As ItemObjects
            baseParms = parms
            StartDate = Date.MinValue
            EndDate = Date.MinValue
            ' Nothing gives the property's default value. For a numeric ArchiveID that is 0, which
            ' the builders treat as current, unarchived cases.
            ArchiveID = Nothing
            If parms IsNot Nothing Then
                For Each p As IDataParameter In parms
                    If p.ParameterName.ToLower.Trim = "startdate" Then StartDate = p.Value
                    If p.ParameterName.ToLower.Trim = "enddate" Then EndDate = p.Value
                    If p.ParameterName.ToLower.Trim = "archiveid" Then ArchiveID = p.Value
                Next
            Else
                ' Nothing for a Date is Date.MinValue, so no date range applies.
                StartDate = Nothing
                EndDate = StartDate
                ArchiveID = Nothing
            End If
            ' Report types not listed here leave ReportList unchanged and return its current
            ' contents.
            Select Case Type
                Case ReportType.OpenCases, ReportType.ClosedCases, ReportType.ArchivedCases
                    ' This call loads the shared types array that the DataTable AddItem overload
                    ' reads.
                    GetCasesReoprt(GetReportTableTypes())
                Case ReportType.Expenses
                    GetExpensesReport()
                Case ReportType.Employees, ReportType.StaffReport
                    GetEmployeesReport()
            End Select
            Return ReportList
        End Function
    End Class

End Namespace
