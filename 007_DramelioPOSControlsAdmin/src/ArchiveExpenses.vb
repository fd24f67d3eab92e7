Imports System.Runtime.CompilerServices

''' <summary>
''' The expenses of a business day (RptCenterTotalsPage), as the POS expense report lists them.
''' </summary>
Module ArchiveExpenses
    <Extension()>
    Public Sub ReloadExpenseList(ByVal arc As Dramelio.Financial.Archive)
        Dim rep As New Dramelio.POS.Reporting.POSReporter With {.Type = Dramelio.Reports.ReportType.Expenses}
        arc.ExpensesList = rep.Search(New IDataParameter() {New SqlClient.SqlParameter("ArchiveID", arc.ArchiveID)})
    End Sub
End Module
