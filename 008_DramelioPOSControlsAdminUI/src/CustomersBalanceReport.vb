Imports System.Runtime.CompilerServices

''' <summary>
''' Which customers the customers balance report lists (GridDashBlock). All adds no condition:
''' the report's own SQL chooses the rows.
''' </summary>
Public Enum CustomersBalanceReportOptionType
    All
End Enum

Module CustomersBalanceReport
    ''' <summary>
    ''' A report search by date range and customer option; omitted dates give no date condition.
    ''' </summary>
    <Extension()>
    Public Function Search(ByVal rpt As Dramelio.Reports.Report, Optional ByVal StartDate As Date = Nothing, Optional ByVal EndDate As Date = Nothing, Optional ByVal Options As CustomersBalanceReportOptionType = CustomersBalanceReportOptionType.All) As DataTable
        Return rpt.Search(StartDate, EndDate, CType(Nothing, ArrayList))
    End Function
End Module
