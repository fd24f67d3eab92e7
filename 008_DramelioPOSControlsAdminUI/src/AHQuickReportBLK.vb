' Shows two quick admin reports, one grid for open tables and one for closed tables. Each grid is
' filled from AdminReporter.GetQuickReport with a different CaseStatus. The ShowReport event calls
' RefreshMe, which puts both grids into loading mode and starts a background thread. That thread
' builds the closed-table report first and then the open-table report, passing each grid, its data
' and its binding source to BaseControl.SetDataSource. When a grid finishes binding, its printing
' columns are reset and 20 units of print width move from the first column to the second.
Imports System.Windows.Forms
Imports Dramelio.POS.UI
Imports System.ComponentModel
Imports System.Threading
Imports Dramelio.POS.Reporting
Imports Dramelio.Order
Imports Dramelio.Logging
Imports Dramelio.POS.UI.Forms

Partial Public Class AHQuickReportBLK
    Inherits AHBaseControl
    Private thReport As Threading.Thread
#Region " Build Subs "

    Private Delegate Sub Delg()

    ''' <summary>
    ''' Any failure in the reporter or the binding is logged with its stack trace rather than
    ''' raised.
    ''' </summary>
    Private Sub BuildOpenTablesReport()
        Try
            Dim adminRpter As New AdminReporter
            Forms.BaseControl.SetDataSource(Me.gvOpenTables, adminRpter.GetQuickReport(CaseStatus.OpeningTask), openTableBs)
        Catch ex As Exception
            LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Exception)
        End Try
    End Sub

    Private Sub BuildCloseTablesReport()
        Try
            Dim adminRpter As New AdminReporter
            Forms.BaseControl.SetDataSource(Me.gvClosedTables, adminRpter.GetQuickReport(CaseStatus.CloseTask), ClosedTbBS)
        Catch ex As Exception
            LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Exception)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the thread started by RefreshMe. Each build catches its own exceptions, so a failure
    ''' in the closed-table report does not stop the open-table report.
    ''' </summary>
    Private Sub BuildTablesRpt()
        BuildCloseTablesReport()
        BuildOpenTablesReport()
    End Sub

    Public Sub RefreshMe()
        Try
            Me.gvClosedTables.IsLoadingMode = True
            Me.gvOpenTables.IsLoadingMode = True
            ' Every call creates and starts a new thread and nothing waits on it, so repeated
            ' refreshes can have builds running at the same time.
            Dim th As Threading.Thread = Common.Services.GetNewThread(AddressOf BuildTablesRpt)
            th.Start()
        Catch ex As Exception
            LogItems.Add(ex.Message, ActionType.Exception)
        End Try
    End Sub
#End Region
    Private Sub AHDetailReprtBLK_ShowReport(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ShowReport
        Me.RefreshMe()

    End Sub
#Region " Constructor "
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.gvOpenTables.RowTemplate.DefaultCellStyle = Me.defaultLargeRowTemplate
        Me.gvOpenTables.CellBorderStyle = DataGridViewCellBorderStyle.None
        Me.gvClosedTables.CellBorderStyle = DataGridViewCellBorderStyle.None
        ' Both grids now share one cell style object for column 1, so a later change to that style
        ' shows in both grids. Both grids need at least two columns when the control is
        ' constructed.
        Me.gvClosedTables.Columns(1).DefaultCellStyle = Me.gvOpenTables.Columns(1).DefaultCellStyle

        Me.gvOpenTables.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Tahoma Black", 10, FontStyle.Bold)
        Me.gvClosedTables.ColumnHeadersDefaultCellStyle.Font = New Drawing.Font("Tahoma Black", 10, FontStyle.Bold)

        Me.gvClosedTables.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.gvOpenTables.BorderStyle = Me.gvClosedTables.BorderStyle

        Me.gvOpenTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Alternative
    End Sub
#End Region

    Private Sub gvClosedTables_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvClosedTables.DataBindingComplete

        ' The print layout is left untouched when no connection string is set or the grid has no
        ' columns yet.
        If Common.Services.ConnectionString = "" Then
            Return
        End If

        If Me.gvClosedTables.Columns.Count <= 0 Then
            Return
        End If

        Me.gvClosedTables.ResetPrintingColumns()

        ' Moves 20 units of print width from column 0 to column 1 and keeps the total, so widths
        ' 120 and 80 become 100 and 100. This needs at least two printing columns and works on the
        ' widths the reset just produced.
        Me.gvClosedTables.PrintingColumns(0) = New GADataGridPrinterColumn(Me.gvClosedTables.PrintingColumns(0).width - 20.0F, Me.gvClosedTables.PrintingColumns(0).Header, Me.gvClosedTables.PrintingColumns(0).align)
        Me.gvClosedTables.PrintingColumns(1) = New GADataGridPrinterColumn(Me.gvClosedTables.PrintingColumns(1).width + 20.0F, Me.gvClosedTables.PrintingColumns(1).Header, Me.gvClosedTables.PrintingColumns(1).align)

    End Sub

    Private Sub gvOpenTables_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvOpenTables.DataBindingComplete
        Try
            If Dramelio.Common.Services.ConnectionString = "" Then
                Return
            End If

            If Me.gvOpenTables.Columns.Count = 0 Then
                Return
            End If

            ' Assumes the grid is bound through a BindingSource. Any cast or layout error here is
            ' caught and dropped.
            Dim bs As BindingSource = CType(Me.gvOpenTables.DataSource, BindingSource)

            Dim W As Integer = (bs.DataSource.Count * Me.gvOpenTables.RowTemplate.Height) + Me.gvOpenTables.ColumnHeadersHeight
            W += (Me.gvOpenTables.Margin.Top + Me.gvOpenTables.Margin.Bottom)     ' making room for the totals

            Me.gvOpenTables.ResetPrintingColumns()

            ' Applies the same 20-unit shift from column 0 to column 1 as the closed-tables grid.
            Me.gvOpenTables.PrintingColumns(0) = New GADataGridPrinterColumn(Me.gvOpenTables.PrintingColumns(0).width - 20.0F, Me.gvOpenTables.PrintingColumns(0).Header, Me.gvOpenTables.PrintingColumns(0).align)
            Me.gvOpenTables.PrintingColumns(1) = New GADataGridPrinterColumn(Me.gvOpenTables.PrintingColumns(1).width + 20.0F, Me.gvOpenTables.PrintingColumns(1).Header, Me.gvOpenTables.PrintingColumns(1).align)

        Catch ex As Exception
        End Try

    End Sub

End Class
