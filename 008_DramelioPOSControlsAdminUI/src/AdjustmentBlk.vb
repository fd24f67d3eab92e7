' Lets the user correct the balances of asset and expense system accounts, then runs the
' end-of-day archive with those corrections. On load, each account becomes an ItemObject row bound
' to the grid through adjBS. Clicking an amount cell opens a number-entry dialog. The entered
' figure minus the balance is stored as the adjustment, and the new total is recomputed. OK turns
' every non-zero adjustment into a journal entry, hands it to the archive, and advances the
' progress bar from the archive's step events.
Imports Dramelio
Imports Dramelio.Financial.Txns
Imports Dramelio.Common
Imports Dramelio.Templates
Public Class AdjustmentBlk
    ''' <summary>
    ''' One row per account, assets first and then expenses. theValue holds the balance, theValue2
    ''' the adjustment, theValue3 the resulting total, and theType is passed as the account to the
    ''' journal calls.
    ''' </summary>
    Public adjLst As List(Of ItemObject)
    Private cnt As Integer
    Private AdjForm As POS.UI.Forms.frmNumEntry


    Private Sub AdjustmentBlk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadMainData()
    End Sub

    Private Sub LoadMainData()
        bar.Visible = False
        adjLst = New List(Of ItemObject)
        Dim accs As List(Of Interfaces.ISystemAccount)
        accs = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Asset)
        ' Expense accounts are appended to the asset list, so both kinds appear in one grid.
        accs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Expense))
        For X = 0 To accs.Count - 1
            Dim item As New ItemObject(accs(X).Account.Name, accs(X).Account.Balance, accs(X).Account.AccountID)
            adjLst.Add(item)
        Next
        adjBS.DataSource = adjLst
        gvTxns.SetDefaultTemplate(POS.UI.POSDataGrid.GaDataGridTemplateType.GaBlue)

        Dim dc As New DataGridViewColumn
        dc.DefaultCellStyle.BackColor = Drawing.Color.Navy
        dc.DefaultCellStyle.SelectionBackColor = Drawing.Color.Navy
        dc.DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Italic)
        dc.DefaultCellStyle.ForeColor = Drawing.Color.White
        dc.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        For Each dx As DataGridViewRow In gvTxns.Rows

        Next

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            btnCancel.Enabled = False
            btnOk.Enabled = False
            Dim jrnl As JournalEntry = Nothing
            For X = 0 To adjLst.Count - 1
                ' Zero adjustments are skipped, and the journal is created only when the first
                ' non-zero row is met.
                If adjLst(X).theValue2 <> 0 Then
                    If jrnl Is Nothing Then jrnl = New JournalEntry
                    ' A negative amount is passed as is, still signed, to both the credit and the
                    ' debit.
                    If adjLst(X).theValue2 < 0 Then
                        jrnl.AddCreditTxn(Common.Services.CurrentUser.ID, adjLst(X).theValue2, GADocumentType.Adjustment)
                        jrnl.AddDebitTxn(adjLst(X).theType, adjLst(X).theValue2, GADocumentType.Adjustment)
                    Else
                        ' Chooses the side by comparing the new total with the balance. Cell entry
                        ' with balance 100 and input 130 gives adjustment 30 and total 130, so
                        ' general expense is credited and the account debited. The minus path with
                        ' keypad 30 gives total 70, so general expense is debited and the account
                        ' credited.
                        If adjLst(X).theValue3 < adjLst(X).theValue Then
                            jrnl.AddDebitTxn(Dramelio.Financial.Accounts.Accountant.accGeneralExpense.AccountID, adjLst(X).theValue2, GADocumentType.Adjustment)
                            jrnl.AddCreditTxn(adjLst(X).theType, adjLst(X).theValue2, GADocumentType.Adjustment)
                        Else
                            jrnl.AddCreditTxn(Dramelio.Financial.Accounts.Accountant.accGeneralExpense.AccountID, adjLst(X).theValue2, GADocumentType.Adjustment)
                            jrnl.AddDebitTxn(adjLst(X).theType, adjLst(X).theValue2, GADocumentType.Adjustment)
                        End If
                    End If
                End If
            Next
            Dim arc As New Dramelio.Financial.Archive
            AddHandler arc.StepOperation, AddressOf Arc_StepOperation
            AddHandler arc.EndOperation, AddressOf Arc_EndOperation
            arc.BusinessDate = Dramelio.Financial.Archive.GetFirstBusinessDate
            ' The bar is reset before showing; each archive step advances it by one, up to nine.
            bar.Value = 0
            bar.Maximum = 9
            bar.Visible = True
            arc.ArchiveToNow(arc.BusinessDate, jrnl)
            ' The host form is closed only after the archive succeeds, and the admin MDI parent is
            ' hidden if one is set.
            Me.ParentForm.DialogResult = DialogResult.OK
            Me.ParentForm.Dispose()
            If Not POS.UI.Forms.POSForms.m_GlobalAdminMDIParent Is Nothing Then
                POS.UI.Forms.POSForms.m_GlobalAdminMDIParent.Hide()
            End If
        Catch ex As Exception
            ' On failure the host form is not disposed, so the user can retry; Finally re-enables
            ' both buttons either way.
            bar.Visible = False
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
            Me.ParentForm.DialogResult = DialogResult.Cancel
        Finally
            btnCancel.Enabled = True
            btnOk.Enabled = True
        End Try
    End Sub

    Private Sub Arc_EndOperation()
        bar.Visible = False
    End Sub

    ''' <summary>
    ''' Refreshes the label and bar directly so they repaint while the archive runs on this thread.
    ''' </summary>
    Private Sub Arc_StepOperation(ByVal cVal As Integer, ByVal cap As String)
        If Not bar.Visible Then bar.Visible = True
        lblStatus.Visible = True
        bar.PerformStep()
        lblStatus.Text = cap
        lblStatus.Refresh()
        bar.Refresh()
        cnt += 1
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.ParentForm.DialogResult = DialogResult.Cancel
        Me.ParentForm.Dispose()
    End Sub

    Private Sub BtnNegPos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Takes the keypad value as a magnitude; the sign comes from which button was clicked,
        ' matched by its exact caption.
        If sender.text = "Mins (-)" Then
            item.theValue2 = AdjForm.KeyPad1.Value
            item.theValue3 = item.theValue - item.theValue2
        Else
            item.theValue2 = AdjForm.KeyPad1.Value
            item.theValue3 = item.theValue + item.theValue2
        End If
        adjBS.ResetBindings(False)
        AdjForm.Dispose()
    End Sub
    ''' <summary>
    ''' Row being edited, shared between the cell click and the plus/minus handler.
    ''' </summary>
    Dim item As ItemObject
    Private Sub gvTxns_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvTxns.CellClick
        ' Only columns from index 2 on open the editor, and header or out-of-range rows are
        ' ignored.
        If e.ColumnIndex < 2 Then Exit Sub
        If e.RowIndex < 0 OrElse e.RowIndex > gvTxns.Rows.Count - 1 Then Exit Sub
        AdjForm = New POS.UI.Forms.frmNumEntry

        AdjForm.Text = "How much do you have?"
        Dim btnPlus As New POS.UI.POSButton
        Dim btnMinus As New POS.UI.POSButton
        btnMinus.Text = "Mins (-)"
        btnPlus.Text = "Plus (+)"
        btnPlus.Dock = DockStyle.Fill
        btnMinus.Dock = DockStyle.Fill
        AddHandler btnPlus.Click, AddressOf BtnNegPos_Click
        AddHandler btnMinus.Click, AddressOf BtnNegPos_Click
        AdjForm.KeyPad1.ShowEnter = True
        item = gvTxns.Rows(e.RowIndex).DataBoundItem

        If AdjForm.ShowDialog = MsgBoxResult.Ok Then
            Dim vals As Decimal = AdjForm.KeyPad1.Value
            ' The entry is the counted amount, so the adjustment is its difference from the
            ' balance: balance 100, entered 80 gives -20 and a total of 80.
            vals -= item.theValue
            item.theValue2 = vals
            item.theValue3 = item.theValue + item.theValue2
            adjBS.ResetBindings(False)
        End If
        AdjForm.Dispose()
    End Sub

    Private Sub AdjustmentBlk_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        Try
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Set after InitializeComponent so it overrides the designer caption.
        MyBase.Text = "End Of Day"
        btnOk.Image = My.Resources.OK_32
        btnCancel.Image = My.Resources.Close_32
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
