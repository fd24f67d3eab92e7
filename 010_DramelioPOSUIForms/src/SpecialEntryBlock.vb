' Records money leaving an account on a point-of-sale screen: expenses posted as journal entries,
' employee and vendor payments, edits to a check or journal entry, and choosing a station for a
' special item. Setting Mode decides which controls and buttons show, then resets the inputs and
' the title. Load fills the pay-from combo with expense-payable accounts. Enter, Save or
' Save-and-new run PerformAction, which posts according to Mode, copies the inputs into the public
' fields, hides or clears the form and raises OkPressed. Callers supply empAddPmt, PayToAccount
' and any edit IDs, and read the public fields afterwards.
Imports Dramelio.Interfaces
Imports Dramelio.Financial.Txns
Imports Dramelio.Financial.Accounts
Imports Dramelio.Common
Imports System.Reflection
Public Class SpecialEntryBlock
    Inherits BaseControl
    Public Delegate Sub OkPressedEventHandler(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Values count up from 0 in order, but NewJob shares SpecialItem's value 1, so every Select
    ''' Case on SpecialItem also matches NewJob. Modes without a case of their own in the Mode
    ''' setter get its Case Else layout.
    ''' </summary>
    Public Enum SpecialEntryMode
        GeneralExpense = 0
        SpecialItem
        EmployeeExpense
        VendorExpense
        EditCheck
        AddEmployeePayment
        AddVendorPayment
        EditEntry
        AddingStop
        EditExpense
        Expense
        NewJob = SpecialItem
    End Enum
    Private m_Mode As SpecialEntryMode

    ''' <summary>
    ''' Filled from the controls by setVarsFromForm and FlowStations_ItemClick, so OkPressed
    ''' subscribers can read what was entered.
    ''' </summary>
    Public CheckNum As String
    Public stationID As Integer
    Public itemDesc As String
    Public LineItemID As Integer
    Public Quantity As Integer = 0


    ''' <summary>
    ''' Account debited by a new general expense journal entry. The form has no control for it, so
    ''' the caller sets it.
    ''' </summary>
    Public PayToAccount As Integer

    Public Price As Decimal = 0.0
    Private m_accountID As Integer
    ''' <summary>
    ''' Becomes True once Mode is assigned. Load then reselects the drawer account only for an
    ''' expense mode that was actually chosen.
    ''' </summary>
    Private isAssigned As Boolean = False
    Public AccountName As String

    Public FromType As ChartAccountType = ChartAccountType.NotDefined
    ''' <summary>
    ''' Shared by all instances. It is the payee for EmployeeExpense (cast to Employee) and for
    ''' VendorExpense (converted to Vendor), so it must hold the matching type when those modes
    ''' save.
    ''' </summary>
    Public Shared empAddPmt As IBaseAccount

    ''' <summary>
    ''' A non-zero ID makes PerformAction edit instead of create. BeforeShow clears both IDs, so set
    ''' them after Mode.
    ''' </summary>
    Public Property EditTxnID As Integer = 0
    Public Property EditCheckID As Integer = 0
    Public Event OkPressed As OkPressedEventHandler
#Region "MODE"
    Public Property Mode() As SpecialEntryMode
        Get
            Return m_Mode
        End Get
        Set(ByVal value As SpecialEntryMode)
            m_Mode = value
            isAssigned = True

            ' All three buttons start hidden, and each mode turns back on only the ones it uses.
            ' In both expense modes Save-and-new ends up visible.
            btnSaveNew.Visible = False
            btnSave.Visible = False
            btnCancel.Visible = False

            Select Case value
                Case SpecialEntryMode.SpecialItem
                    cboayType.Visible = False
                    ' Shrinks the header row to a height of 1, so the pay-from area takes no room
                    ' for a special item.
                    Dim rowIndex = TableLayoutPanel1.GetRow(tblHeader)
                    TableLayoutPanel1.RowStyles(rowIndex).Height = 1.0
                    lblPayFrom.Visible = False
                    txtCheckNum.Visible = False
                    txtQty.Text = 1
                    ' Shown again on a form that another mode left with them hidden.
                    txtQty.Visible = True
                    lblQty.Visible = True
                    KB.ShowEnter = False
                    FlowStations.Visible = True
                    FlowStations.SelType = SelectionType.Single

                Case SpecialEntryMode.GeneralExpense, SpecialEntryMode.EmployeeExpense
                    FlowStations.SelType = SelectionType.Single
                    btnSaveNew.Visible = True
                    FlowStations.Visible = False
                    txtQty.Visible = False
                    lblQty.Visible = False

                    ' Selects the drawer account when the list holds it; Load selects it again once
                    ' the list is filled.
                    SelectDrawerAccount()

                    btnSave.Visible = True
                    btnCancel.Visible = True
                    If Mode = SpecialEntryMode.GeneralExpense Then btnSaveNew.Visible = True

                Case Else
                    btnSave.Visible = True
                    txtQty.Visible = False
                    lblQty.Visible = False
                    btnSaveNew.Visible = False
                    FlowStations.Visible = False
                    btnCancel.Visible = True
            End Select
            ' Every Mode change runs BeforeShow, which clears the price, the comment and both edit
            ' IDs.
            BeforeShow()
            SetLblTitleText()
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Only items whose runtime type is exactly Account are compared.
    ''' </summary>
    Private Sub SelectDrawerAccount()
        ' When no item matches the machine's drawer account ID, the selection is left unchanged.
        For i = 0 To cboayType.Items.Count - 1
            If (cboayType.Items(i).GetType Is GetType(DrameLio.Financial.Accounts.Account)) Then
                If (CType(cboayType.Items(i), DrameLio.Financial.Accounts.Account)).AccountID = DrameLio.Common.thisMachineSettings.DrawerAccountID Then
                    cboayType.SelectedIndex = i
                    Exit For
                End If
            End If
        Next
    End Sub
    Private Sub initAccountsList(Optional ByVal prevAccountID As Integer = 0)
        Dim accounts As AccountCollection = DrameLio.Financial.Accounts.AccountCollection.GetExpensesPayAccounts()
        Dim accountList(accounts.Count - 1) As Account
        DrameLio.Financial.Accounts.AccountCollection.GetExpensesPayAccounts.CopyTo(accountList)
        Dim selIndex As Integer = 0
        ' selIndex keeps the last index whose ID equals prevAccountID, and stays 0 when none does.
        ' A prevAccountID of 0 therefore selects the first account.
        For i As Integer = 0 To accountList.Count - 1
            Dim acct As Account = accountList(i)
            If acct.AccountID = prevAccountID Then selIndex = i
        Next
        ' An empty collection gives a zero-length array, so the loop does nothing and this throws
        ' before the combo is bound.
        If accountList.Count = 0 Then Throw New Exception("There is no accounts defined  as expense account payable")
        ' Binding by AccountID makes SelectedValue the account ID that PayFromAccountId and
        ' setVarsFromForm read.
        cboayType.DisplayMember = "AccountFullDesc"
        cboayType.ValueMember = "AccountID"
        cboayType.DataSource = accountList
        KB.ShowEnter = True
        cboayType.SelectedIndex = selIndex
    End Sub
    Private Sub SetLblTitleText()
        ' Any exception leaves the labels as far as they got, possibly both empty.
        Try
            lblDate.Text = ""
            lblTitle.Text = ""

            Select Case Mode
                Case SpecialEntryMode.GeneralExpense, SpecialEntryMode.EmployeeExpense, SpecialEntryMode.VendorExpense
                    Dim accName As String

                    lblTitle.Text = "Expenses"
                    ' Without a name, the name is looked up from AccountID. For example,
                    ' AccountName "Rent" with a balance of 150 gives "Pay Check  To Acccount:
                    ' Rent" followed by 150 in the current culture's currency format.
                    If Me.AccountID > 0 Or (Not Me.AccountName Is Nothing) Then
                        accName = AccountName
                        If accName Is Nothing Then accName = Dramelio.Financial.Accounts.Accountant.GetAccountName(AccountID)
                        accName += " " & String.Format("{0:C}", DrameLio.Financial.Accounts.Accountant.GetAccountBalance(Me.AccountID))

                        lblTitle.Text = "Pay Check "
                        lblTitle.Text += " To Acccount: " & accName

                    End If

                Case SpecialEntryMode.SpecialItem
                    lblTitle.Text = "Special Item"
            End Select
            lblDate.Text = Now.ToShortDateString
        Catch ex As Exception

        End Try
    End Sub

    Public Property AccountID() As Integer
        Get
            Return m_accountID
        End Get
        Set(ByVal value As Integer)
            m_accountID = value
        End Set

    End Property

    Private Sub KB_UserKeyPressed(ByVal sender As Object, ByVal e As Dramelio.Controls.KeyBoardButtonClickedEventArgs) Handles KB.KeyClicked
        ' In SpecialItem mode Enter only warns, because choosing a station in FlowStations is what
        ' saves the item. Escape cancels in any mode.
        Select Case CType(sender, Dramelio.Controls.gKeyboardButton).KeyCode
            Case Keys.Return
                If Mode = SpecialEntryMode.SpecialItem Then

                    GAMsgBox.ShowMsgbox("You must select a station for this item ", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                PerformAction()
            Case Keys.Escape
                CancelMe()
        End Select
    End Sub
#Region "PerformAction"
    'Process Enter button. 
    Public Sub PerformAction()
        PerformAction(True)
    End Sub
    Private Property PayFromAccountId() As Integer
        Get
            ' Because the combo is bound by AccountID, this is the chosen pay-from account's ID.
            Return DrameLio.Data.AConv.ToInt(Me.cboayType.SelectedValue)
        End Get
        Set(ByVal value As Integer)
            Me.cboayType.SelectedValue = value
        End Set
    End Property
    Private Property Amount() As Decimal
        Get
            Return DrameLio.Data.AConv.ToDecimal(txtPrice.Text)
        End Get
        Set(ByVal value As Decimal)
            txtPrice.Text = value
        End Set
    End Property

    Public Sub PerformAction(ByVal Hideform As Boolean)
        Try
            Select Case Mode
                Case SpecialEntryMode.EditCheck
                    Dim dtCheckDate As Date = Now
                    ' Loads the check by EditCheckID. Its print date is read and then written back
                    ' unchanged.
                    Dim editCheck = New DrameLio.Financial.Checks.Check(Me.EditCheckID)
                    dtCheckDate = editCheck.PrintDate
                    editCheck.CheckNum = txtCheckNum.Text
                    editCheck.PrintDate = dtCheckDate

                    editCheck.Memo = txtComment.Text
                    If editCheck.Type = Dramelio.CheckType.EmployeeCheck Or editCheck.Type = Dramelio.CheckType.VendorCheck Then

                    End If
                    ' Each expense line gets its share of the Amount in proportion to its old amount,
                    ' and the check Value the whole Amount. Lines of 40 and 60 and an Amount of 120
                    ' become 48 and 72.
                    editCheck.Expenses.SpreadTotal(Me.Amount)
                    editCheck.FromAccount = PayFromAccountId
                    editCheck.Value = Me.Amount

                    editCheck.Save()
                Case SpecialEntryMode.EmployeeExpense
                    ' Convert.ToDecimal throws on empty or non-numeric text. The Catch shows that
                    ' in a message box and leaves the form open.
                    CType(empAddPmt, DrameLio.Model.Employees.Employee).MakePayment(PayFromAccountId, Convert.ToDecimal(txtPrice.Text), itemDesc, txtCheckNum.Text)
                Case SpecialEntryMode.GeneralExpense, SpecialEntryMode.Expense
                    ' An edit changes only the first credit line and the first debit line, and
                    ' gives both the same Amount.
                    If Me.EditTxnID > 0 Then
                        Dim je = New JournalEntry(EditTxnID)
                        Dim editTxn = je.GetCreditTxns
                        je.Memo = txtComment.Text
                        editTxn(0).AccountID = PayFromAccountId
                        editTxn(0).Credit = Me.Amount
                        Dim debitTxn = je.GetDebitTxns(0)
                        debitTxn.Debit = Me.Amount
                        je.Save()
                    Else
                        ' A new entry dated today credits the pay-from account and debits
                        ' PayToAccount with the same Amount. For example, 25 moves 25 from the
                        ' chosen account to PayToAccount.
                        Dim je As New JournalEntry(Today)
                        je.AddCreditTxn(PayFromAccountId, Me.Amount, Dramelio.GADocumentType.JournalEntry)
                        je.AddDebitTxn(Me.PayToAccount, Me.Amount, Dramelio.GADocumentType.JournalEntry)
                        je.Memo = itemDesc & " Check #:" & txtCheckNum.Text & " " & txtComment.Text
                        je.Save()
                    End If

                Case SpecialEntryMode.VendorExpense
                    ' The shared payee is converted implicitly to Vendor, and 0 is passed as the
                    ' second argument.
                    Dim v As DrameLio.Inventory.Vendor = empAddPmt
                    v.MakePayment(PayFromAccountId, 0, Amount, txtComment.Text, txtCheckNum.Text)

                ' SpecialItem posts nothing here. Its results are the public fields that OkPressed
                ' subscribers read.
                Case SpecialEntryMode.SpecialItem
            End Select

            ' Reached only when posting succeeded. An exception skips the dialog result, the field
            ' copy, the hide and OkPressed.
            ParentForm.DialogResult = DialogResult.OK
            setVarsFromForm()
            ' When the form stays open, BeforeShow clears the inputs and edit IDs, so the next
            ' save creates a new entry.
            If Hideform Then PosForms.HideForm(ParentForm) Else Me.BeforeShow() : txtComment.Focus()

            RaiseEvent OkPressed(Me, New EventArgs)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
#End Region
#Region "Variables"
    Public Sub setVarsFromForm()
        itemDesc = txtComment.Text
        ' Val reads the leading number and gives 0 for empty text: "12.5" gives 12.5 and "" gives
        ' 0.
        Price = Val(txtPrice.Text)
        AccountID = cboayType.SelectedValue
        CheckNum = txtCheckNum.Text
    End Sub
    Public Sub ResetForm()
        txtComment.Text = ""
        txtPrice.Text = ""
        txtCheckNum.Text = "0"
        txtComment.Focus()
        ' Nothing assigned to an Integer is 0, which PerformAction treats as nothing to edit.
        Me.EditTxnID = Nothing
    End Sub
#End Region
    Private Sub CancelMe()
        Me.ParentForm.DialogResult = DialogResult.Cancel
        ' The parent form is hidden rather than closed, so the same instance can be shown again.
        CType(Me.ParentForm, frmBase).Hide()
    End Sub


    Private Sub frmSpecialEntry_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub frmSpecialEntry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        txtComment.Focus()
    End Sub


    Public Sub New()
        ' This is required for Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after InitializeComponent() is called.
        PreLoad()
    End Sub
    Private Sub PreLoad()
        Try
            FlowStations.Font = New System.Drawing.Font("Arial", 10)

            FlowStations.ShowAlphaBar = False
            FlowStations.ShowButtons = False
            btnSave.Image = My.Resources.Ok_48
            btnCancel.Image = My.Resources.Close_48
            KB.ShowEnter = False
        Catch ex As Exception

        End Try
        ' Set outside the Try, so it holds even if the styling above threw.
        Me.IsModal = True
    End Sub
    Public Sub New(ByVal newMode As SpecialEntryMode)
        ' This is required for Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after InitializeComponent() is called.
        PreLoad()
        ' Mode is set after InitializeComponent and PreLoad because its setter works on the
        ' controls they create.
        Me.Mode = newMode

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CancelMe()
    End Sub


#Region "SelColor"
    ''' <summary>
    ''' Background colour for whichever text box has focus; Wheat by default.
    ''' </summary>
    Public Property SelColor() As System.Drawing.Color
        Get
            Return m_selColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_selColor = value
        End Set
    End Property
    Private m_selColor As System.Drawing.Color = Drawing.Color.Wheat
#End Region

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus, txtPrice.GotFocus, txtQty.GotFocus
        ' Highlights whichever of the comment, price and quantity boxes took focus.
        sender.BackColor = SelColor

    End Sub

    Private Sub txtComment_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.LostFocus, txtPrice.LostFocus, txtQty.LostFocus
        sender.BackColor = System.Drawing.Color.White
        ' Also keeps itemDesc in step with the comment whenever any of the three boxes loses
        ' focus.
        itemDesc = txtComment.Text
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        PerformAction()
    End Sub


    Private Sub txtComment_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.MouseEnter

    End Sub

    Private Sub FlowStations_ItemClick(ByVal sender As Object, ByVal ItemID As Integer) Handles FlowStations.ItemClick
        stationID = ItemID
        ' Records the station and its default item, then saves. PerformAction already hides the
        ' form, and HideForm here hides it again.
        LineItemID = Catalog.Station.GetDefaultItem(stationID).ID
        Quantity = Val(txtQty.Text)
        Price = Val(txtPrice.Text)
        itemDesc = txtComment.Text
        CheckNum = txtCheckNum.Text
        ParentForm.DialogResult = Windows.Forms.DialogResult.OK
        PerformAction()
        PosForms.HideForm(ParentForm)


    End Sub

    ''' <summary>
    ''' Posts from the fields copied by setVarsFromForm, not from the controls: it debits
    ''' PayToAccount and credits the selected account with the same Price. It then clears the inputs
    ''' and rebuilds the combo with the same account selected.
    ''' </summary>
    Private Sub btnSaveAndNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        setVarsFromForm()
        Dim je As New JournalEntry(Today)
        je.AddDebitTxn(PayToAccount, Price, Dramelio.GADocumentType.JournalEntry)
        je.AddCreditTxn(AccountID, Price, Dramelio.GADocumentType.JournalEntry)

        je.Memo = itemDesc & " Check #:" & CheckNum
        je.Save()
        ResetForm()
        initAccountsList(AccountID)
    End Sub

    Private Sub SpecialEntryBlock_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Reselects the account already held in AccountID, or the first one when none matches;
        ' the expense modes, set before the list was filled, take the drawer account.
        initAccountsList(AccountID)
        If isAssigned AndAlso (Mode = SpecialEntryMode.GeneralExpense OrElse Mode = SpecialEntryMode.EmployeeExpense) Then SelectDrawerAccount()
        txtComment.Focus()
    End Sub

    Private Sub SpecialEntry_ParentChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ParentChanged
        If Me.ParentForm Is Nothing Then Return
        ' Adds another handler each time the control gets a non-null parent.
        AddHandler Me.ParentForm.Activated, AddressOf frmSpecialEntry_Activated
    End Sub

    Private Sub frmSpecialEntry_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            txtComment.Focus()
        Else
            ' On hiding, tries to drop the OkPressed subscribers so that the next caller's
            ' handlers are the only ones.
            SpecialEntryBlock.RemoveEvents(Me, "OkPressed")
        End If
    End Sub

    Private Sub BeforeShow()
        txtPrice.Text = "0"
        txtComment.Text = ""
        Me.EditCheckID = 0
        Me.EditTxnID = 0
        ' A known account means the price is the next thing to type, so the price box gets focus
        ' and numeric input.
        If AccountID > 0 Then
            txtPrice.Numeric = True
            txtPrice.Focus()
        Else
            txtComment.Focus()
        End If
    End Sub
    Public Shared Sub RemoveEvents(ByVal target As Control, ByVal [Event] As String)
        Try
            ' Looks up a static non-public field of Control named by the event name. Its value is
            ' used as the key into the target's non-public Events list.
            Dim fiEventList As FieldInfo = GetType(Control).GetField([Event], BindingFlags.Static Or BindingFlags.NonPublic)
            ' get the event ... 
            Dim evtM As EventInfo = GetType(frmSpecialEntry).GetEvent("OkPressed")

            Dim eventHandlerList As ComponentModel.EventHandlerList
            Dim eventKey As Object = fiEventList.GetValue(target)

            ' now remove all eventhandler from the list for the specific Eventkey... 
            Dim propInfo As PropertyInfo = target.GetType().GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Passing the list's own delegate for that key removes every handler stored under it
            ' at once. Any exception along the way is caught and ignored, leaving the handlers in
            ' place.
            eventHandlerList = CType(propInfo.GetValue(target, Nothing), ComponentModel.EventHandlerList)

            ' remove all EventHandlers from the specific eventKey ... 
            eventHandlerList.RemoveHandler(eventKey, eventHandlerList(eventKey))


        Catch ex As Exception

        End Try
    End Sub

    Private Sub PosButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        ' Posts like Save but keeps the form open and cleared for the next entry.
        PerformAction(False)
    End Sub

End Class
