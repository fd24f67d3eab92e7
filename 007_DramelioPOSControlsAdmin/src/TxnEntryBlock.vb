' Shows a journal entry's transactions in a grid and saves the entry when OK is clicked. Setting
' Entry binds the grid to the entry's transactions through TxnsBindingSource. The grid then asks
' for the credit and debit cells of each row here, reading them from that row's bound transaction.
' Save errors are shown in a message box instead of being raised.
Imports Dramelio.Financial.Txns
Imports Dramelio.POS.UI.Forms
Public Class TxnEntryBlock

    Private m_Entry As JournalEntry
    Public Property Entry As JournalEntry
        Get
            Return m_Entry
        End Get
        Set(ByVal value As JournalEntry)
            m_Entry = value
            ' A Nothing entry clears the field and unbinds the grid from the previous
            ' transactions.
            If value Is Nothing Then
                TxnsBindingSource.DataSource = Nothing
                Return
            End If

            ' Each grid row's DataBoundItem is then a Txn from this list, which CellValueNeeded
            ' depends on.
            TxnsBindingSource.DataSource = value.Transactions
            dgTxns.SelectionMode = DataGridViewSelectionMode.CellSelect
            End Set
    End Property

    
    Private Sub dgTxns_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles dgTxns.CellValueNeeded

        Dim Row As DataGridViewRow = dgTxns.Rows(e.RowIndex)
        Dim Txn As Txn = CType(Row.DataBoundItem, Txn)
        ' The grid's new row has no transaction behind it.
        If Txn Is Nothing Then Exit Sub

        ' Only the credit and debit columns are filled here; e.Value is left unchanged for every
        ' other column.
        If e.ColumnIndex = CreditDataGridViewTextBoxColumn.Index Then
            e.Value = Txn.Credit
        ElseIf e.ColumnIndex = DebitDataGridViewTextBoxColumn.Index Then
            e.Value = Txn.Debit
        End If

    End Sub

    Private Sub dgTxns_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgTxns.SelectionChanged

        If dgTxns.CurrentCell IsNot Nothing AndAlso Me.dgTxns.CurrentCell.ReadOnly = False Then

        End If
        Try
            Dim sourceReadOnly As Boolean = TxnsBindingSource.IsReadOnly
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxnEntryBlock_SaveClose(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.SaveClose

    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' A Nothing Entry also throws here, and that exception is shown by the Catch like any
            ' save error.
            Entry.Save()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
       
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CreditDataGridViewTextBoxColumn.DefaultCellStyle = BalanceDataGridViewTextBoxColumn.DefaultCellStyle
        DebitDataGridViewTextBoxColumn.DefaultCellStyle = BalanceDataGridViewTextBoxColumn.DefaultCellStyle
    End Sub
End Class
