' Pushes one case payment, loaded by ID in the constructor, into QuickBooks through a QBFC session
' and records the outcome. SyncQB stores the session manager and raises the start, progress and
' finish events around AddQBObject. AddQBObject posts a receive-payment request, writes the
' returned TxnID and synced status back to the CasePayments table, and looks up a related account
' name. It then calls CreateEntry to post a journal entry that moves the payment amount out of the
' undeposited funds account. Results go into the synced and failed counters and the appended
' SyncLog text, which every member shares on the instance.
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Interfaces
Imports Dramelio.Order
Imports Dramelio.Financial.Accounts
Imports Dramelio.Payments
Namespace Dramelio.QuickBooks
''' <summary>
''' Inherits CasePayment, so the payment fields read here (CasePaymentID, PaymentAmount, CaseID,
''' PaymentOptionID) come from the record the constructor loads.
''' </summary>
Public Class PaymentSync
    Inherits CasePayment
    Implements IQBSyncObject, IQBSync
    ''' <summary>
    ''' Session manager for the current sync. Only SyncQB assigns it, so AddQBObject, CreateEntry
    ''' and ClearErrorRecovery depend on SyncQB running first.
    ''' </summary>
    Dim QBManger As QBFC7Lib.QBSessionManager
    Dim CrPayment As CasePayment
    ''' <summary>
    ''' Clears the session's error-recovery state before requests are sent. Any exception from the
    ''' call is swallowed, so a failure here never stops the sync.
    ''' </summary>
    Private Sub ClearErrorRecovery()
        Try
            QBManger.ClearErrorRecovery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Read by SyncQBObject to choose its branch.
    ''' </summary>
    Public Property SyncType() As SyncType Implements IQBSyncObject.SyncType
        Get
            Return m_SyncType
        End Get
        Set(ByVal value As SyncType)
            m_SyncType = value
        End Set
    End Property
    Public ReadOnly Property FailedItems() As Integer Implements IQBSyncObject.FailedItems
        Get
            Return m_FailedItems
        End Get
    End Property
    Public ReadOnly Property SyncedItems() As Integer Implements IQBSyncObject.SyncedItems
        Get
            Return m_SyncedItems
        End Get
    End Property
    ''' <summary>
    ''' Failure messages are appended with &amp;=, so the log grows across calls. An unset log
    ''' starts as Nothing, which &amp; treats as an empty string.
    ''' </summary>
    Public Property SyncLog() As String Implements IQBSyncObject.SyncLog
        Get
            Return m_SyncLog
        End Get
        Set(ByVal value As String)
            m_SyncLog = value
        End Set
    End Property
    Dim m_SyncType As SyncType
    ''' <summary>
    ''' The counters start at zero and are never reset, so reusing one instance for several SyncQB
    ''' calls accumulates totals.
    ''' </summary>
    Dim m_SyncedItems As Integer = 0
    Dim m_FailedItems As Integer = 0
    Dim m_SyncLog As String
    ''' <summary>
    ''' SyncQB raises SyncStart, then SyncingItem, then SyncFinished, once each per call.
    ''' </summary>
    Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
    Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
    Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart
    Public Sub SyncQBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal QbSyncObject As QBFC7Lib.IQBBase)

        Dim hasQbObject As Boolean = IIf(QbSyncObject Is Nothing, False, True)
        Select Case Me.SyncType
            Case Dramelio.QuickBooks.SyncType.DeActive
                If Not hasQbObject Then

                Else

                End If
            Case Dramelio.QuickBooks.SyncType.Both

                If hasQbObject Then

                Else

                End If


            Case Dramelio.QuickBooks.SyncType.which_Update

                If hasQbObject Then

                Else

                End If

            Case Dramelio.QuickBooks.SyncType.AddNew

                If hasQbObject Then

                Else

                End If

        End Select
    End Sub
    ''' <summary>
    ''' Set by AddQBObject from the Txns lookup. Inside CreateEntry, the parameter of the same name
    ''' hides this field.
    ''' </summary>
    Dim ToAccountName As String

    Friend UndepositedFundAccName As String
    ''' <summary>
    ''' Wraps GetJournalLine with the amount in the credit position and a zero debit.
    ''' </summary>
    Private Function GetCreditJournalLine(ByVal TxnValue As Decimal, _
                                                ByVal AccName As String, _
                                                ByVal Memo As String, _
                                                ByVal Entry As QBFC7Lib.IJournalEntryAdd) As QBFC7Lib.IORJournalLine
        Return GetJournalLine(TxnValue, 0, AccName, Memo, Entry)
    End Function

    ''' <summary>
    ''' Wraps GetJournalLine with the amount in the debit position and a zero credit.
    ''' </summary>
    Private Function GetDebitJournalLine(ByVal TxnValue As Decimal, _
                                              ByVal AccName As String, _
                                              ByVal Memo As String, _
                            ByVal Entry As QBFC7Lib.IJournalEntryAdd) As QBFC7Lib.IORJournalLine
        Return GetJournalLine(0, TxnValue, AccName, Memo, Entry)
    End Function

    ''' <summary>
    ''' Appends one line to the entry and fills the debit side if DebitValue is positive, otherwise
    ''' the credit side if CreditValue is positive. With both amounts zero or negative, the appended
    ''' line stays empty. No value is assigned to the result, and callers discard it with Call.
    ''' </summary>
    Private Function GetJournalLine(ByVal CreditValue As Decimal, _
                                     ByVal DebitValue As Decimal, _
                                             ByVal AccName As String, _
                                             ByVal Memo As String, _
                                             ByVal Entry As QBFC7Lib.IJournalEntryAdd) As QBFC7Lib.IORJournalLine

        ' Append adds the line to the request before either branch runs, so the line is part of
        ' the entry even when nothing gets filled in.
        Dim ORJournalLineAdd As QBFC7Lib.IORJournalLine = Entry.ORJournalLineList.Append
        If (DebitValue > 0) Then
            ORJournalLineAdd.JournalDebitLine.AccountRef.FullName.SetValue(AccName)
            ORJournalLineAdd.JournalDebitLine.Amount.SetValue(DebitValue)
            ORJournalLineAdd.JournalDebitLine.Memo.SetValue(Memo)
        ElseIf (CreditValue > 0) Then
            ORJournalLineAdd.JournalCreditLine.AccountRef.FullName.SetValue(AccName)
            ORJournalLineAdd.JournalCreditLine.Amount.SetValue(CreditValue)
            ORJournalLineAdd.JournalCreditLine.Memo.SetValue(Memo)

        End If
    End Function
    ''' <summary>
    ''' Posts a two-line journal entry: PaymentAmount is credited to FromAccountName and debited to
    ''' ToAccountName, dated today, with CasePaymentID as the reference number. The amount and date
    ''' come from PaymentAmount and Today rather than from the Value and EntryDate parameters. An
    ''' empty or missing target counts as a synced item with nothing posted.
    ''' </summary>
    Private Function CreateEntry(ByVal FromAccountName As String, _
                                    ByVal ToAccountName As String, _
                                    ByVal Value As Decimal, _
                                    ByVal EntryDate As Date)
        ClearErrorRecovery()
        Try

            ' Or evaluates both sides. That does no harm here because comparing Nothing with an
            ' empty string in VB yields True without an exception.
            If ToAccountName Is Nothing Or ToAccountName = "" Then
                m_SyncedItems += 1
                Return Nothing
            End If
            Dim MsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            MsgSet.ClearRequests()
            ' roeContinue lets the session carry on after a request error. Only one request is
            ' built, so its status is read from the first response.
            MsgSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
            '1. Create the request object
            Dim EntryRequest As QBFC7Lib.IJournalEntryAdd = MsgSet.AppendJournalEntryAddRq
            EntryRequest.TxnDate.SetValue(Today)
            EntryRequest.RefNumber.SetValue(CasePaymentID)
            Call GetCreditJournalLine(PaymentAmount, FromAccountName, "Adjustment ", EntryRequest)
            Call GetDebitJournalLine(PaymentAmount, ToAccountName, "Adjustment ", EntryRequest)

            ClearErrorRecovery()
            Dim Response As QBFC7Lib.IMsgSetResponse = QBManger.DoRequests(MsgSet)
            ' A Nothing response list counts as neither success nor failure.
            If Not Response.ResponseList Is Nothing Then
                If (Response.ResponseList.GetAt(0).StatusCode = 0) Then
                    ' A successful payment sync raises SyncedItems only here; the receive-payment
                    ' step in AddQBObject does not count on its own.
                    m_SyncedItems += 1
                Else

                    Me.SyncLog &= Response.ResponseList.GetAt(0).StatusMessage
                    m_FailedItems += 1
                End If

            End If
        Catch ex As Exception
            Me.SyncLog &= ex.Message & " " & ex.StackTrace
            m_FailedItems += 1


        End Try
        Return Nothing
    End Function
    ''' <summary>
    ''' Sends a receive-payment request for the case's client. The request is dated on the case open
    ''' date, carries PaymentAmount, and is auto-applied. It uses the payment option's name as the
    ''' method and the case ID as the memo. It then runs the journal step. The function always
    ''' returns Nothing, and all errors end in SyncLog and FailedItems.
    ''' </summary>
    Private Function AddQBObject()
        Try
            ' The JobCase loaded for the payment's case supplies the client name and open date
            ' used on the request.
            Dim CsJb As New Dramelio.Order.JobCase(CaseID, True)
            Dim MsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            MsgSet.ClearRequests()
            MsgSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
            '1. Create the request object
            Dim RcPmtRq As QBFC7Lib.IReceivePaymentAdd = MsgSet.AppendReceivePaymentAddRq
            '2. Set the request parameters


            RcPmtRq.CustomerRef.FullName.SetValue(CsJb.ClientName)
            RcPmtRq.TxnDate.SetValue(CsJb.OpenDate)

            RcPmtRq.TotalAmount.SetValue(PaymentAmount)

            ' The option is loaded from the inherited PaymentOptionID. Its Name is sent as a
            ' full-name reference, so it has to match a payment method name in the QuickBooks
            ' company.
            Dim payOption As New Dramelio.Payments.PaymentOption(PaymentOptionID)
            RcPmtRq.PaymentMethodRef.FullName.SetValue(payOption.Name)
            RcPmtRq.Memo.SetValue(CaseID)
            ' For card payments, the credit-card transaction block is filled with fixed values,
            ' not with data taken from the payment.
            If IsCard() Then
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.CreditCardNumber.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.ExpirationMonth.SetValue(6)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.ExpirationYear.SetValue(6)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.NameOnCard.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.CreditCardAddress.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.CreditCardPostalCode.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.CommercialCardCode.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.TransactionMode.SetValue(QBFC7Lib.ENTransactionMode.tmCardNotPresent)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnInputInfo.CreditCardTxnType.SetValue(QBFC7Lib.ENCreditCardTxnType.ccttAuthorization)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.ResultCode.SetValue(6)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.ResultMessage.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.CreditCardTransID.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.MerchantAccountNumber.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.AuthorizationCode.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.AVSStreet.SetValue(QBFC7Lib.ENAVSStreet.avssPass)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.AVSZip.SetValue(QBFC7Lib.ENAVSZip.avszPass)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.CardSecurityCodeMatch.SetValue(QBFC7Lib.ENCardSecurityCodeMatch.cscmPass)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.ReconBatchID.SetValue("ab")
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.PaymentGroupingCode.SetValue(6)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.PaymentStatus.SetValue(QBFC7Lib.ENPaymentStatus.pssUnknown)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.TxnAuthorizationTime.SetValue(DateTime.Parse("12/15/2007 12:15:12"), False)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.TxnAuthorizationStamp.SetValue(6)
                RcPmtRq.CreditCardTxnInfo.CreditCardTxnResultInfo.ClientTransID.SetValue("ab")
            End If

            RcPmtRq.ORApplyPayment.IsAutoApply.SetValue(True)

            ClearErrorRecovery()
            Dim Response As QBFC7Lib.IMsgSetResponse = QBManger.DoRequests(MsgSet)
            ' When the response list is Nothing, none of these branches run and the method still
            ' goes on to the account lookup and the journal step.
            If Not Response.ResponseList Is Nothing Then
                ' Status 3264 is thrown, so the outer Catch logs it and counts a failure. This
                ' skips the database update and the journal entry.
                If Response.ResponseList.GetAt(0).StatusCode = 3264 Then
                    Throw New Exception(Response.ResponseList.GetAt(0).StatusMessage)

                ElseIf (Response.ResponseList.GetAt(0).StatusCode = 0) Then
                    ' The payment keeps the TxnID it was received under and is marked synced.
                    DbTools.ExecuteNonQuery("Update CasePayments Set TxnID=@TxnID, SyncStatus=@SyncStatus, SyncDate=@SyncDate Where CasePaymentID=@ID", Dramelio.Common.Services.GetConnectionString,
                        {New SqlClient.SqlParameter("TxnID", CType(Response.ResponseList.GetAt(0).Detail, QBFC7Lib.IReceivePaymentRet).TxnID.GetValue), New SqlClient.SqlParameter("SyncStatus", CInt(Dramelio.Data.Tools.SyncStatus.Synced)), New SqlClient.SqlParameter("SyncDate", Now), New SqlClient.SqlParameter("ID", CasePaymentID)})
                Else

                    ' Any other non-zero status ends the method here, so no journal entry is
                    ' posted for it.
                    Me.SyncLog &= Response.ResponseList.GetAt(0).StatusMessage
                    m_FailedItems += 1
                    Return Nothing
                End If

            End If
            ' Reset so a name from an earlier call cannot carry into this one when the query
            ' returns no rows.
            ToAccountName = Nothing
            ' The VariantID values are built by appending the digit 5 or 3 to the payment ID as
            ' text. For example, CasePaymentID 42 gives In(425,423).
            Dim I As IDataReader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select AccountName From Txns Inner Join Accounts On Accounts.AccountId = Txns.AccountID where VariantID In(" & CasePaymentID & "5," & CasePaymentID & "3)", Nothing, Dramelio.Common.Services.GetConnectionString)
            Try
                ' With several matching rows, each read overwrites the last, so the final row
                ' returned wins.
                While I.Read
                    ToAccountName = I.GetString(0)
                End While
            Finally
                ' Disposes the reader even when reading throws.
                If Not I Is Nothing Then
                    I.Dispose()
                End If
            End Try
            ' The account name becomes a sub-account path under the adjustment cash account. If no
            ' row was read, the name stays empty.
            If Not ToAccountName Is Nothing AndAlso ToAccountName <> "" Then
                ' Example: an adjustment cash account named Cash Adj and a looked-up name Bank
                ' give Cash Adj:Bank.
                ToAccountName = CType(Accountant.accAdjCash, IBaseAccount).Account.Name & ":" & ToAccountName
            End If
            Dim UndepositedAccName As String = CType(Accountant.accUndepositedFundAcc, IBaseAccount).Account.Name
            ' Credits undeposited funds and debits the looked-up account. An empty ToAccountName
            ' makes CreateEntry count a success without posting.
            CreateEntry(UndepositedAccName, ToAccountName, PaymentAmount, Microsoft.VisualBasic.Today)
        Catch ex As Exception
            ' Exceptions thrown anywhere above land here, including the status-3264 case, and each
            ' adds one failure.
            Me.SyncLog &= ex.Message & " " & ex.StackTrace
            m_FailedItems += 1

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills a deposit request on a message set taken from SM: the current time stamp, fixed
    ''' account, memo and reference values, and Value as the cash-back amount.
    ''' TypeOfORDepositLineAdd is fixed to PaymentLine, so only the payment-line branch runs.
    ''' FromAccountName and ToAccountName are not read. The method does not call DoRequests.
    ''' </summary>
    Public Sub MakeAdeposit(ByVal FromAccountName As String, _
                            ByVal ToAccountName As String, _
                            ByVal Value As Decimal, _
                            ByVal SM As QBFC7Lib.QBSessionManager)

        Dim MsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(SM)
        '2. Create the request object
        Dim DepositAddRq As QBFC7Lib.IDepositAdd = MsgSet.AppendDepositAddRq

        '3. Set the request parameters
        '(optional) IDepositAdd: Set field value for TxnDate
        DepositAddRq.TxnDate.SetValue(Now)
        '(optional) IDepositAdd: Set field value for DepositToAccountRef
        DepositAddRq.DepositToAccountRef.FullName.SetValue("ab")

        '(optional) IDepositAdd: Set field value for Memo
        DepositAddRq.Memo.SetValue("ab")

        '(optional) CashBackInfo: Set field value for AccountRef
        DepositAddRq.CashBackInfoAdd.AccountRef.ListID.SetValue("200000-1011023419")
        '(optional) CashBackInfo: Set field value for AccountRef
        DepositAddRq.CashBackInfoAdd.AccountRef.FullName.SetValue("ab")
        '(optional) CashBackInfo: Set field value for Memo
        DepositAddRq.CashBackInfoAdd.Memo.SetValue("ab")
        '(optional) CashBackInfo: Set field value for Amount
        DepositAddRq.CashBackInfoAdd.Amount.SetValue(Value)
        '(optional) IDepositAdd: Set field value for DepositLine
        Dim DepositLineAdd As QBFC7Lib.IDepositLineAdd = DepositAddRq.DepositLineAddList.Append


        '(optional) IORDepositLineAdd: Set field value for PaymentLine
        '     May create more than one of these if needed
        '(optional) IORDepositLineAdd: Set field value for DepositInfo
        '   May create more than one of these if needed
        Dim TypeOfORDepositLineAdd As String = "PaymentLine"

        ' According to the type selected create the appropriate object
        If (TypeOfORDepositLineAdd = "PaymentLine") Then
            DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnID.SetValue("200000-1011023419")


            DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnLineID.SetValue("200000-1011023419")

        End If

        ' According to the type selected create the appropriate object
        If (TypeOfORDepositLineAdd = "DepositInfo") Then
            ' The field below (or at least one of them) is required
            DepositLineAdd.ORDepositLineAdd.DepositInfo.EntityRef.FullName.SetValue(FromAccountName)
            '(optional) DepositInfo: Set field value for AccountRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.ListID.SetValue("200000-1011023419")
            '(optional) DepositInfo: Set field value for AccountRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.AccountRef.FullName.SetValue("ab")
            '(optional) DepositInfo: Set field value for Memo
            DepositLineAdd.ORDepositLineAdd.DepositInfo.Memo.SetValue("ab")
            '(optional) DepositInfo: Set field value for CheckNumber
            DepositLineAdd.ORDepositLineAdd.DepositInfo.CheckNumber.SetValue("ab")
            '(optional) DepositInfo: Set field value for PaymentMethodRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.PaymentMethodRef.ListID.SetValue("200000-1011023419")
            '(optional) DepositInfo: Set field value for PaymentMethodRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.PaymentMethodRef.FullName.SetValue("ab")
            '(optional) DepositInfo: Set field value for ClassRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.ListID.SetValue("200000-1011023419")
            '(optional) DepositInfo: Set field value for ClassRef
            DepositLineAdd.ORDepositLineAdd.DepositInfo.ClassRef.FullName.SetValue("ab")
            '(optional) DepositInfo: Set field value for Amount
            DepositLineAdd.ORDepositLineAdd.DepositInfo.Amount.SetValue(10.01)
        End If

        '(optional) IDepositAdd: Set field value for IncludeRetElementList
        DepositAddRq.IncludeRetElementList.Add("ab")
    End Sub
    Public Sub SyncMSAccounting()

    End Sub
    ''' <summary>
    ''' Entry point for a single-payment sync. It stores SM for the other methods, then reports one
    ''' item (total 1, index 0) through the events around AddQBObject. SyncFinished is raised
    ''' whatever the outcome, because AddQBObject catches its own errors.
    ''' </summary>
    Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager)
        QBManger = SM
        RaiseEvent SyncStart(Me, 1)
        RaiseEvent SyncingItem(Me, 0, 1, "Syncing Payment")
        AddQBObject()
        RaiseEvent SyncFinished(Me)
    End Sub
    Public Sub SyncSAP()

    End Sub
    ''' <summary>
    ''' These private wrappers implement the IQBSync and IQBSyncObject members. Each one forwards to
    ''' the matching public method, so both interfaces share one implementation.
    ''' </summary>
    Private Sub SyncMSAcc() Implements IQBSyncObject.SyncMSAcc
        SyncMSAccounting()
    End Sub
    Private Sub SyncMSAccounting1() Implements IQBSync.SyncMSAccounting
        SyncMSAccounting()
    End Sub
    Private Sub Syncbd(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB
        SyncQB(SM)
    End Sub
    Private Sub SyncQB1(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSyncObject.SyncQB
        SyncQB(SM)
    End Sub

    Private Sub SyncSAP1() Implements IQBSyncObject.SyncSAP
        SyncSAP()
    End Sub
    Private Sub SyncSAP11() Implements IQBSync.SyncSAP
        SyncSAP()
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    Sub New(ByVal CsPMTID As Integer)
        ' Loads the base payment record by ID. Every payment field used during the sync comes from
        ' this load.
        MyBase.Load(CsPMTID)
    End Sub
End Class
End Namespace
