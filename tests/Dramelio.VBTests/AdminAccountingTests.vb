Imports Dramelio.Data
Imports Dramelio.Financial.Accounts
Imports Dramelio.POS.Controls.Admin
Imports Xunit

''' <summary>
''' The accounting panels of the admin center (007) against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminAccountingTests

    ''' <summary>
    ''' Every test calls this first, inside its UI-thread action. A missing POS_CONNECTION_STRING
    ''' makes the test fail with that message instead of running against no database. DataCon and
    ''' Dramelio.Common.Services both get the same connection string. The company is fixed to 1 and
    ''' user "1" is signed in.
    ''' </summary>
    Friend Shared Sub UseDatabase()
        DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING")
        Assert.False(String.IsNullOrEmpty(DataCon.ConnectionString), "POS_CONNECTION_STRING is not set")
        Dramelio.Common.Services.ConnectionString = DataCon.ConnectionString
        Dramelio.Common.Services.CurrentCompanyID = 1
        Dramelio.Model.Employees.Employee.AuthnicateUser("1")
    End Sub

    ''' <summary>
    ''' Closes the message box the next action shows, answering with the given button.
    ''' </summary>
    Friend Shared Sub AnswerNextMessage(ByVal caption As String)
        ' Call this before the action that shows the box, as the tests do. The timer is already
        ' running, so its tick can find the box once it is up.
        Dim t As Timer = UiThread.Later(300)
        AddHandler t.Tick, Sub()
                               ' The timer is stopped before the click, so the handler answers
                               ' only one box. If no visible button has the caption (compared
                               ' trimmed and case-insensitively), First throws.
                               t.Stop()
                               Dim b As Dramelio.Controls.gButton = FindAll(Of Dramelio.Controls.gButton)(Dramelio.POS.UI.Forms.GAMsgBox.this).First(Function(x) x.Visible AndAlso x.Text.Trim.Equals(caption, StringComparison.OrdinalIgnoreCase))
                               Raise(b, "OnClick", EventArgs.Empty)
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Runs the action on the control or form of the type once a visible form shows it, newest form first.
    ''' </summary>
    Friend Shared Sub WhenShown(Of T As Control)(ByVal act As Action(Of T))
        ' The form search is repeated on every tick until something matches. Reverse puts the most
        ' recently opened forms first. A form that is itself a T counts as found before its
        ' children are searched.
        Dim tm As Timer = UiThread.Later(300)
        AddHandler tm.Tick, Sub()
                                Dim found = Application.OpenForms.Cast(Of Form).Reverse.Where(Function(f) f.Visible).SelectMany(Function(f) If(TypeOf f Is T, {DirectCast(CObj(f), T)}.ToList, FindAll(Of T)(f))).FirstOrDefault
                                ' When nothing matches yet, the timer keeps running and the search
                                ' is tried again on the next tick. If the control never appears,
                                ' the action never runs.
                                If found Is Nothing Then Exit Sub
                                tm.Stop()
                                act(found)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>
    ''' Taps the item's button in the picker that the next action opens.
    ''' </summary>
    Friend Shared Sub PickInNextSelector(ByVal id As Integer)
        ' The picker's click handler is called directly. The sender is a new Button whose Tag
        ' holds the id, not one of the picker's own buttons.
        WhenShown(Of Dramelio.POS.Controls.SelectorBLK)(Sub(sel) sel.butn_clicked(New Button With {.Tag = id}, EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' Enters the value(s) in the number pad that the next action opens and presses its enter key.
    ''' </summary>
    Friend Shared Sub EnterNextNumber(ByVal value As Decimal, Optional ByVal value2 As Decimal = 0)
        WhenShown(Of Dramelio.Controls.gKeyPad)(Sub(kp)
                                                    kp.Value = value
                                                    ' A zero value2 leaves the pad's second value as it
                                                    ' was, so 0 cannot be entered as a second value.
                                                    If value2 <> 0 Then kp.Value2 = value2
                                                    Raise(KeyOf(Of Dramelio.Controls.gKeyboardButton)(kp, "enter"), "OnClick", EventArgs.Empty)
                                                End Sub)
    End Sub

    ''' <summary>
    ''' The control of a panel by its designer name.
    ''' </summary>
    Friend Shared Function Part(Of T As Control)(ByVal panel As Control, ByVal name As String) As T
        ' Find searches nested containers too. Single throws when the name is missing or used
        ' twice, so a renamed designer control fails here.
        Return DirectCast(panel.Controls.Find(name, True).Single, T)
    End Function

    Friend Shared Function NewAccount() As Integer
        ' The random six-hex-digit suffix keeps names distinct when tests share a database across
        ' runs.
        Dim acc As New Account With {.AccountName = "acc" & Guid.NewGuid.ToString("N").Substring(0, 6), .Active = True}
        acc.Save()
        Return acc.AccountID
    End Function

    ''' <summary>
    ''' A system account of the type (safe, drawer, bank, expense, ...) under a new name, saved.
    ''' </summary>
    Friend Shared Function NewSysAccount(ByVal type As DefaultAccountType) As Dramelio.Interfaces.ISystemAccount
        Dim acc = Accountant.CreateNewSysAccount(type)
        acc.Name = type.ToString() & Guid.NewGuid.ToString("N").Substring(0, 6)
        Accountant.SaveAccount(acc)
        Return acc
    End Function

    ''' <summary>
    ''' A tap on the button the picker lists for the item.
    ''' </summary>
    Private Shared Sub Pick(ByVal panel As Control, ByVal selector As String, ByVal id As Integer)
        ' Unlike PickInNextSelector, this clicks the picker's real child button whose Tag equals
        ' the id. Equals compares the boxed Tag by value.
        Raise(Part(Of Dramelio.POS.Controls.SelectorBLK)(panel, selector).Controls.Cast(Of Control).Single(Function(c) Equals(c.Tag, id)), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' A new cash account of the given kind (drawer, safe box, bank).
    ''' </summary>
    Private Shared Function NewSystemAccount(ByVal kind As DefaultAccountType) As Integer
        ' This is saved through SystemAccount.Save, not Accountant.SaveAccount as in
        ' NewSysAccount. Only the ID is returned.
        Dim acc As New SystemAccount With {.Name = "sys" & Guid.NewGuid.ToString("N").Substring(0, 6), .SysAccountType = kind}
        acc.Save()
        Return acc.AccountID
    End Function

    <Fact>
    Public Sub TheHeaderAccountingWindowListsTheSafesAndBanksWithTheirBalancesEachTimeItIsShown()
        OnUiThread(Sub()
                UseDatabase()
                Dim frm = Dramelio.POS.Controls.POSTools.AccountingHome
                ' The window is shown and hidden once before the accounts exist. The test then
                ' checks that showing it again lists accounts that are new since the first
                ' showing.
                frm.Show()
                frm.Hide()
                ' Made after the window was first shown: listed when it is shown again.
                Dim safe = Accountant.CreateNewSysAccount(DefaultAccountType.SafeBoxAccount), bank = Accountant.CreateNewSysAccount(DefaultAccountType.BankAccount)
                safe.Name = "safe" & Guid.NewGuid.ToString("N").Substring(0, 6)
                safe.Account.OpenBalance = 500D
                Accountant.SaveAccount(safe)
                bank.Name = "bank" & Guid.NewGuid.ToString("N").Substring(0, 6)
                bank.Account.OpenBalance = 2000D
                Accountant.SaveAccount(bank)
                frm.Show()
                Try
                    ' Only one grid of the window is bound to an AccountCollection. Column 0 holds
                    ' the account name and column 1 its balance.
                    Dim grid = FindAll(Of Dramelio.POS.UI.POSDataGrid)(frm).Single(Function(g) TypeOf g.DataSource Is AccountCollection)
                    ' Single fails if the name is missing from the grid or listed twice.
                    Dim balanceOf = Function(name As String) CDec(grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) Equals(r.Cells(0).Value, name)).Cells(1).Value)
                    Assert.Equal(500D, balanceOf(safe.Name))
                    Assert.Equal(2000D, balanceOf(bank.Name))
                Finally
                    frm.Hide()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TouchingAnAccountInTheAccountingWindowListsItsPostingsOfTheDayAndOfThePeriodPicked()
        OnUiThread(Sub()
                UseDatabase()
                ' A 40 credit to the safe and a 40 debit to the bank, both as deposits, give the
                ' safe one posting today. The statement shows that posting's balance as -40.
                Dim safe = NewSysAccount(DefaultAccountType.SafeBoxAccount), bank = NewSysAccount(DefaultAccountType.BankAccount)
                Dim je As New Dramelio.Financial.Txns.JournalEntry()
                je.AddCreditTxn(safe.AccountID, 40D, Dramelio.GADocumentType.Deposit)
                je.AddDebitTxn(bank.AccountID, 40D, Dramelio.GADocumentType.Deposit)
                je.Save()
                Dim frm = Dramelio.POS.Controls.POSTools.AccountingHome
                frm.Show()
                Try
                    Dim accounts = FindAll(Of Dramelio.POS.UI.POSDataGrid)(frm).Single(Function(g) TypeOf g.DataSource Is AccountCollection)
                    ' A click on column 0 of the safe's row is what makes the detail grid show
                    ' that account.
                    Raise(accounts, "OnCellClick", New DataGridViewCellEventArgs(0, accounts.Rows.Cast(Of DataGridViewRow).Single(Function(r) Equals(r.Cells(0).Value, safe.Name)).Index))
                    Dim detail = FindAll(Of AccDetailGrid)(frm).Single
                    ' This reads the Balance column of the table the detail grid is bound to, one
                    ' value per listed posting.
                    Dim statement = Function() CType(detail.gvTxns.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CDec(r("Balance"))).ToList
                    ' The bar opens on today.
                    Assert.Equal({-40D}, statement())
                    ' A period from tomorrow to the day after leaves out today's entry, so the
                    ' statement is empty.
                    detail.rptOption.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Period
                    detail.rptOption.StartDate = Today.AddDays(1)
                    detail.rptOption.EndDate = Today.AddDays(2)
                    detail.rptOption.PreformSearch()
                    Assert.Empty(statement())
                    ' With the start moved to yesterday and the end still two days ahead, the
                    ' period includes today, and the -40 posting is back.
                    detail.rptOption.StartDate = Today.AddDays(-1)
                    detail.rptOption.PreformSearch()
                    Assert.Equal({-40D}, statement())
                Finally
                    frm.Hide()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub TransferFundsMovesTheAmountTypedOnItsPadBetweenTwoListedAccountsAndNeedsBothAccounts()
        OnUiThread(Sub()
                UseDatabase()
                ' The source uses DefaultAccountType.Safebox and the target BankAccount, both made
                ' through NewSystemAccount.
                Dim accFrom As Integer = NewSystemAccount(DefaultAccountType.Safebox), accTo As Integer = NewSystemAccount(DefaultAccountType.BankAccount)
                Dim blk As New AccDepositBlk
                Using f As Form = ShowOnForm(blk)
                    ' Only the target picked: the deposit is refused with a message.
                    Pick(blk, "selTo", accTo)
                    AnswerNextMessage("OK")
                    Raise(Part(Of Control)(blk, "btnDone"), "OnClick", EventArgs.Empty)
                    Assert.Equal(0D, Accountant.GetAccountBalance(accTo))

                    Pick(blk, "selFrom", accFrom)
                    ' The amount is typed on the pad's keys while the account just picked has the
                    ' form's focus, as after a tap on it.
                    Part(Of Dramelio.POS.Controls.SelectorBLK)(blk, "selFrom").Controls.Cast(Of Control).Single(Function(c) Equals(c.Tag, accFrom)).Focus()
                    ' The keys "2" then "5" type 25 on the pad.
                    For Each k In {"2", "5"}
                        Release(KeyOf(Of Dramelio.Controls.gKeyboardButton)(Part(Of Dramelio.Controls.gKeyPad)(blk, "kpValue"), k))
                    Next
                    Raise(Part(Of Control)(blk, "btnDone"), "OnClick", EventArgs.Empty)
                    ' Math.Abs keeps the check independent of which side the target is posted on.
                    ' The next assert requires the two accounts to move by opposite amounts.
                    Assert.Equal(25D, Math.Abs(Accountant.GetAccountBalance(accTo)))
                    Assert.Equal(-Accountant.GetAccountBalance(accFrom), Accountant.GetAccountBalance(accTo))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewSafeKeepsItsOpeningBalanceAndADrawerTakesTheSafeItIsLinkedTo()
        OnUiThread(Sub()
                UseDatabase()
                ' Safes and drawers as the wizard and the admin center's grids edit them.
                Dim NewInEditor = Function(kind As DefaultAccountType, balance As Decimal) As Dramelio.POS.Controls.AccountEditBlk
                                      Dim blk As New Dramelio.POS.Controls.AccountEditBlk(kind)
                                      Part(Of Dramelio.POS.Controls.LabelTextBox)(blk, "txtAccountName").Text = kind.ToString() & Guid.NewGuid.ToString("N").Substring(0, 6)
                                      Part(Of Dramelio.POS.Controls.LabelTextBox)(blk, "txtOpenBalance").Value = balance
                                      Return blk
                                  End Function
                Dim safe1 = NewInEditor(DefaultAccountType.SafeBoxAccount, 500D), safe2 = NewInEditor(DefaultAccountType.SafeBoxAccount, 0D)
                Dim drawer = NewInEditor(DefaultAccountType.DrawerAccount, 150D)
                Using f As Form = ShowOnForm(safe1, safe2, drawer)
                    safe1.PreformSaveClose(False)
                    safe2.PreformSaveClose(False)
                    ' The pick is armed before the click on btnDrawerSafe, because that click
                    ' opens the picker the pick is aimed at.
                    PickInNextSelector(CType(safe1.Account, Dramelio.Interfaces.ISystemAccount).AccountID)
                    Raise(Part(Of Control)(drawer, "btnDrawerSafe"), "OnClick", EventArgs.Empty)
                    drawer.PreformSaveClose(False)
                    Dim drawerID As Integer = CType(drawer.Account, Dramelio.Interfaces.ISystemAccount).AccountID
                    ' The drawer opened again and linked to the other safe.
                    drawer.ObjectItemID = drawerID
                    ' Linking the drawer a second time, to safe2, checks that saving replaces the
                    ' first link.
                    PickInNextSelector(CType(safe2.Account, Dramelio.Interfaces.ISystemAccount).AccountID)
                    Raise(Part(Of Control)(drawer, "btnDrawerSafe"), "OnClick", EventArgs.Empty)
                    drawer.PreformSaveClose(False)

                    ' The safe keeps the 500 typed as its opening balance. The drawer keeps its
                    ' own 150, and its OtherAccountID is the safe picked last.
                    Assert.Equal(500D, CType(Accountant.GetSysAccount(CType(safe1.Account, Dramelio.Interfaces.ISystemAccount).AccountID), Dramelio.Interfaces.ISystemAccount).Balance)
                    Assert.Equal(150D, CType(Accountant.GetSysAccount(drawerID), Dramelio.Interfaces.ISystemAccount).Balance)
                    Assert.Equal(CType(safe2.Account, Dramelio.Interfaces.ISystemAccount).AccountID, CType(Accountant.GetSysAccount(drawerID), Dramelio.Interfaces.ISystemAccount).OtherAccountID)
                End Using
            End Sub)
    End Sub
End Class
