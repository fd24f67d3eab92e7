Imports Dramelio.Financial.Accounts
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Accounting summary (accounting center, Summary): every account with its balance, and the
''' statement of the account picked for the period chosen in the options (AccDetailGrid).
''' </summary>
Public Class AdminAccountingCenter
    Inherits BaseAdminControl

    Friend WithEvents gvAccounts As New POSDataGrid
    Friend WithEvents rptOption As New ReporterOptionsV2
    Friend AccDetail As New AccDetailGrid

    Public Sub New()
        Dim split As New SplitContainer
        split.Dock = DockStyle.Fill
        gvAccounts.Dock = DockStyle.Fill
        gvAccounts.ReadOnly = True
        gvAccounts.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ' Each account by its name, with its balance.
        gvAccounts.AutoGenerateColumns = False
        gvAccounts.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Name", .HeaderText = "Account", .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        gvAccounts.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = "Balance", .HeaderText = "Balance", .DefaultCellStyle = New DataGridViewCellStyle With {.Format = "N2", .Alignment = DataGridViewContentAlignment.MiddleRight}})
        AccDetail.Dock = DockStyle.Fill
        rptOption.Dock = DockStyle.Top
        ' AccDetailGrid searches through these options, so they are given before any account.
        AccDetail.rptOption = rptOption
        split.Panel1.Controls.Add(gvAccounts)
        split.Panel2.Controls.Add(AccDetail)
        Me.Controls.Add(split)
        Me.Controls.Add(rptOption)
        Me.TitleText = "Accounting Summary"
    End Sub

    ''' <summary>
    ''' Reloads the accounts and their balances.
    ''' </summary>
    Public Shadows Sub Refresh()
        MyBase.Refresh()
        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
        Try
            BaseControl.SetDataSource(gvAccounts, Accountant.GetAccountsSymmery(), Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvAccounts_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvAccounts.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim acc As Dramelio.Interfaces.ISystemAccount = TryCast(gvAccounts.Rows(e.RowIndex).DataBoundItem, Dramelio.Interfaces.ISystemAccount)
            If acc IsNot Nothing Then AccDetail.Account = Accountant.GetSysAccount(acc.AccountID)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
