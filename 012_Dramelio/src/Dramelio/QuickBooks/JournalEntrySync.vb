' Reads, deletes and posts QuickBooks journal entries through the QBFC session manager held in
' QBManger, which the Sm constructor or SyncQB must set before any request is built. Search turns
' the criteria properties (StartDate, EndDate, SearchAccounts, RefNumbers, ListIDs) into a single
' JournalEntryQuery and returns the matching entries or throws. DeleteTxn sends a single delete
' request. SyncQB reads the debit and credit accounts from this entry's TxnList and hands them to
' CreateEntry, which posts a balanced two-line adjusting entry. CreateEntry is the only place that
' updates the synced and failed counters and appends to SyncLog.
Imports Dramelio.Common
Imports Dramelio.Financial.Txns
Imports Dramelio.Order
Imports Dramelio.Payments
Imports QBFC7Lib
Namespace Dramelio.QuickBooks
Public Class JournalEntrySync
    Inherits Dramelio.Financial.Txns.JournalEntry
    Implements IQBSync, IQBSyncObject


    ''' <summary>
    ''' Session used by Search, DeleteTxn and CreateEntry. After the parameterless constructor it
    ''' stays Nothing until SyncQB assigns it.
    ''' </summary>
    Dim QBManger As QBSessionManager
    ''' <summary>
    ''' Only CreateEntry increments these, and nothing here resets them, so they keep adding up
    ''' across repeated SyncQB calls on the same instance.
    ''' </summary>
    Dim m_SyncedItems As Integer = 0, m_FailedItems As Integer = 0
    Dim m_SyncType As SyncType
    Dim m_SyncLog As String

    ''' <summary>
    ''' Any exception from clearing error recovery is swallowed so that it cannot stop the posting
    ''' that follows.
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
        Set(value As SyncType)
            m_SyncType = value
        End Set
    End Property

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

    Public Property SyncLog As String Implements IQBSyncObject.SyncLog
        Get
            Return m_SyncLog
        End Get
        Set(value As String)
            m_SyncLog = value
        End Set
    End Property

    Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
    Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
    Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart

    ''' <summary>
    ''' Picks which ORTxnQuery branch Search fills: the ListIDs list, the RefNumbers list (plain or
    ''' case-sensitive), or the TxnFilter chosen by JournalFilterSearchType.
    ''' </summary>
    Public Enum JournalSearchType
        TxnIDList
        RefNumberList
        RefNumberCaseSensitiveList
        TxnFilter
    End Enum

    ''' <summary>
    ''' The first two members take 0 and 1 implicitly. ListIDList and ListIDListByAccount share the
    ''' value 3, so passing either one selects the same Case in Search.
    ''' </summary>
    Public Enum JournalFilterSearchType
        ModifiedDateRangeFilter
        TxnDateRangeFilter


        ' TxnFilter

        ListIDList = 3    '/A String Array
        ListIDListByAccount = 3    '/A String Array
        FullNameList = 4    '/A String Array
        ListIDWithChildren = 5    '/String
        FullNameWithChildren = 6    '/String

        ' Advanced Filters

        RefNumberRangeFilter = 10    '/RangeFilter (From-To)
        RefNumberFilter = 11 ' MatchCriterion
    End Enum

    Private m_StartDate As Date
    Private m_EndDate As Date
    ''' <summary>
    ''' Holds full names as objects and is read through ToString. Search reads it in the entity name
    ''' cases and again in the account-filter loop that runs after every search type.
    ''' </summary>
    Private m_SearchAccountID As New ArrayList
    Private m_RefNumbers As New ArrayList
    Private m_ListID As New ArrayList


    Public Property StartDate As Date
        Get
            Return m_StartDate
        End Get
        Set(value As Date)
            m_StartDate = value
        End Set
    End Property
    Public Property EndDate As Date
        Get
            Return m_EndDate
        End Get
        Set(value As Date)
            m_EndDate = value
        End Set
    End Property

    Public Property SearchAccounts As ArrayList
        Get
            Return m_SearchAccountID
        End Get
        Set(value As ArrayList)
            m_SearchAccountID = value
        End Set
    End Property

    Public Property RefNumbers As ArrayList
        Get
            Return m_RefNumbers
        End Get
        Set(value As ArrayList)
            m_RefNumbers = value
        End Set
    End Property

    Public Property ListIDs As ArrayList
        Get
            Return m_ListID
        End Get
        Set(value As ArrayList)
            m_ListID = value
        End Set
    End Property


    ''' <summary>
    ''' Builds one query, sends it, and returns the response detail on status 0. For example, with
    ''' sType TxnFilter, fType ModifiedDateRangeFilter and MaxReturn 50, the query asks for at most
    ''' 50 entries modified between StartDate and EndDate, with line items included.
    ''' </summary>
    Public Function Search(sType As JournalSearchType, fType As JournalFilterSearchType, MaxReturn As Integer) As IJournalEntryRetList
        Dim SearchList As IJournalEntryQuery
        Dim MsgRequest As IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
        SearchList = MsgRequest.AppendJournalEntryQueryRq()

        Select Case sType
            Case JournalSearchType.TxnIDList
                For n As Integer = 0 To ListIDs.Count - 1
                    SearchList.ORTxnQuery.TxnIDList.Add(ListIDs(n))
                Next
            Case JournalSearchType.RefNumberList
                For n As Integer = 0 To RefNumbers.Count - 1
                    SearchList.ORTxnQuery.RefNumberList.Add(RefNumbers(n))
                Next
            Case JournalSearchType.RefNumberCaseSensitiveList
                For n As Integer = 0 To RefNumbers.Count - 1
                    SearchList.ORTxnQuery.RefNumberCaseSensitiveList.Add(RefNumbers(n))
                Next
            Case JournalSearchType.TxnFilter
                ' Zero or a negative MaxReturn leaves MaxReturned unset, so QuickBooks applies no
                ' cap. This limit is set only for TxnFilter searches.
                If MaxReturn > 0 Then
                    SearchList.ORTxnQuery.TxnFilter.MaxReturned.SetValue(MaxReturn)
                End If

                Select Case fType
                    Case JournalFilterSearchType.ModifiedDateRangeFilter
                        SearchList.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.FromModifiedDate.SetValue(StartDate, False)
                        SearchList.ORTxnQuery.TxnFilter.ORDateRangeFilter.ModifiedDateRangeFilter.ToModifiedDate.SetValue(EndDate, False)
                    Case JournalFilterSearchType.TxnDateRangeFilter
                        Dim DateFilterBy As String = "TxnDateFilter"
                        If DateFilterBy = "TxnDateFilter" Then
                            ' With DateFilterBy fixed at "TxnDateFilter", the range is taken from
                            ' the transaction dates StartDate and EndDate, not from modification
                            ' dates.
                            SearchList.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(StartDate)
                            SearchList.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(EndDate)
                        End If

                        If DateFilterBy = "DateMacro" Then
                            SearchList.ORTxnQuery.TxnFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.DateMacro.SetValue(ENDateMacro.dmAll)
                        End If
                    Case JournalFilterSearchType.ListIDListByAccount
                        For n As Integer = 0 To ListIDs.Count - 1
                            SearchList.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.ListIDList.Add(ListIDs(n))
                        Next
                    Case JournalFilterSearchType.ListIDWithChildren
                        For n As Integer = 0 To ListIDs.Count - 1
                            SearchList.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.ListIDWithChildren.SetValue(ListIDs(n))
                        Next
                    Case JournalFilterSearchType.FullNameWithChildren
                        For n As Integer = 0 To SearchAccounts.Count - 1
                            SearchList.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameWithChildren.SetValue(SearchAccounts(n).ToString)
                        Next
                    Case JournalFilterSearchType.FullNameList
                        For n As Integer = 0 To SearchAccounts.Count - 1
                            SearchList.ORTxnQuery.TxnFilter.EntityFilter.OREntityFilter.FullNameList.Add(SearchAccounts(n).ToString)
                        Next
                    Case JournalFilterSearchType.RefNumberRangeFilter
                        ' RefNumbers must hold at least two items here: item 0 is the lower bound
                        ' and item 1 the upper bound. With fewer items, ArrayList throws
                        ' ArgumentOutOfRangeException.
                        SearchList.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberRangeFilter.FromRefNumber.SetValue(RefNumbers(0))
                        SearchList.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberRangeFilter.ToRefNumber.SetValue(RefNumbers(1))
                    Case JournalFilterSearchType.RefNumberFilter
                        SearchList.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
                        ' Matches by prefix, so a RefNumbers(0) of "JE1" would match "JE1", "JE10"
                        ' and "JE150".
                        SearchList.ORTxnQuery.TxnFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(RefNumbers(0))
                End Select
        End Select
        ' Runs whatever sType and fType were, adding each SearchAccounts name to the TxnFilter's
        ' account full-name list.
        For i As Integer = 0 To SearchAccounts.Count - 1
            SearchList.ORTxnQuery.TxnFilter.AccountFilter.ORAccountFilter.FullNameList.Add(SearchAccounts(i).ToString)

        Next


        ' Asks for line items so the returned entries carry their debit and credit lines, not just
        ' the header.
        SearchList.IncludeLineItems.SetValue(True)
        Dim MsgResponse As IMsgSetResponse
        Try
            MsgResponse = QBManger.DoRequests(MsgRequest)
            If Not MsgResponse.ResponseList Is Nothing Then
                ' Only the first response is read because the request holds one query. Status 1
                ' becomes a "No Matches" exception, and any other non-zero status throws with
                ' QuickBooks' own message.
                Select Case MsgResponse.ResponseList.GetAt(0).StatusCode
                    Case = 0
                        Return MsgResponse.ResponseList.GetAt(0).Detail
                    Case = 1
                        Throw New Exception("No Matches")
                    Case Else
                        Throw New Exception(MsgResponse.ResponseList.GetAt(0).StatusMessage)
                End Select
            End If
        Catch ex As Exception
            Throw
        End Try

        ' Reached only when ResponseList is Nothing, so callers must handle a Nothing result as
        ' well as exceptions.
        Return Nothing
    End Function
    ''' <summary>
    ''' Deletes the journal entry whose TxnID is given. The only return is True, after a zero
    ''' status; every failure comes back as an exception, so callers never receive False.
    ''' </summary>
    Public Function DeleteTxn(txnID As String, type As ENTxnDelType) As Boolean
        Dim MsgRequest As IMsgSetRequest
        Dim TxnDel As ITxnDel
        Dim MsgResponse As IMsgSetResponse
        MsgRequest = QbServices.getLatestMsgSetRequest(QBManger)
        ' Clears the set first so that it carries only this delete request, whatever it held
        ' before.
        MsgRequest.ClearRequests()
        TxnDel = MsgRequest.AppendTxnDelRq
        TxnDel.TxnDelType.SetValue(ENTxnDelType.tdtJournalEntry)
        TxnDel.TxnID.SetValue(txnID)
        Try
            MsgResponse = QBManger.DoRequests(MsgRequest)
            If Not MsgResponse.ResponseList.GetAt(0).StatusCode = 0 Then
                Throw New Exception(MsgResponse.ResponseList.GetAt(0).StatusMessage)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Stores the session so that Search and DeleteTxn can be used without calling SyncQB first.
    ''' </summary>
    Public Sub New(Sm As QBSessionManager)
        QBManger = Sm
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Passes the amount as the credit with a debit of 0, so GetJournalLine fills the credit side.
    ''' </summary>
    Private Function GetCreditJournalLine(ByVal TxnValue As Decimal, AccName As String, Memo As String, Entry As IJournalEntryAdd) As IORJournalLine
        Return GetJournalLine(TxnValue, 0, AccName, Memo, Entry)
    End Function

    Private Function GetDebitJournalLine(ByVal TxnValue As Decimal, AccName As String, Memo As String, Entry As IJournalEntryAdd) As IORJournalLine
        Return GetJournalLine(0, TxnValue, AccName, Memo, Entry)
    End Function

    ''' <summary>
    ''' Appends a new line to Entry and fills the side whose value is positive. If both are positive
    ''' the debit side wins, and if neither is, the line is appended with no side filled.
    ''' </summary>
    Private Function GetJournalLine(ByVal CreditValue As Decimal, DebitValue As Decimal, AccName As String, Memo As String, Entry As IJournalEntryAdd) As IORJournalLine

        Dim JournalRet As IORJournalLine = Entry.ORJournalLineList.Append
        If DebitValue > 0 Then
            JournalRet.JournalDebitLine.AccountRef.FullName.SetValue(AccName)
            JournalRet.JournalDebitLine.Amount.SetValue(DebitValue)
            JournalRet.JournalDebitLine.Memo.SetValue(Memo)
        ElseIf CreditValue > 0 Then
            JournalRet.JournalCreditLine.AccountRef.FullName.SetValue(AccName)
            JournalRet.JournalCreditLine.Amount.SetValue(CreditValue)
            JournalRet.JournalCreditLine.Memo.SetValue(Memo)
        End If

        Return Nothing


    End Function
    ''' <summary>
    ''' Posts one adjusting entry with two lines of equal Value: FromAccountName is credited and
    ''' ToAccountName is debited, so the entry balances. For example, Value 250 gives a credit line
    ''' of 250 and a debit line of 250, both carrying this entry's Memo.
    ''' </summary>
    Private Function CreateEntry(FromAccountName As String, ToAccountName As String, refNumber As String, Value As Decimal, EntryDate As Date)
        ClearErrorRecovery()
        Try
            Dim MsgRequest As IMsgSetRequest
            MsgRequest = QbServices.getLatestMsgSetRequest(QBManger)
            MsgRequest.ClearRequests()
            ' roeContinue tells QuickBooks to keep processing the rest of the set after an error.
            ' Here the set holds just this add request.
            MsgRequest.Attributes.OnError = ENRqOnError.roeContinue
            Dim Entry As IJournalEntryAdd = MsgRequest.AppendJournalEntryAddRq
            Entry.TxnDate.SetValue(EntryDate)
            Entry.RefNumber.SetValue(refNumber)
            Entry.IsAdjustment.SetValue(True)
            Dim ji As IORJournalLine = Nothing
            ji = GetCreditJournalLine(Value, FromAccountName, Memo, Entry)
            ji = GetDebitJournalLine(Value, ToAccountName, Memo, Entry)
            ' Clears error recovery again right before sending, so the request is not held back by
            ' recovery state from an earlier call.
            ClearErrorRecovery()
            Dim MsgResponse As IMsgSetResponse = QBManger.DoRequests(MsgRequest)
            If Not MsgResponse.ResponseList Is Nothing Then
                ' A zero status counts as synced. Any other status counts as failed and appends
                ' QuickBooks' message to SyncLog with no separator.
                If MsgResponse.ResponseList.GetAt(0).StatusCode = 0 Then
                    m_SyncedItems += 1
                Else
                    m_FailedItems += 1
                    SyncLog = SyncLog & MsgResponse.ResponseList.GetAt(0).StatusMessage
                End If

            End If

        Catch ex As Exception
            ' Exceptions are logged with their stack trace and not rethrown, and they leave
            ' m_FailedItems unchanged. Callers therefore have to inspect SyncLog to see these
            ' failures.
            SyncLog = SyncLog & ex.Message & " " & ex.StackTrace
        End Try
        Return Nothing
    End Function

    Public Sub SyncQBObject(SM As QBSessionManager, QbSyncObject As IQBBase)
        Dim bNeedToSave As Boolean = IIf(QbSyncObject Is Nothing, False, True)

        Select Case SyncType
            Case SyncType.UpdateDrameLioToQuickBooks
                If Not bNeedToSave Then
                    Exit Sub
                End If
            Case SyncType.UpdateQbToDramelio
                If bNeedToSave Then
                    Exit Sub
                End If
            Case SyncType.UpdateBoth
                If bNeedToSave Then
                    Exit Sub
                End If
            Case SyncType.ViewChangedRecords
                If bNeedToSave Then
                    Exit Sub
                End If
        End Select

    End Sub
    Public Sub SyncMSAccounting() Implements IQBSyncObject.SyncMSAcc, IQBSync.SyncMSAccounting

    End Sub

    ''' <summary>
    ''' Posts this entry to QuickBooks through SM, allowing at most two transaction lines. For
    ''' example, a debit of 100 to "Checking" and a credit of 100 from "Sales" lead to
    ''' CreateEntry("Sales", "Checking", EntryID, TotalCredit, EntryDate).
    ''' </summary>
    Sub SyncQB(SM As QBSessionManager) Implements IQBSyncObject.SyncQB, IQBSync.SyncQB
        QBManger = SM
        If Me.TxnList.Count > 2 Then
            Throw New Exception("Cannot sync multiple transactions ,only 2 transaction at a time is allowed")
        End If

        Dim FromAccName As String = Nothing
        Dim ToAccName As String = Nothing
        Dim Value As Decimal = Me.TotalCredit
        For Each item As Txn In Me.TxnList
            ' The credit line's account becomes FromAccName, which CreateEntry credits. The debit
            ' line's account becomes ToAccName, which CreateEntry debits.
            If item.Debit > 0 Then
                ToAccName = item.AccountName
            End If
            If item.Credit > 0 Then
                FromAccName = item.AccountName
            End If
        Next

        ' If the lines do not give one debit account and one credit account (no lines, one line,
        ' or both lines on the same side), nothing is sent and nothing is logged.
        If Not FromAccName Is Nothing AndAlso Not ToAccName Is Nothing Then
            CreateEntry(FromAccName, ToAccName, EntryID, Me.TotalCredit, EntryDate)
        End If


    End Sub
    Public Sub SyncSAP() Implements IQBSyncObject.SyncSAP, IQBSync.SyncSAP

    End Sub

End Class

End Namespace
