' Shared POS helpers that open entry dialogs and send their results back to callers or events. The
' shared constructor attaches the two keyboard handlers to keyboard-request events, and each
' handler returns its answer through a ByRef value that stays "NAN" unless the dialog ends with
' OK. The selector and special-entry forms are kept in shared fields and reused until disposed.
' Vendor and employee payments go from a selector's ItemClick, to an ID overload, to
' GetSpecialEntryForm, and then into the MDI master. The expense and check editors load a journal
' entry or check into a SpecialEntryBlock, and some of them save the edited amounts on OK.
Imports Dramelio.Model
Imports Dramelio.Model.Employees
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Resources
Imports Dramelio.POS.Resources.Misc.Enumerations
Imports Dramelio.Tools
Imports Dramelio.POS
Imports Dramelio.Inventory
Imports Dramelio.Controls
Imports Dramelio.Common

Public Class BasePOSTools
    Inherits CommonPOSTools

    Public Delegate Sub ShowVendorBillEventHandler(ByVal bill As Bill)
    ''' <summary>
    ''' The event is shared, so a handler stays attached across all instances until it is removed;
    ''' RaiseShowBillEvent is the way it gets raised.
    ''' </summary>
    Public Shared Event ShowVendorBill As ShowVendorBillEventHandler

    Public Delegate Sub ResetEmployeeHomeByIDEventHandler(ByVal employeeID As Integer)
    Public Shared Event ResetEmployeeHomeByID As ResetEmployeeHomeByIDEventHandler


    ''' <summary>
    ''' Backing field for SuspendProcess; because it is Friend, other code in the assembly can also
    ''' set it directly.
    ''' </summary>
    Friend Shared m_Suspended As Boolean = False
    ''' <summary>
    ''' A shared constructor runs once, before the class's shared members are first used, so each
    ''' keyboard handler is attached exactly once.
    ''' </summary>
    Shared Sub New()
        AddHandler RequestKeyBoardValue, AddressOf GetKeyboardValue
        AddHandler RequestLabelKeyBoardValue, AddressOf GetLableKeyboardValue
    End Sub
    ''' <summary>
    ''' A keyboard form is created on every call and disposed at the end; numeric labels are edited
    ''' through a separate number pad instead.
    ''' </summary>
    Public Shared Sub GetLableKeyboardValue(ByVal Title As String, ByVal LBOX As gLabel, ByRef value As String)
        ' "NAN" marks a cancelled entry, because value is only overwritten on OK.
        value = "NAN"
        Dim A As New frmKeyboardEntry
        A.PosTextBox1.Text = LBOX.Text
        A.PosTextBox1.PasswordChar = LBOX.Parameters.PasswordChar

        A.PosTextBox1.Numeric = LBOX.Numeric
        A.PosLabel1.Text = Title
        If LBOX.Numeric Then
            Dim NT As New frmNumEntry

            NT.Text = Title
            NT.KeyPad1.Text = LBOX.Text
            ' ShowDialog returns a DialogResult; it is compared with MsgBoxResult.Ok, and both
            ' have the numeric value 1.
            If NT.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                value = NT.ResultValue

            End If
            NT.Dispose()
        Else
            If A.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                value = A.PosTextBox1.Text
            End If
        End If
        A.Dispose()

    End Sub

    Public Shared Property SuspendProcess() As Boolean
        Get
            Return m_Suspended
        End Get
        Set(ByVal value As Boolean)
            m_Suspended = value
        End Set
    End Property

    ''' <summary>
    ''' Reused across calls so the keyboard form is not rebuilt each time; a new one is made only
    ''' when none exists or the last one was disposed.
    ''' </summary>
    Private Shared CachedForm As frmKeyboardEntry
    ''' <summary>
    ''' Unlike the label variant, this uses the cached form and also copies MaxLength; every setting
    ''' is reassigned here so nothing carries over from the previous caller.
    ''' </summary>
    Public Shared Sub GetKeyboardValue(ByVal Title As String, ByVal TBOX As POSTextBox, ByRef value As String)
        If CachedForm Is Nothing OrElse CachedForm.IsDisposed Then
            CachedForm = New frmKeyboardEntry
        End If

        Dim A As frmKeyboardEntry
        value = "NAN"
        A = CachedForm
        A.PosTextBox1.Text = TBOX.Text
        A.PosLabel1.Text = Title
        A.PosTextBox1.MaxLength = TBOX.MaxLength
        A.PosTextBox1.PasswordChar = TBOX.PasswordChar
        A.PosTextBox1.Numeric = TBOX.Numeric
        If TBOX.Numeric Then
            Dim NT As New frmNumEntry

            NT.Text = Title
            NT.KeyPad1.Text = TBOX.Text
            ' CDec throws on empty or non-numeric text, so an empty box leaves the pad value
            ' unset; any other text must be a parsable decimal before the pad opens.
            If TBOX.Text <> "" Then NT.KeyPad1.Value = CDec(TBOX.Text)

            If NT.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                value = NT.ResultValue
            End If
            NT.Dispose()
        Else
            If A.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                value = A.PosTextBox1.Text
            End If
        End If


    End Sub

    Public Shared Sub RaiseShowBillEvent(ByVal B As Bill)
        RaiseEvent ShowVendorBill(B)

    End Sub


    Public Shared Sub RaiseResetEmployeeByID(ByVal EmpID As Integer)
        RaiseEvent ResetEmployeeHomeByID(EmpID)

    End Sub
    ''' <summary>
    ''' Uses only the first debit or credit txn; an entry with no txn on the requested side makes
    ''' the index 0 lookup throw.
    ''' </summary>
    Protected Friend Shared Function GetEntryAccountID(ByVal jEntry As Dramelio.Financial.Txns.JournalEntry, ByVal Debit As Boolean) As Integer
        Dim Trxn As Dramelio.Financial.Txns.Txn
        If Debit Then
            Trxn = jEntry.GetDebitTxns()(0)
        Else
            Trxn = jEntry.GetCreditTxns()(0)
        End If
        Return Trxn.AccountID
    End Function

    ''' <summary>
    ''' Zero is rejected up front. Users without the Delete right on "Expenses" return with no
    ''' message. On OK only the amount is written back: the same price goes to the first debit and
    ''' the first credit, so the entry stays balanced, e.g. 50 debit and 50 credit.
    ''' </summary>
    Public Shared Sub EditExpenseEntry(ByVal EntryID As Integer)


        If EntryID = 0 Then
            Throw New Exception("There is no Check with this #" & EntryID)
        End If

        Dim JEntry As New Dramelio.Financial.Txns.JournalEntry(EntryID)

        If Common.Services.CurrentUser.IsAuthorized(ActionType.Delete, "Expenses") Then
            Dim frm As New SpecialEntryBlock
            frm.Mode = SpecialEntryBlock.SpecialEntryMode.EditEntry
            frm.txtComment.Text = JEntry.Memo
            frm.AccountID = GetEntryAccountID(JEntry, True)
            frm.txtCheckNum.Text = JEntry.CheckID
            frm.cboayType.SelectedValue = GetEntryAccountID(JEntry, False)
            frm.txtPrice.Text = JEntry.Value

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim entryTxn = JEntry.GetDebitTxns()(0)
                entryTxn.Debit = frm.Price
                entryTxn = JEntry.GetCreditTxns()(0)
                entryTxn.Credit = frm.Price
                JEntry.Save()
            End If

        End If
    End Sub

    ''' <summary>
    ''' With a visible global MDI parent, the form gets a fixed border and no control box, unless
    ''' master debug is on. Otherwise a standalone form in Normal state is resized to the preferred
    ''' size, and an frmMaster is also centred.
    ''' </summary>
    Public Shared Sub CheckResolution(ByVal myForm As Form)

        If POSForms.m_GlobalMDIParent IsNot Nothing AndAlso _
            POSForms.m_GlobalMDIParent.Visible Then

            If Not GAApplicationSettings.IsMasterDebug Then
                myForm.FormBorderStyle = FormBorderStyle.FixedSingle
                myForm.ControlBox = False

            End If
        Else
            ' MDI children and maximized or minimized forms keep their current size.
            If myForm.IsMdiChild Then Exit Sub
            If myForm.WindowState <> FormWindowState.Normal Then Exit Sub
            myForm.Size = POSForms.GetPreferedFormSize

            If TypeOf myForm Is frmMaster Then
                frmMaster.CenterForm(myForm)
            End If
        End If
    End Sub


    Public Shared Function GetSelector(ByVal type As UI.SelectionListType, ByVal selType As UI.SelectionType) As SelectorV3

        ' The double negative reduces to "selector is Nothing or disposed", which is when a new
        ' one is built.
        If Not (Not m_GlblSelector Is Nothing AndAlso Not m_GlblSelector.IsDisposed = True) Then
            m_GlblSelector = New SelectorV3
        End If
        ' Both SelType and Type are set before LoadControls so the controls are built for this
        ' list and mode.
        m_GlblSelector.SelType = selType


        m_GlblSelector.Type = type
        m_GlblSelector.LoadControls()
        Return m_GlblSelector

    End Function

    ''' <summary>
    ''' Shared and reused like the selector, so settings from the previous use persist unless
    ''' overwritten.
    ''' </summary>
    Public Shared m_SpecialEntry As SpecialEntryBlock

    ''' <summary>
    ''' The two payment modes load the account owner into SpecialEntryBlock.empAddPmt and take its
    ''' account name; other modes keep whatever AccountName was set last. It returns Object, so
    ''' callers DirectCast it.
    ''' </summary>
    Public Shared Function GetSpecialEntryForm(ByVal mode As SpecialEntryBlock.SpecialEntryMode, ByVal accName As String, ByVal accId As Integer, ByVal accPayToId As Integer) As Object

        If m_SpecialEntry Is Nothing OrElse m_SpecialEntry.IsDisposed Then
            m_SpecialEntry = New SpecialEntryBlock

        End If

        m_SpecialEntry.Mode = mode
        Select Case mode

            Case SpecialEntryBlock.SpecialEntryMode.AddEmployeePayment
                SpecialEntryBlock.empAddPmt = New Employee(accId, True)
                m_SpecialEntry.AccountName = SpecialEntryBlock.empAddPmt.Account.Name
            Case SpecialEntryBlock.SpecialEntryMode.AddVendorPayment
                SpecialEntryBlock.empAddPmt = New Vendor(accId)
                m_SpecialEntry.AccountName = SpecialEntryBlock.empAddPmt.Account.Name

        End Select
        m_SpecialEntry.AccountID = accId
        m_SpecialEntry.PayToAccount = accPayToId
        Return m_SpecialEntry
    End Function

    ''' <summary>
    ''' Any failure while closing threads is swallowed so shutdown is not interrupted.
    ''' </summary>
    Public Shared Sub CloseApplication()
        Try
            Services.CloseThreads()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A failed delete is shown to the user rather than passed to the caller.
    ''' </summary>
    Public Shared Sub DeleteTimeSheetEntry(ByVal Entry As EmployeeTimeEntry)
        Try
            Entry.Delete()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Shared Sub AddVendorPayment()
        Try
            With GetSelector(UI.SelectionListType.Vendors, SelectionType.Selector)
                ' Removing first keeps the reused selector from getting a second copy of this
                ' handler; removing a handler that is not attached does nothing.
                RemoveHandler .ItemClick, AddressOf AddVendorPayment
                AddHandler .ItemClick, AddressOf AddVendorPayment
                .ShowInfMDIorm()
            End With
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Handles a selector click. The form is first prepared as AddVendorPayment so the vendor's
    ''' name is loaded, then switched to VendorExpense.
    ''' </summary>
    Public Shared Sub AddVendorPayment(ByVal sender As Object, ByVal VendorID As Integer)
        Dim v As New Vendor(VendorID)

        With DirectCast(GetSpecialEntryForm(SpecialEntryBlock.SpecialEntryMode.AddVendorPayment, "", v.AccountID, v.AccountID), SpecialEntryBlock)
            ' The form posts the payment itself (VendorExpense); nothing here posts it afterwards.
            .Mode = SpecialEntryBlock.SpecialEntryMode.VendorExpense
            .SuspendLoggOff = True
            .ShowInMDIMaster(False)

        End With
    End Sub

    ''' <summary>
    ''' Uses a fresh form rather than the cached one and posts the payment itself on OK through
    ''' MakePayment, with the amount taken from the form's Price. The prepared value is assigned to
    ''' Text through implicit conversion.
    ''' </summary>
    Public Shared Sub AddVendorPayment(ByVal VendorID As Integer, ByVal PreparedText As String, ByVal PreparedValue As Decimal)
        Dim epMent As New SpecialEntryBlock
        Dim Ven As New Vendor(VendorID)
        epMent.AccountID = Ven.AccountID
        epMent.AccountName = Ven.Name
        epMent.Mode = SpecialEntryBlock.SpecialEntryMode.AddVendorPayment
        epMent.txtComment.Text = PreparedText
        epMent.txtPrice.Text = PreparedValue

        If epMent.ShowDialog() = DialogResult.OK Then
            Ven.MakePayment(epMent.AccountID, 0, epMent.Price, epMent.itemDesc, (epMent.CheckNum))
        End If
    End Sub

    ''' <summary>
    ''' Adapter whose signature matches ItemClick, so the ID overload can be attached to the
    ''' selector.
    ''' </summary>
    Private Shared Sub AddEmpPMTSelected(ByVal sender As Object, ByVal ItemID As Integer)
        AddEmployeepayment(ItemID)
    End Sub

    Public Shared Sub AddEmployeepayment()

        With GetSelector(UI.SelectionListType.Employees, SelectionType.Selector)
            Try


                RemoveHandler .ItemClick, AddressOf AddEmpPMTSelected
                AddHandler .ItemClick, AddressOf AddEmpPMTSelected
                .ShowInfMDIorm()
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Errors while building or showing the form are reported in a message box instead of
    ''' propagating.
    ''' </summary>
    Public Shared Sub AddEmployeepayment(ByVal EmployeeID As Integer)
        Try
            Dim epMent As SpecialEntryBlock

            epMent = DirectCast(GetSpecialEntryForm(SpecialEntryBlock.SpecialEntryMode.AddEmployeePayment, "", EmployeeID, EmployeeID), SpecialEntryBlock)
            ' The form posts the payment itself (EmployeeExpense).
            epMent.Mode = SpecialEntryBlock.SpecialEntryMode.EmployeeExpense
            epMent.SuspendLoggOff = True

            epMent.ShowInMDIMaster(False)

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


    Private Shared empAddPmt As Employee

    ''' <summary>
    ''' The first credit txn supplies AccountID and the first debit txn supplies the combo account;
    ''' if either side is empty, no form is shown. On OK the memo and credit account are written,
    ''' and both sides get the same price before saving.
    ''' </summary>
    Public Shared Sub EditExpense(ByVal EntryID As Integer)
        Dim JEntry As New Dramelio.Financial.Txns.JournalEntry(EntryID)
        Dim frm As New SpecialEntryBlock
        frm.Mode = SpecialEntryBlock.SpecialEntryMode.EditEntry
        frm.txtComment.Text = JEntry.Memo

        Dim tx = JEntry.GetCreditTxns

        If tx.Length > 0 Then
            frm.AccountID = tx(0).AccountID
            frm.txtCheckNum.Text = JEntry.CheckID
            tx = JEntry.GetDebitTxns
            If tx.Length > 0 Then
                frm.cboayType.SelectedValue = tx(0).AccountID
                frm.txtPrice.Text = JEntry.Value

                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JEntry.Memo = frm.txtComment.Text
                    JEntry.GetCreditTxns()(0).AccountID = frm.AccountID
                    tx(0).Debit = frm.Price

                    JEntry.GetCreditTxns()(0).Credit = frm.Price
                    JEntry.Save()
                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Nothing is saved here; EditTxnID tells the form which entry it is editing. Both AccountID
    ''' and the combo value come from the first credit txn.
    ''' </summary>
    Public Shared Sub EditGeneralExpense(ByVal EntryID As Integer)
        Dim JEntry As New Dramelio.Financial.Txns.JournalEntry(EntryID)
        Dim frm As New SpecialEntryBlock
        frm.Mode = SpecialEntryBlock.SpecialEntryMode.EditEntry

        ' The memo is cut at "Check #:", e.g. "Rent Check #: 102" shows as "Rent " and the check
        ' number appears in its own box.
        Dim checkNumIndex As Integer = JEntry.Memo.IndexOf("Check #:")

        If checkNumIndex > -1 Then
            frm.txtComment.Text = JEntry.Memo.Substring(0, checkNumIndex)
        Else
            frm.txtComment.Text = JEntry.Memo

        End If


        Dim tx = JEntry.GetCreditTxns

        If tx.Length > 0 Then
            frm.AccountID = tx(0).AccountID
            frm.txtCheckNum.Text = JEntry.CheckID
            tx = JEntry.GetCreditTxns
            frm.EditTxnID = EntryID
            If tx.Length > 0 Then
                frm.cboayType.SelectedValue = tx(0).AccountID
                frm.txtPrice.Text = JEntry.Value

                frm.ShowDialog()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Zero is rejected, and only users with the Delete right on "Expenses" see the form. The
    ''' check's to-account becomes AccountID, its from-account goes into the combo, and EditCheckID
    ''' tells the form which check it is editing; nothing is saved here.
    ''' </summary>
    Public Shared Sub EditExpenseCheck(ByVal ChkID As Integer)
        If ChkID = 0 Then
            Throw New Exception("There is no Check with this #" & ChkID)
        End If
        Dim dateNow As DateTime = Now

        Dim Chk As New Dramelio.Financial.Checks.Check(ChkID)
        dateNow = Chk.PrintDate

        If Services.CurrentUser.IsAuthorized(ActionType.Delete, "Expenses") Then
            Dim frm As New SpecialEntryBlock
            frm.Mode = SpecialEntryBlock.SpecialEntryMode.EditCheck
            frm.AccountName = Dramelio.Financial.Accounts.Accountant.GetAccountName(Chk.ToAccount)
            frm.EditCheckID = ChkID
            frm.txtComment.Text = Chk.Memo
            frm.AccountID = Chk.ToAccount
            frm.txtCheckNum.Text = Chk.CheckNum
            frm.cboayType.SelectedValue = Chk.FromAccount
            frm.txtPrice.Text = Chk.Value

            frm.ShowDialog()
        End If
    End Sub


End Class
