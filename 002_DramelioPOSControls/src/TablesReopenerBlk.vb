' Lists non-archived POS orders filtered by Mode and lets the user reopen one as a new order.
' Loading starts on the bLoader background worker, but DoWork only queues LoadData onto the grid's
' UI thread, so the query and binding run there. The grid stays disabled from the start of a load
' until LoadData ends. Selecting a row shows its order in TableDetailsBlk1, and reopening changes
' that order's status and then runs the same load again.
Imports Dramelio.POS.Tables
Imports Dramelio.Data
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

Public Class TablesReopenerBlk
    Private Delegate Sub delg()

    Private Sub LoadData()
        Try
            Dim ords As POSOrders = Nothing
            ' Each mode requests non-archived orders with one status, and AllCases passes the
            ' Archive status.
            Select Case Mode
                Case TableReopenerBLkMode.ClosedCases
                    ords = POSOrders.GetNonArchivedOrders(Order.CaseStatus.CloseOrder)
                Case TableReopenerBLkMode.OpenedCases
                    ords = POSOrders.GetNonArchivedOrders(Order.CaseStatus.NewOrder)
                Case TableReopenerBLkMode.AllCases
                    ords = POSOrders.GetNonArchivedOrders(Order.CaseStatus.Archive)
            End Select

            POSOrdersBS.DataSource = New SortBList(Of POSOrder)(ords)

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
        ' This sits outside the Try block, so the grid is re-enabled even when the query or
        ' binding fails and the error is shown.
        gvClosedCases.Enabled = True
    End Sub
    Public Enum TableReopenerBLkMode
        ClosedCases
        OpenedCases
        AllCases
    End Enum
    Dim m_Mode As TableReopenerBLkMode
    Property Mode() As TableReopenerBLkMode
        Get
            Return m_Mode
        End Get
        Set(ByVal value As TableReopenerBLkMode)
            m_Mode = value

            ' Reopen sets the status to NewOrder, which these orders already have. Nothing in this
            ' setter makes the button visible again.
            If m_Mode = TableReopenerBLkMode.OpenedCases Then
                btnReopen.Visible = False
            End If

            ' The grid stays disabled until the next LoadData finishes.
            gvClosedCases.Enabled = False
        End Set
    End Property
    Private Sub TablesReopenerBlk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gvClosedCases.Enabled = False
        bLoader.RunWorkerAsync()
    End Sub

    Private Sub gvClosedCases_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvClosedCases.CellContentClick

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' An MDI child is hidden through POSForms and the log-off timer is signalled instead of
        ' the form being disposed.
        If ParentForm.IsMdiChild Then
            POSForms.HideForm(CType(ParentForm, frmBase))
            CommonPOSTools.RaiseLoggOffTimerChanged(Me, True)
        Else
            ParentForm.Dispose()
        End If
    End Sub

    Private Sub btnReopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReopen.Click
        For Each row As DataGridViewRow In gvClosedCases.SelectedRows
            Dim closedOrder As POSOrder = CType(row.DataBoundItem, POSOrder)
            closedOrder.SetStatus(Order.CaseStatus.NewOrder, "", Nothing)
            ' The list is reloaded so that it reflects the status change.
            bLoader.RunWorkerAsync()
            ' Only the first selected row is reopened.
            Exit For
        Next
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gvClosedCases.MoveDown()
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gvClosedCases.MoveUp()
    End Sub

    Private Sub gvClosedCases_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gvClosedCases.SelectionChanged
        gvClosedCases.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        For Each row As DataGridViewRow In gvClosedCases.SelectedRows
            Dim selectedOrder As POSOrder = CType(row.DataBoundItem, POSOrder)
            TableDetailsBlk1.SetJob(selectedOrder)
            ' Only the first selected row is shown in the details block.
            Exit For
        Next
    End Sub

    Private Sub bLoader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bLoader.DoWork
        ' DoWork runs off the UI thread, so LoadData is posted to the grid's thread with
        ' BeginInvoke. The worker completes as soon as the call is posted, not after the load
        ' finishes.
        If gvClosedCases.InvokeRequired Then
            Dim d As New delg(AddressOf LoadData)
            gvClosedCases.BeginInvoke(d)
        Else
            LoadData()
        End If
        
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        btnExit.Image = My.Resources.Close_32

    End Sub


End Class
