' Shows a transactions report in the gvTxns grid and loads the selected row's journal entry into
' TxnEntryBlock1. The report is fetched once in the constructor. Date-range changes search by
' start and end dates, archive changes search by an ArchiveID SQL parameter, and each result
' replaces the grid's data source. Errors from either search appear in a message box.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Data
Imports System.ComponentModel

Public Class TxnRegister
    Inherits BaseControl
    ''' <summary>
    ''' Set in the constructor; both search handlers depend on it.
    ''' </summary>
    Dim rpt As Dramelio.Reports.Report

    Private Sub ReporterOptionsV21_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles ReporterOptionsV21.ParametersChanged
        Try
            Dim dt As DataTable = rpt.Search(e.StartDate, e.EndDate, Nothing)
            Me.SetDataSource(Me.gvTxns, dt, Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub ReporterOptionsV21_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) Handles ReporterOptionsV21.ArchiveChanged
        Try
            Dim dt As DataTable
            Dim params As New ArrayList
            params.Add(New System.Data.SqlClient.SqlParameter("ArchiveID", arc.ArchiveID))
            dt = rpt.Search(params)
            Me.SetDataSource(Me.gvTxns, dt, Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        rpt = Reports.ReportCollection.GetReport(126, Reports.CustomReportGroupType.Transactions)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub gvTxns_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvTxns.SelectionChanged
        ' Skips an empty selection and rows with no bound item.
        If Me.gvTxns.SelectedRows.Count > 0 AndAlso Me.gvTxns.SelectedRows(0).DataBoundItem IsNot Nothing Then
            Dim oRow As DataRowView = DirectCast(Me.gvTxns.SelectedRows(0).DataBoundItem, DataRowView)
            ' The result's "#" column supplies the ID used to load the journal entry.
            Me.TxnEntryBlock1.Entry = New Dramelio.Financial.Txns.JournalEntry(CInt(oRow.Item("#")))
        End If
    End Sub
End Class
