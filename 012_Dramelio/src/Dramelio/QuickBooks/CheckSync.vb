' Pushes unsynced checks from this collection into QuickBooks through a QBFC session, one check at
' a time. SyncQB loads the unsynced checks, stores the session in QBManger, sets CrCheck to each
' check in turn, and calls AddBillPMT for bill-payment checks or AddQBObject for plain checks.
' Both of those methods read CrCheck, so that assignment must come first. Each add builds a
' message set request, sends it with DoRequests, and on a zero status code stores the returned
' TxnID and marks the check synced through its database handler, which SyncQB then commits and
' closes. Results build up in the two counters and SyncLog, which nothing here resets.
Imports QBFC7Lib
Imports System.Xml.Serialization
Imports System.Web
Imports Dramelio.Sync.QuickBooks
Imports Dramelio.Sync
Imports Dramelio.Common
Namespace Dramelio.QuickBooks
    ''' <summary>
    ''' The class is itself the list of checks being synced: SyncQB fills it through LoadUnsynced
    ''' and then iterates over Me.
    ''' </summary>
    Public Class CheckSync
        Inherits Financial.Checks.CheckCollection
        Implements IQBSyncObject
        Implements IQBSync
        ''' <summary>
        ''' Session used by every request method. Only SyncQB assigns it, so AddBillPMT,
        ''' QbExistBillPMT and AddQBObject need SyncQB to have set it first.
        ''' </summary>
        Private QBManger As QBSessionManager
        ''' <summary>
        ''' The check currently being synced. AddQBObject reads only this field. AddBillPMT takes
        ''' its ref number, its bills and the TxnID target from here rather than from its parameter.
        ''' </summary>
        Private CrCheck As Financial.Checks.Check
        Private ToAccountName As String
        Friend UndepositedFundAccName As String
        ''' <summary>
        ''' Counts checks accepted with status code zero, across all SyncQB calls on this instance,
        ''' since it is never reset.
        ''' </summary>
        Private m_SyncedItems As Integer = 0
        ''' <summary>
        ''' Counts rejected responses and exceptions. A bill payment that returns early without
        ''' sending a request is not counted.
        ''' </summary>
        Private m_FailedItems As Integer = 0
        Private m_SyncType As SyncType
        Private m_SyncLog As String

        ''' <summary>
        ''' Exceptions from the clear are swallowed, so a missing session or a failed clear does not
        ''' stop the add that follows.
        ''' </summary>
        Private Sub ClearErrorRecovery()
            Try
                QBManger.ClearErrorRecovery()
            Catch ex As Exception

            End Try

        End Sub

        Public Property SyncType As SyncType Implements IQBSyncObject.SyncType
            Get
                Return m_SyncType
            End Get
            Set(ByVal value As SyncType)
                m_SyncType = value
            End Set
        End Property

        ''' <summary>
        ''' Read by callers after SyncQB to report results; only the add methods change it.
        ''' </summary>
        Public ReadOnly Property FailedItems As Integer Implements IQBSyncObject.FailedItems
            Get
                Return m_FailedItems
            End Get
        End Property
        Public ReadOnly Property SyncedItems As Integer Implements IQBSyncObject.SyncedItems
            Get
                Return m_SyncedItems
            End Get
        End Property

        ''' <summary>
        ''' Grows by concatenation for every logged check. It is settable, so a caller can reset it;
        ''' nothing in this class clears it.
        ''' </summary>
        Public Property SyncLog As String Implements IQBSyncObject.SyncLog
            Get
                Return m_SyncLog
            End Get
            Set(ByVal value As String)
                m_SyncLog = value
            End Set
        End Property

        Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished

        Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem

        Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart

        Public Sub SyncQBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal QbSyncObject As IQBBase)


            Dim hasQbObject As Boolean = CBool(IIf(QbSyncObject Is Nothing, False, True))
            Select Case SyncType
                Case SyncType.DeleteQuickBooks
                    If Not hasQbObject Then
                    Else
                    End If
                Case SyncType.ModifyQuickBooks
                    If hasQbObject Then
                    Else
                    End If

                Case SyncType.FromQbToGA
                    If hasQbObject Then
                    Else
                    End If
                Case SyncType.AddQuickbooks
                    If hasQbObject Then
                    Else
                    End If
            End Select

        End Sub

        ''' <summary>
        ''' Passes the value as the credit amount and zero as the debit, so GetJournalLine takes its
        ''' credit branch whenever the value is positive.
        ''' </summary>
        Private Function GetCreditJournalLine(ByVal TxnValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Return GetJournalLine(TxnValue, 0, AccName, Memo, Entry)
        End Function
        ''' <summary>
        ''' The mirror of the credit helper: zero credit and the value as debit.
        ''' </summary>
        Private Function GetDebitJournalLine(ByVal TxnValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Return GetJournalLine(0, TxnValue, AccName, Memo, Entry)
        End Function


        ''' <summary>
        ''' Appends a line to the entry, then fills its debit side when DebitValue is positive,
        ''' otherwise its credit side when CreditValue is positive. For example,
        ''' GetDebitJournalLine(50, ...) arrives as credit 0 and debit 50 and gives a 50 debit line.
        ''' With both values zero or negative, the appended line is left unfilled.
        ''' </summary>
        Private Function GetJournalLine(ByVal CreditValue As Decimal, ByVal DebitValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Dim retLine As IORJournalLine
            retLine = Entry.ORJournalLineList.Append

            If DebitValue > 0 Then
                With retLine.JournalDebitLine
                    .AccountRef.FullName.SetValue(AccName)
                    .Amount.SetValue(DebitValue)
                    .Memo.SetValue(Memo)
                End With
            ElseIf CreditValue > 0 Then
                With retLine.JournalCreditLine
                    .AccountRef.FullName.SetValue(AccName)
                    .Amount.SetValue(CreditValue)
                    .Memo.SetValue(Memo)
                End With

            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Appends one expense line for a CheckExpense. The account is named by the full name
        ''' looked up from the expense's AccountID, and the amount and memo are copied unchanged.
        ''' </summary>
        Private Function AddExpense(ByVal CheckAddRq As ICheckAdd, ByVal item As Financial.Checks.CheckExpense)
            Dim ExpLine As IExpenseLineAdd
            ExpLine = (CheckAddRq.ExpenseLineAddList.Append)
            Dim accName As String = Financial.Accounts.Accountant.GetAccountFullName(item.AccountID)
            ExpLine.AccountRef.FullName.SetValue(accName)
            ExpLine.Amount.SetValue(item.Amount)
            ExpLine.Memo.SetValue(item.Memo)
            Return ExpLine
        End Function
        ''' <summary>
        ''' Appends one item line for a CheckItem. AddQBObject calls this for every item before any
        ''' expense, so item lines come before expense lines in the request.
        ''' </summary>
        Private Function AddItem(ByVal CheckAddRq As ICheckAdd, ByVal item As Financial.Checks.CheckItem)
            Dim ItemLine As IORItemLineAdd
            ItemLine = CheckAddRq.ORItemLineAddList.Append
            Dim variable As String = "ItemLineAdd"
            If variable = "ItemLineAdd" Then
                ' The line's account, amount and memo, the account named as AddExpense names it.
                With ItemLine.ItemLineAdd
                    .ItemRef.FullName.SetValue(Financial.Accounts.Accountant.GetAccountFullName(item.AccountID))
                    .Desc.SetValue(item.Memo)
                    .Amount.SetValue(item.Amount)
                End With
            End If
            If variable = "ItemGroupLineAdd" Then
                With ItemLine.ItemGroupLineAdd
                    .ItemGroupRef.ListID.SetValue("200000-1011023419")
                    .ItemGroupRef.FullName.SetValue("ab")
                    .Quantity.SetValue(2)
                    .UnitOfMeasure.SetValue("ab")

                End With
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Sends CrCheck to QuickBooks as a plain check marked to be printed. Its from-account
        ''' becomes the bank account and its to-account the payee, and its items and expenses become
        ''' the lines. Every failure is caught inside, so SyncQB always goes on to the next check.
        ''' </summary>
        Private Function AddQBObject()
            ClearErrorRecovery()
            Dim CheckAddRq As ICheckAdd
            Dim MsgSetRequest As IMsgSetRequest
            Try
                MsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
                CheckAddRq = MsgSetRequest.AppendCheckAddRq
                Dim _account As String
                ' Account references are passed by full name, looked up from the check's account
                ' ids.
                _account = Financial.Accounts.Accountant.GetAccountFullName(CrCheck.FromAccount)
                CheckAddRq.AccountRef.FullName.SetValue(_account)
                _account = Financial.Accounts.Accountant.GetAccountFullName(CrCheck.ToAccount)
                ' A to-account with no full name is sent with the payee name "admin".
                If _account = "" Then _account = "admin"
                If _account = "" Then _account = "MyVendor"
                CheckAddRq.PayeeEntityRef.FullName.SetValue(_account)
                CheckAddRq.TxnDate.SetValue(CrCheck.PrintDate)
                CheckAddRq.Memo.SetValue(CrCheck.Memo)
                ' Each address part is copied as it stands from the check's Info, including empty
                ' parts.
                CheckAddRq.Address.Addr1.SetValue(CrCheck.Info.Addr1)
                CheckAddRq.Address.Addr2.SetValue(CrCheck.Info.Addr2)
                CheckAddRq.Address.Addr3.SetValue(CrCheck.Info.Addr3)
                CheckAddRq.Address.Addr4.SetValue(CrCheck.Info.Addr4)
                CheckAddRq.Address.Addr5.SetValue(CrCheck.Info.Addr5)
                CheckAddRq.Address.City.SetValue(CrCheck.Info.City)
                CheckAddRq.Address.State.SetValue(CrCheck.Info.State)
                CheckAddRq.Address.PostalCode.SetValue(CrCheck.Info.ZipCode)
                CheckAddRq.Address.Country.SetValue(CrCheck.Info.Country)
                CheckAddRq.Address.Note.SetValue(CrCheck.Info.Notes)
                ' The check is flagged for printing rather than given a check number.
                CheckAddRq.IsToBePrinted.SetValue(True)
                For Each itm In CrCheck.Items
                    AddItem(CheckAddRq, itm)
                Next
                For Each Exp In CrCheck.Expenses
                    AddExpense(CheckAddRq, Exp)
                Next

                Dim MsgSetResponse As IMsgSetResponse
                ' The request holds a single check add, so the first response in the list is the
                ' one for this check.
                MsgSetResponse = QBManger.DoRequests(MsgSetRequest)
                If Not MsgSetResponse.ResponseList Is Nothing Then
                    If MsgSetResponse.ResponseList.GetAt(0).StatusCode = 0 Then
                        ' This appends to SyncLog, as the exception path does.
                        SyncLog = SyncLog & CrCheck.CheckID & " Synced"
                        m_SyncedItems += 1
                        Dim resultCheck As ICheckRet
                        resultCheck = CType(MsgSetResponse.ResponseList.GetAt(0).Detail, ICheckRet)
                        ' The TxnID QuickBooks assigned is stored on the check before MarkSync
                        ' records it through the check's database handler; SyncQB commits that
                        ' handler after this method returns.
                        CrCheck.TxnID = resultCheck.TxnID.GetValue
                        CrCheck.MarkSync(APIBridge.GetDBHandler(CrCheck), True)

                    Else
                        ' A rejected check counts as a failure, and QuickBooks' status message is
                        ' logged right after the check id.
                        SyncLog = SyncLog & CrCheck.CheckID & MsgSetResponse.ResponseList.GetAt(0).StatusMessage
                        m_FailedItems += 1
                    End If

                End If
            Catch ex As Exception
                ' Exceptions are logged and counted as failures, and the check stays unsynced.
                SyncLog = SyncLog & ex.Message & " " & ex.StackTrace
                m_FailedItems += 1
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Looks up a bill payment check already in QuickBooks whose ref number is exactly this
        ''' check's id. Results are scanned in list order and the first exact match is returned, so
        ''' with results 120 and 12 for check 12 the second is returned. It returns Nothing when the
        ''' status code is nonzero or nothing matches exactly.
        ''' </summary>
        Public Function QbExistBillPMT(ByVal chk As Financial.Checks.Check) As IBillPaymentCheckRet
            Dim MsgSetRequest As IMsgSetRequest
            MsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            ClearErrorRecovery()
            Dim TxnQuery As IBillPaymentCheckQuery
            TxnQuery = MsgSetRequest.AppendBillPaymentCheckQueryRq
            ' StartsWith matching means check 12 also matches ref numbers 120 and 1234. Only a
            ' result whose ref number equals the check id is returned.
            TxnQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
            TxnQuery.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(CStr(chk.CheckID))

            Dim MsgSetResponse As IMsgSetResponse
            MsgSetResponse = QBManger.DoRequests(MsgSetRequest)
            If Not MsgSetResponse Is Nothing Then
                If MsgSetResponse.ResponseList.GetAt(0).StatusCode = 0 Then
                    Dim RetList As IBillPaymentCheckRetList
                    RetList = CType(MsgSetResponse.ResponseList.GetAt(0).Detail, IBillPaymentCheckRetList)
                    For i As Integer = 0 To RetList.Count - 1
                        If Not RetList.GetAt(i).RefNumber Is Nothing AndAlso RetList.GetAt(i).RefNumber.GetValue = CStr(chk.CheckID) Then Return RetList.GetAt(i)
                    Next

                End If
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Sends a bill payment check that pays the bills linked to CrCheck. Payee, date, bank
        ''' account and memo come from Chk, while the ref number, the bills and the stored TxnID
        ''' come from CrCheck, so under SyncQB both must be the same check. Failures are logged and
        ''' counted in the Catch, and an early return leaves the check unsynced.
        ''' </summary>
        Public Function AddBillPMT(ByVal Chk As Financial.Checks.Check) As IBillPaymentCheckRet
            Try
                Dim txnvalue As Decimal
                Dim Bills As Inventory.Bills
                Dim billAdd As IBillPaymentCheckAdd
                Dim VendorInfoName As String
                Dim MsgSetRequest As IMsgSetRequest
                MsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
                ClearErrorRecovery()


                ' Clearing first leaves this add as the only request, so GetAt(0) further down
                ' reads its response.
                MsgSetRequest.ClearRequests()
                billAdd = MsgSetRequest.AppendBillPaymentCheckAddRq
                ' The payee is the check's to-account, and the bank account is its from-account,
                ' looked up into the same variable just below.
                VendorInfoName = Financial.Accounts.Accountant.GetAccountFullName(Chk.ToAccount)
                billAdd.ORCheckPrint.RefNumber.SetValue(CStr(Chk.CheckID))
                billAdd.PayeeEntityRef.FullName.SetValue(VendorInfoName)
                billAdd.TxnDate.SetValue(Chk.PrintDate)
                VendorInfoName = Financial.Accounts.Accountant.GetAccountFullName(Chk.FromAccount)
                billAdd.BankAccountRef.FullName.SetValue(VendorInfoName)
                Dim variable As String = "RefNumber"
                If variable = "IsToBePrinted" Then billAdd.ORCheckPrint.IsToBePrinted.SetValue(True)
                ' This writes the ref number again, now from CrCheck; under SyncQB it is the same
                ' id as the one set above from Chk.
                If variable = "RefNumber" Then billAdd.ORCheckPrint.RefNumber.SetValue(CStr(CrCheck.CheckID))
                billAdd.Memo.SetValue(Chk.Memo)
                ' A check that pays several bills returns all of them here, and each one becomes
                ' its own applied-to line.
                Bills = Inventory.Bills.GetBillsByCheck(CrCheck.CheckID)

                ' The Catch below appends this message to SyncLog and counts a failure.
                If Bills.Count = 0 Then Throw New Exception("Theere is no bills to apply this payment for ")
                Dim _UnsyncedTotal As Decimal = 0
                ' Bills without a TxnID are not yet in QuickBooks and cannot be referenced, so
                ' only their share of this check is summed. For example, bill A with a TxnID and
                ' 30 paid by this check, plus bill B without one and 20 paid, gives txnvalue 30
                ' and _UnsyncedTotal 20. The check then returns without sending; once B has a
                ' TxnID, both lines go out totalling 50.
                For Each bill In Bills
                    If bill.TxnID Is Nothing Then
                        _UnsyncedTotal += bill.Payments.GetTotalByCheckID(CrCheck.CheckID)
                    Else
                        Dim _AppliedToTxnAdd As IAppliedToTxnAdd
                        _AppliedToTxnAdd = billAdd.AppliedToTxnAddList.Append
                        _AppliedToTxnAdd.TxnID.SetValue(bill.TxnID)
                        txnvalue += bill.Payments.GetTotalByCheckID(CrCheck.CheckID)

                        ' The amount applied to each bill is the total of that bill's payments
                        ' made by this check, not the check's own value.
                        _AppliedToTxnAdd.PaymentAmount.SetValue(bill.Payments.GetTotalByCheckID(CrCheck.CheckID))
                        ' A discount is sent only when it is positive, and always together with
                        ' the full name of its discount account.
                        If bill.Discount > 0 Then
                            _AppliedToTxnAdd.DiscountAmount.SetValue(bill.Discount)
                            _AppliedToTxnAdd.DiscountAccountRef.FullName.SetValue(Financial.Accounts.Accountant.GetAccountFullName(bill.DiscountAccountID))
                        End If

                    End If
                Next
                ' With nothing to apply, or with bills not yet in QuickBooks, no request is sent.
                ' Neither counter changes and the check stays unsynced for a later run.
                If txnvalue <= 0 OrElse _UnsyncedTotal > 0 Then Return Nothing
                Dim MsgSetResponse As IMsgSetResponse
                MsgSetResponse = QBManger.DoRequests(MsgSetRequest)
                ' Only the response list is checked before reading its first entry; a nonzero
                ' status code is logged and counted as a failure.
                If Not MsgSetResponse.ResponseList Is Nothing Then
                    Dim response As IResponse
                    response = MsgSetResponse.ResponseList.GetAt(0)

                    If response.StatusCode = 0 Then
                        m_SyncedItems += 1
                        Dim resultCheck As IBillPaymentCheckRet
                        resultCheck = CType(response.Detail, IBillPaymentCheckRet)
                        CrCheck.TxnID = resultCheck.TxnID.GetValue
                        ' The sync is marked through the database handler of Chk, which SyncQB
                        ' commits and disposes after this returns.
                        CrCheck.MarkSync(APIBridge.GetDBHandler(Chk), True)
                    Else
                        SyncLog = SyncLog & response.StatusMessage
                        m_FailedItems += 1
                    End If
                End If
            Catch ex As Exception
                ' The exception message and stack trace are appended with no separator, in the
                ' same way as the other SyncLog entries.
                SyncLog = SyncLog & ex.Message & ex.StackTrace
                m_FailedItems += 1
            End Try
            Return Nothing
        End Function

        Public Sub AddBillPmtCheckCheck(ByVal FromAccount As String, ByVal ToAccount As String, ByVal CHk As Financial.Checks.Check)
            Dim MsgSetRequest As IMsgSetRequest
            Dim billPmtAdd As IBillPaymentCheckAdd

            MsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            billPmtAdd = MsgSetRequest.AppendBillPaymentCheckAddRq
            billPmtAdd.ORCheckPrint.RefNumber.SetValue(CStr(CHk.CheckID))

            billPmtAdd.PayeeEntityRef.FullName.SetValue(ToAccount)
            billPmtAdd.TxnDate.SetValue(CHk.PrintDate)
            billPmtAdd.BankAccountRef.FullName.SetValue(FromAccount)
            Dim variable As String = "IsToBePrinted"
            If variable = "IsToBePrinted" Then billPmtAdd.ORCheckPrint.IsToBePrinted.SetValue(True)
            If variable = "RefNumber" Then billPmtAdd.ORCheckPrint.RefNumber.SetValue("ab")
            billPmtAdd.Memo.SetValue(CHk.Memo)
            Dim AppliedToTxn As IAppliedToTxnAdd
            AppliedToTxn = billPmtAdd.AppliedToTxnAddList.Append
            AppliedToTxn.PaymentAmount.SetValue(CHk.Value)

        End Sub

        Public Sub MakeAdeposit(ByVal FromAccountName As String, ByVal ToAccountName As String, ByVal Value As Decimal, ByVal SM As QBSessionManager)
            Dim MsgSetRequest As IMsgSetRequest
            MsgSetRequest = QbServices.getLatestMsgSetRequest(SM)

            Dim DepositAddRq As IDepositAdd
            DepositAddRq = MsgSetRequest.AppendDepositAddRq
            DepositAddRq.TxnDate.SetValue(Now)
            DepositAddRq.DepositToAccountRef.FullName.SetValue("ab")
            DepositAddRq.Memo.SetValue("ab")
            DepositAddRq.CashBackInfoAdd.AccountRef.ListID.SetValue("200000-1011023419")
            DepositAddRq.CashBackInfoAdd.AccountRef.FullName.SetValue("ab")
            DepositAddRq.CashBackInfoAdd.Memo.SetValue("ab")
            DepositAddRq.CashBackInfoAdd.Amount.SetValue(Value)
            Dim DepositLineAdd As IDepositLineAdd
            DepositLineAdd = DepositAddRq.DepositLineAddList.Append
            Dim variable As String = "PaymentLine"
            If variable = "PaymentLine" Then
                DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnID.SetValue("200000-1011023419")
                DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnLineID.SetValue("200000-1011023419")
            End If
            If variable = "DepositInfo" Then
                DepositLineAdd.ORDepositLineAdd.DepositInfo.EntityRef.FullName.SetValue(FromAccountName)
                DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.ListID.SetValue("200000-1011023419")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.FullName.SetValue("ab")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.Memo.SetValue("ab")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.CheckNumber.SetValue("ab")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.PaymentMethodRef.ListID.SetValue("200000-1011023419")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.PaymentMethodRef.FullName.SetValue("ab")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.ListID.SetValue("200000-1011023419")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.FullName.SetValue("ab")
                DepositLineAdd.ORDepositLineAdd.DepositInfo.Amount.SetValue(10.01)

            End If
            DepositAddRq.IncludeRetElementList.Add("ab")

        End Sub

        Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc

        End Sub

        ''' <summary>
        ''' Entry point for a check sync run. It loads the unsynced checks into this collection,
        ''' then adds each to QuickBooks with the given session. Checks of any other type are sent
        ''' nowhere but still go through the commit and close below.
        ''' </summary>
        Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB

            ' Loading happens before the session is stored; the add methods only need the session
            ' once the loop below starts.
            Me.LoadUnsynced()

            Me.QBManger = SM
            For Each CHK In Me
                ' CrCheck has to be set before either add method runs, since both read the current
                ' check from this field.
                CrCheck = CHK
                If CHK.Type = CheckType.BillPayment Then
                    ' SyncingItem fires before each add, with the check's IndexOf position and the
                    ' collection count, so handlers can track progress.
                    RaiseEvent SyncingItem(CHK, Me.IndexOf(CHK), Me.Count, "Syncing Bill Payment Check")
                    AddBillPMT(CHK)

                ElseIf CHK.Type = CheckType.Check Then

                    RaiseEvent SyncingItem(CHK, Me.IndexOf(CHK), Me.Count, "Syncing Employee Check")
                    AddQBObject()
                End If
                ' The check's database handler is committed only when it exists and its connection
                ' is open. Commit errors are swallowed, and Finally closes and disposes the
                ' handler whatever the outcome, so each check's handler is released before the
                ' next check starts.
                Try
                    If Not APIBridge.GetDBHandler(CrCheck) Is Nothing AndAlso APIBridge.GetDBHandler(CrCheck).Connection.State = ConnectionState.Open Then APIBridge.GetDBHandler(CrCheck).Commit()
                Catch ex As Exception

                Finally
                    If Not APIBridge.GetDBHandler(CrCheck) Is Nothing Then
                        APIBridge.GetDBHandler(CrCheck).close()
                        APIBridge.GetDBHandler(CrCheck).Dispose()
                    End If
                End Try

            Next

        End Sub
        Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP

        End Sub
        Public Sub New()

        End Sub

    End Class
End Namespace
