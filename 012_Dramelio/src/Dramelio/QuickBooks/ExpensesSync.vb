' Builds QBFC requests for the expense and deposit side of the QuickBooks sync, behind the same
' sync surface as the other sync classes: SyncType, SyncLog, the success and failure counters, and
' the start, item and finish events. MakeAdeposit appends a DepositAdd request to the message set
' obtained for the given session. The journal helpers append lines to a JournalEntryAdd:
' GetCreditJournalLine and GetDebitJournalLine both call GetJournalLine, placing the amount in one
' argument and 0 in the other, and that value decides whether a credit or a debit line is filled.
Imports Dramelio.Common.QbServices
Imports QBFC7Lib

Namespace Dramelio.QuickBooks
    Public Class ExpensesSync
        Implements IQBSyncObject, IQBSync
        Dim QBManger As QBSessionManager
        Dim CrPayment As Dramelio.Payments.CasePayment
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

        Dim m_SyncedItems As Integer = 0
        Dim m_FailedItems As Integer = 0
        Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
        Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
        Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart

        ''' <summary>
        ''' Any exception from the session is swallowed, so a missing session or a failed reset does
        ''' not interrupt the caller.
        ''' </summary>
        Private Sub ClearErrorRecovery()
            Try
                QBManger.ClearErrorRecovery()
            Catch ex As Exception

            End Try
        End Sub

        Dim m_SyncType As SyncType
        Public Property SyncType As SyncType Implements IQBSyncObject.SyncType
            Get
                Return m_SyncType
            End Get
            Set(ByVal value As SyncType)
                m_SyncType = value
            End Set
        End Property

        Dim m_SyncLog As String
        Public Property SyncLog As String Implements IQBSyncObject.SyncLog
            Get
                Return m_SyncLog
            End Get
            Set(ByVal value As String)
                m_SyncLog = value
            End Set
        End Property

        ''' <summary>
        ''' Value is used only as the cash-back amount. FromAccountName is read only in the
        ''' DepositInfo branch, and the transaction date is taken from the current time.
        ''' </summary>
        Public Sub MakeAdeposit(ByVal FromAccountName As String, ByVal ToAccountName As String, ByVal Value As Decimal, ByVal SM As QBSessionManager)
            Dim newMsgSetRequest As IMsgSetRequest = getLatestMsgSetRequest(SM)

            ' Unlike the employee requests, the message set is not cleared first, so any requests
            ' already in it stay alongside this deposit.
            Dim DepositAdd As IDepositAdd = newMsgSetRequest.AppendDepositAddRq()

            DepositAdd.TxnDate.SetValue(Now)
            DepositAdd.DepositToAccountRef.FullName.SetValue("ab")
            DepositAdd.Memo.SetValue("ab")
            DepositAdd.CashBackInfoAdd.AccountRef.ListID.SetValue("200000-1011023419")
            DepositAdd.CashBackInfoAdd.AccountRef.FullName.SetValue("ab")
            DepositAdd.CashBackInfoAdd.Memo.SetValue("ab")
            DepositAdd.CashBackInfoAdd.Amount.SetValue(Value)

            Dim DepositLineAdd As IDepositLineAdd = DepositAdd.DepositLineAddList.Append()


            ' tChoice is fixed to "PaymentLine", so only the first branch below fills the line.
            ' ORDepositLineAdd is a QBFC choice element, and the two branches set its two
            ' alternatives, only one of which a line may carry.
            Dim tChoice As String
            tChoice = "PaymentLine"

            If tChoice = "PaymentLine" Then
                DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnID.SetValue("200000-1011023419")
                DepositLineAdd.ORDepositLineAdd.PaymentLine.PaymentTxnLineID.SetValue("200000-1011023419")
            End If
            If tChoice = "DepositInfo" Then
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
            DepositAdd.IncludeRetElementList.Add("ab")

        End Sub

        ''' <summary>
        ''' Credit wrapper: GetCreditJournalLine(250, ...) becomes GetJournalLine(250, 0, ...),
        ''' which fails the debit test and fills a credit line of 250.
        ''' </summary>
        Private Function GetCreditJournalLine(ByVal TxnValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Return GetJournalLine(TxnValue, 0, AccName, Memo, Entry)
        End Function
        Private Function GetDebitJournalLine(ByVal TxnValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Return GetJournalLine(0, TxnValue, AccName, Memo, Entry)
        End Function
        ''' <summary>
        ''' Each call appends a new line before any test. The debit side is filled when DebitValue
        ''' is above zero, and otherwise the credit side when CreditValue is above zero. If both
        ''' values are zero or negative, the line is still appended but has neither side filled.
        ''' </summary>
        Private Function GetJournalLine(ByVal CreditValue As Decimal, ByVal DebitValue As Decimal, ByVal AccName As String, ByVal Memo As String, ByVal Entry As IJournalEntryAdd) As IORJournalLine
            Dim RJL As IORJournalLine = Entry.ORJournalLineList.Append
            If DebitValue > 0 Then
                RJL.JournalDebitLine.AccountRef.FullName.SetValue(AccName)
                RJL.JournalDebitLine.Amount.SetValue(DebitValue)
                RJL.JournalDebitLine.Memo.SetValue(Memo)
            ElseIf CreditValue > 0 Then
                RJL.JournalCreditLine.AccountRef.FullName.SetValue(AccName)
                RJL.JournalCreditLine.Amount.SetValue(CreditValue)
                RJL.JournalCreditLine.Memo.SetValue(Memo)
            End If
            Return Nothing
        End Function

        Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc

        End Sub

        Public Sub SyncQBObject(ByVal SM As QBSessionManager, ByVal QbSyncObject As IQBBase) 

            ' An object counts as existing whenever it is not Nothing; its type is not checked.
            Dim ExistObject As Boolean = IIf(QbSyncObject Is Nothing, False, True)


            Select Case SyncType
                Case SyncType.DBMaster
                    If Not ExistObject Then

                    Else

                    End If
                Case SyncType.QBMaster
                    If ExistObject Then

                    Else

                    End If
                Case SyncType.DBtoQB
                    If ExistObject Then

                    Else

                    End If
                Case SyncType.QBtoDB
                    If ExistObject Then

                    Else

                    End If

            End Select
        End Sub
        Public Sub SyncQB(ByVal SM As QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB

        End Sub

        Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP

        End Sub
        Dim ToAccountName As String
        Friend UndepositedFundAccName As String
    End Class
End Namespace
