' Declares a class holding five grid fields, one a plain DataGridView, with no methods.
Imports Dramelio.POS.UI

Public Class QuickReportHandler
    Private gvOpenTBs As POSDataGrid
    Private gvCloseTBs As POSDataGrid
    Private gvItems As POSDataGrid
    Private gvEmp1 As POSDataGrid
    Private gvEmp2 As DataGridView
End Class
