' Fills a report panel with grids of open and closed ticket details, bank-type system accounts and
' the daily expense search. RefreshMe runs on Load. It marks the ticket grids as loading, prepares
' their totals once, then hands the data fetch to a thread-pool worker. That worker binds the
' ticket grids and then calls BuildExpenseReport, which also reruns after an expense is edited
' from its grid. The DataBindingComplete handlers resize the open-tickets layout row and adjust
' printing column widths after each bind.
Imports System.Threading
Imports Dramelio.POS.Reporting
Imports Dramelio.Financial.Accounts
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Data.Common
Public Class AHDetailReprtBLK


    Private Delegate Sub Delg()
    ''' <summary>
    ''' Runs on a thread-pool thread queued by RefreshMe. The ticket grids are bound before the
    ''' account and expense grids, and an error is shown only while the panel is not disposed.
    ''' </summary>
    Private Sub BuildOpenTablesReport()

        Try

            Dim pr As New AdminReporter
            BaseControl.SetDataSource(gvOpenTables, pr.GetDetailReport(Order.CaseStatus.Opened), openTableBs)
            BaseControl.SetDataSource(gvClosedTables, pr.GetDetailReport(Order.CaseStatus.Closed), ClosedTbBS)
            BuildExpenseReport()
        Catch ex As Exception
            ' A panel closed while the pool thread built its reports has no grid left to fill.
            If Not Me.IsDisposed Then GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Without a connection string there is nothing to query, so the panel stays empty; exceptions
    ''' raised here are swallowed.
    ''' </summary>
    Public Sub RefreshMe()
        Try
            If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
            gvClosedTables.IsLoadingMode = True
            gvOpenTables.IsLoadingMode = True
            ' PrepareTotalReport runs only on the first refresh of this instance; later refreshes
            ' only re-queue the data load.
            If Not flPrepared Then
                PrepareTotalReport(gvOpenTables)
                PrepareTotalReport(gvClosedTables)
                flPrepared = True
            End If
            ThreadPool.QueueUserWorkItem(AddressOf BuildOpenTablesReport)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub AHDetailReprtBLK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        RefreshMe()
    End Sub
    Private Sub AHDetailReprtBLK_ShowReport(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ShowReport

    End Sub

    ''' <summary>
    ''' Set once both ticket grids are prepared, so repeated RefreshMe calls skip
    ''' PrepareTotalReport.
    ''' </summary>
    Dim flPrepared As Boolean
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        With Me.gvExpenses
            .BorderStyle = BorderStyle.FixedSingle
        End With
        With Me.gvDrawers
            .BorderStyle = BorderStyle.FixedSingle
        End With
        Me.gvOpenTables.Columns(0).HeaderText = "Open Tickets"
        Me.gvClosedTables.Columns(0).HeaderText = "Closed Tickets"
    End Sub
    Private Sub gvOpenTables_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvOpenTables.DataBindingComplete
        Try
            If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
            If gvOpenTables.Columns.Count = 0 Then Return
            ' The row fits every data row plus two more row heights. For example, 5 rows at a
            ' template height of 22 give (5 + 2) * 22 = 154 pixels, fixed as an absolute size in
            ' the layout table.
            Dim vol As Integer = (Me.gvOpenTables.Rows.Count + 2) * Me.gvOpenTables.RowTemplate.Height
            Dim rw As Integer = Me.tblall.GetRow(Me.gvOpenTables)
            Me.tblall.RowStyles(rw).Height = vol
            Me.tblall.RowStyles(rw).SizeType = Windows.Forms.SizeType.Absolute
            Dim dt As BindingSource = DirectCast(gvOpenTables.DataSource, BindingSource)
            ' Printed widths are recomputed, then 20 units move from the first column to the
            ' second, so their sum is unchanged.
            If gvOpenTables.Printable Then
                gvOpenTables.ResetPrintingColumns()
                gvOpenTables.PrintingColumns(0) = New GADataGridPrinterColumn(gvOpenTables.PrintingColumns(0).width - 20, gvOpenTables.PrintingColumns(0).Header, gvOpenTables.PrintingColumns(0).align)
                gvOpenTables.PrintingColumns(1) = New GADataGridPrinterColumn(gvOpenTables.PrintingColumns(1).width + 20, gvOpenTables.PrintingColumns(1).Header, gvOpenTables.PrintingColumns(1).align)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BuildExpenseReport()
        Try
            ' Returns quietly if the panel or the drawers grid is already disposed, since both are
            ' bound below.
            If Me.IsDisposed Then Exit Sub
            If Me.gvDrawers.IsDisposed Then Exit Sub
            ' Accounts of the Bank, SystemChecking and DirectBank default types are appended in
            ' that order to the first returned list. The list is then cast to ISystemAccount items
            ' for binding.
            Dim Bnk = Accountant.GetSysAccounts(DefaultAccountType.Bank)
            Bnk.AddRange(Accountant.GetSysAccounts(DefaultAccountType.SystemChecking))
            Bnk.AddRange(Accountant.GetSysAccounts(DefaultAccountType.DirectBank))

            BaseControl.SetDataSource(gvDrawers, ListExtension.AutoCast(Bnk, GetType(Dramelio.Interfaces.ISystemAccount)), DrawerBs)
            Dim rep As New POSReporter
            rep.Type = Reports.ReportType.Daily
            BaseControl.SetDataSource(gvExpenses, rep.Search(), ExpenseBS)
        Catch ex As Exception
            If Not Me.IsDisposed Then GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvExpenses_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvExpenses.CellClick
        Try
            ' Header clicks have RowIndex -1 and carry no bound item.
            If e.RowIndex < 0 Then Exit Sub
            Dim selItem As Templates.ItemObject = DirectCast(gvExpenses.Rows(e.RowIndex).DataBoundItem, Templates.ItemObject)
            ' A theType of 0 opens the general expense editor with theValue3 converted to Integer.
            ' Any other value is passed itself to the expense-check editor. The grids are rebuilt
            ' afterwards so the edit shows.
            If selItem.theType = 0 Then
                Dramelio.POS.Controls.BasePOSTools.EditGeneralExpense(CInt(selItem.theValue3))
            Else
                Dramelio.POS.Controls.BasePOSTools.EditExpenseCheck(selItem.theType)
            End If
            BuildExpenseReport()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvDrawers_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvDrawers.DataBindingComplete
        ' Requires at least three printing columns. Columns 1 and 2 each lose 15 units, and column
        ' 2 prints right-aligned; the condition reads the expenses grid's Printable flag.
        If gvExpenses.Printable AndAlso gvDrawers.PrintingColumns.Count >= 3 Then
            gvDrawers.ResetPrintingColumns()
            gvDrawers.PrintingColumns(1) = New GADataGridPrinterColumn(gvDrawers.PrintingColumns(1).width - 15, gvDrawers.PrintingColumns(1).Header, gvDrawers.PrintingColumns(1).align)
            gvDrawers.PrintingColumns(2) = New GADataGridPrinterColumn(gvDrawers.PrintingColumns(2).width - 15, gvDrawers.PrintingColumns(2).Header, Templates.HorizontalPrintAlignment.Right)

        End If
    End Sub

    Private Sub gvExpenses_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvExpenses.DataBindingComplete
        ' 15 units move from column 2 to column 1, so the total printed width stays the same.
        If gvExpenses.Printable AndAlso gvExpenses.PrintingColumns.Count >= 3 Then
            gvExpenses.ResetPrintingColumns()
            gvExpenses.PrintingColumns(1) = New GADataGridPrinterColumn(gvExpenses.PrintingColumns(1).width + 15, gvExpenses.PrintingColumns(1).Header, gvExpenses.PrintingColumns(1).align)
            gvExpenses.PrintingColumns(2) = New GADataGridPrinterColumn(gvExpenses.PrintingColumns(2).width - 15, gvExpenses.PrintingColumns(2).Header, gvExpenses.PrintingColumns(2).align)
        End If
    End Sub
End Class
