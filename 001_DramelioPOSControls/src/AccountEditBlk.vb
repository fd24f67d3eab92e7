' A user control that edits one system account of a given kind: cash drawer, safe box, credit card
' machine, bank account or expense account. The constructors store the kind, have PreLoad relabel
' the fields, then create or fetch the account and assign it to Account. The Account setter binds
' the account and fills the name, opening balance and linked-account button. The save handlers
' copy those fields back onto the bound account, require a linked account for drawers and card
' machines, and save through Accountant.
Imports Dramelio.Interfaces
Imports Dramelio.Financial.Accounts
Imports Dramelio.Data.Extensions
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class AccountEditBlk

    Private Sub AccountEditBlk_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        ' Cancelling disposes the host form, so unsaved edits are dropped rather than written
        ' back.
        Me.ParentForm.Dispose()
    End Sub

    Private Sub postLoad()
     
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        postLoad()
        ' This constructor always creates a cash drawer account, but it neither sets m_AccountType
        ' nor calls PreLoad, so the default labels stay.
        Account = Accountant.CreateNewSysAccount(DefaultAccountType.CashDrawers)
    End Sub
    Public Sub New(ByVal accTYpe As DefaultAccountType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        postLoad()
        ' The kind must be stored before PreLoad, which chooses labels by it; the save handlers
        ' also read it.
        m_AccountType = accTYpe
        PreLoad()
        Account = Accountant.CreateNewSysAccount(accTYpe)
    End Sub
    Public Sub New(ByVal accID As Integer, ByVal accTYpe As DefaultAccountType)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        postLoad()
        m_AccountType = accTYpe
        PreLoad()
        Account = Accountant.GetSysAccount(accID)
    End Sub

    ''' <summary>
    ''' Hiding the button for safe boxes, bank accounts and expense accounts also makes SaveClose
    ''' skip writing OtherAccountID for those kinds.
    ''' </summary>
    Private Sub PreLoad()
        Select Case m_AccountType
            Case DefaultAccountType.CashDrawers
                txtAccountName.Title = "Drawer Name:"
                lblSafeBox.Text = "Drawer Safe:"
            Case DefaultAccountType.CashSafeBox
                txtAccountName.Title = "Safe Box Name:"
                lblSafeBox.Visible = False
                btnDrawerSafe.Visible = False
            Case DefaultAccountType.CreditCardMachine
                txtAccountName.Title = "Credit Machine Name:"
                lblSafeBox.Text = "Bank Account:"
            Case DefaultAccountType.BankAccounts
                txtAccountName.Title = "Bank Account "
                lblSafeBox.Visible = False
                btnDrawerSafe.Visible = False
            Case DefaultAccountType.ExpensesAccounts
                txtAccountName.Title = "Expense Account "
                lblSafeBox.Visible = False
                btnDrawerSafe.Visible = False
        End Select
    End Sub


    Private m_AccountType As DefaultAccountType
    Private m_account As IBaseAccount


    <System.ComponentModel.DefaultValue("")> _
<System.ComponentModel.Browsable(False)> _
Public Property Account() As IBaseAccount
        Get
            Return m_account
        End Get
        Set(ByVal value As IBaseAccount)
            m_account = value
            ' The fields and SaveClose work on the account through the binding source; the boxes
            ' and the safe button show the account's own values.
            AccountBindingSource.DataSource = value
            txtAccountName.Text = CType(value, ISystemAccount).Name
            txtOpenBalance.Value = CType(value, ISystemAccount).Account.OpenBalance
            ' The button's Tag carries the linked account ID, which SaveClose reads back.
            btnDrawerSafe.Tag = CType(value, ISystemAccount).OtherAccountID
            btnDrawerSafe.Text = CType(value, ISystemAccount).OtherAccountName
        End Set
    End Property


    Private Sub AccountEditBlk_ObjectItemIDChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        ' An ID of -1 or 0 (the list's New) starts a new account of this editor's type instead of
        ' loading one.
        If Me.ObjectItemID <= 0 Then
            Account = Accountant.CreateNewSysAccount(m_AccountType)
        Else
            Account = Accountant.GetSysAccount(Me.ObjectItemID)
        End If
    End Sub

    ''' <summary>
    ''' A fresh account of the same kind is started only when SaveClose did not cancel, so a failed
    ''' save keeps the user's entries.
    ''' </summary>
    Private Sub AccountEditBlk_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        AccountEditBlk_SaveClose(sender, Cancel)
        If Not Cancel Then Account = Accountant.CreateNewSysAccount(m_AccountType)
    End Sub

    Private Sub AccountEditBlk_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            Dim mAcc As ISystemAccount = AccountBindingSource.DataSource
            mAcc.Name = txtAccountName.Text
            mAcc.Account.OpenBalance = txtOpenBalance.Value.ToDecimal
            If btnDrawerSafe.Visible Then
                mAcc.OtherAccountID = CInt(btnDrawerSafe.Tag)
            End If
            If mAcc.Account.ParentID = 0 Then
                Select Case m_AccountType
                    Case DefaultAccountType.BankAccounts

                End Select
            End If

            ' The fields were already copied onto the bound account, so a cancelled save still
            ' leaves them there. For example, a drawer with OtherAccountID 0 shows the message
            ' naming the safe, sets Cancel and saves nothing.
            If mAcc.OtherAccountID = 0 AndAlso (m_AccountType = DefaultAccountType.CashDrawers Or m_AccountType = DefaultAccountType.CreditCardMachine) Then
                GAMsgBox.ShowMsgbox("Please set the " & IIf(m_AccountType = DefaultAccountType.CashDrawers, " safe ", "bank ") & " account to move the fund to at the end of the day ", MsgBoxStyle.Critical)
                ' When the control sits in a dialog rather than a list editor, the dialog result
                ' tells the caller what happened.
                If IsListEditControl = False Then Me.ParentForm.DialogResult = DialogResult.Cancel
                Cancel = True
                Exit Sub
            End If
            ' The kind is stamped onto the account just before saving, so the saved account
            ' matches this editor's type.
            mAcc.SysAccountType = m_AccountType

            Accountant.SaveAccount(mAcc)
            If IsListEditControl = False Then Me.ParentForm.DialogResult = DialogResult.OK
        Catch ex As Exception
            ' Any failure, including a data source that is not an ISystemAccount, is reported and
            ' cancels the save, which also stops SaveNew from replacing the account.
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            Cancel = True
        End Try
    End Sub

    Private Sub btnDrawerSafe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrawerSafe.Click
        Dim s As New SelectorBLK()
        s.AdminMode = True

        ' For other kinds the selector's Type is left unset, since PreLoad hides this button for
        ' them.
        If m_AccountType = DefaultAccountType.CashDrawers Then
            s.Type = SelectionListType.SafeBox
        ElseIf m_AccountType = DefaultAccountType.CreditCardMachine Then
            s.Type = SelectionListType.BankAccountSimple
        End If
        If s.ShowInform(True) = DialogResult.OK Then
            ' The chosen ID goes onto the bound account at once and into Tag, so SaveClose writes
            ' the same value. The caption is then read back from the account's OtherAccountName.
            CType(Me.AccountBindingSource.DataSource, ISystemAccount).OtherAccountID = s.ItemID
            btnDrawerSafe.Tag = s.ItemID
            btnDrawerSafe.Text = CType(Me.AccountBindingSource.DataSource, ISystemAccount).OtherAccountName
        End If

    End Sub

    Private Sub AccountEditBlk_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub
End Class
