''' <summary>
''' Admin control that lists electronic payment log entries in a grid fed by
''' EPaymentLogBindingSource, reloading that source whenever the report options control reports a
''' new archive or new parameters. Void and Settle each act on a single selected row, building the
''' payment log from the row's "eid" column, then ask rptOptions to search again so the grid shows
''' the changed state. Settle Batch ignores the selection. The three buttons are enabled or disabled
''' together from the current user's rights, and any error in a button action is shown in a message
''' box rather than thrown.
''' </summary>
Public Class CCtxnLog
    Inherits BaseAdminControl


    Private Sub gvTxns_CellValueNeeded(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) _
        Handles gvTxns.CellValueNeeded

    End Sub


    Private Sub rptOptions_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) _
         Handles rptOptions.ArchiveChanged
        ' Both dates are Date.MinValue, so the only real criterion handed to the search is the
        ' chosen archive's ID.
        Dim sp As New Reports.DateSearchParm(Date.MinValue, Date.MinValue, arc.ArchiveID)
        EPaymentLogBindingSource.DataSource = CreditCards.ePaymentLogCollection.SearchDataTable(sp)
    End Sub

    Private Sub rptOptions_ParametersChanged(ByVal sender As Object, _
        ByVal e As ReportParameters) Handles rptOptions.ParametersChanged
        ' The archive ID is passed only for archive searches: with Type Archive and ArchiveID 5
        ' the parm is (start, end, 5), and with any other type it is (start, end, 0).
        Dim sp As New Reports.DateSearchParm(e.StartDate, e.EndDate, If(e.Type = ReporterOptions.OptionType.Archive, e.ArchiveID, 0))
        EPaymentLogBindingSource.DataSource = CreditCards.ePaymentLogCollection.SearchDataTable(sp)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The buttons reflect the current user's rights now and again on every UserLoggedIn
        ' event; with no user logged in they stay disabled.
        AddHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
        If Common.Services.CurrentUser IsNot Nothing Then
            ' The argument is a placeholder, because EmployeeChanged reads the rights from
            ' CurrentUser and never uses userID.
            EmployeeChanged(0)
        Else
            btnVoid.Enabled = False
            btnSettle.Enabled = False
            btnSettleBatch.Enabled = False
        End If
        ' Add any initialization after the InitializeComponent() call.


    End Sub

    ''' <summary>
    ''' Dereferences CurrentUser, so it must only run once a user is set.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal userID As Integer)
        ' Checks the Change right against the ePaymentLog type name, and the other two buttons
        ' copy this value.
        btnVoid.Enabled = Common.Services.CurrentUser.IsAuthorized(Dramelio.ActionType.Change, GetType(CreditCards.ePaymentLog).Name)
        btnSettle.Enabled = btnVoid.Enabled()
        btnSettleBatch.Enabled = btnVoid.Enabled
    End Sub

    Private Sub btnVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoid.Click
        Try

            For Each drx As DataGridViewRow In gvTxns.SelectedRows
                Dim drv As DataRowView = CType(drx.DataBoundItem, DataRowView)
                ' A null eid makes CType throw, and the Catch below reports that error.
                Dim id As Integer = CType(drv.Row("eid"), Integer)
                Dim paymentLog As New CreditCards.ePaymentLog(id)
                CreditCards.ePaymentFunctions.Void(paymentLog)
                POS.UI.Forms.GAMsgBox.ShowMsgbox("Transaction Voided", MsgBoxStyle.Information)
                ' The search is rerun to refresh the grid, and Exit For stops after the first row,
                ' so one transaction is voided even when several rows are selected.
                rptOptions.PreformSearch()
                Exit For
            Next
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnSettle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettle.Click
        Try

            For Each drx As DataGridViewRow In gvTxns.SelectedRows
                Dim drv As DataRowView = CType(drx.DataBoundItem, DataRowView)
                Dim paymentLog As New CreditCards.ePaymentLog(CType(drv.Row("eid"), Integer))

                CreditCards.ePaymentFunctions.Settle(paymentLog)
                POS.UI.Forms.GAMsgBox.ShowMsgbox("Transaction Settled", MsgBoxStyle.Information)
                ' As with Void, only the first selected row is settled before the grid refreshes.
                rptOptions.PreformSearch()
                Exit For
            Next
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Settles the batch: every card authorization not yet captured on the checks not yet archived.
    ''' </summary>
    Private Sub btnSettleBatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettleBatch.Click
        Try
            CreditCards.CreditCardCollection.SettleOpenedCases()
            POS.UI.Forms.GAMsgBox.ShowMsgbox("Batch Settled", MsgBoxStyle.Information)
            ' The search is rerun so the settled entries appear in the grid.
            rptOptions.PreformSearch()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
