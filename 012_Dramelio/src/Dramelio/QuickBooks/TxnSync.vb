' Builds transaction query and delete requests for an accounting company file through the QBFC
' library, using a session manager supplied at construction. Search criteria are kept as state on
' the instance: callers fill StartDate, EndDate, SearchAccounts, RefNumbers and ListIDs first,
' then call SearchQB with enum selectors that decide which of those values go into the request.
' SearchQB assembles one TransactionQuery, sends it through the stored session and returns the
' first response's detail or throws on a non-zero status. DeleteTxn follows the same
' send-and-check path for a single transaction delete.
Imports QBFC7Lib
Namespace Dramelio.QuickBooks
Public Class TxnSync
    Inherits Dramelio.Financial.Txns.TxnCollection
    Implements IQBSync, IQBSyncObject

    ''' <summary>
    ''' Session used by every request; it is set only by the constructor that takes a session
    ''' manager, so SearchQB and DeleteTxn need an instance built that way.
    ''' </summary>
    Private QBManger As QBSessionManager
    ''' <summary>
    ''' Lower bound for the date range searches; if never set it keeps Date's default value, 1
    ''' January of year 1.
    ''' </summary>
    Private m_StartDate As Date
    Private m_EndDate As Date
    ''' <summary>
    ''' Full names for the entity, account, item or class criteria, not only accounts; SearchQB
    ''' reads it whenever a name-based criteria type is chosen.
    ''' </summary>
    Private m_SearchAccountID As ArrayList = New ArrayList
    ''' <summary>
    ''' Reference numbers read by SearchQB; how many entries count depends on the ref-number search
    ''' type.
    ''' </summary>
    Private m_RefNumbers As ArrayList = New ArrayList
    ''' <summary>
    ''' Serves two roles: the transaction IDs for a TxnIDList search, and the list IDs for the
    ''' ListID-based criteria of a filtered search.
    ''' </summary>
    Private m_ListID As ArrayList = New ArrayList

    ''' <summary>
    ''' Chooses which sub-filter of the transaction filter receives the criteria lists; only one is
    ''' applied per search.
    ''' </summary>
    Public Enum QBTxnSearchObjectType
        EntityTypeFilter
        AccountTypeFilter
        ItemTypeFilter
        ClassRef
    End Enum

    ''' <summary>
    ''' TxnIDList searches by transaction ID alone and skips every other selector; TransactionFilter
    ''' uses all the other selectors and MaxReturn.
    ''' </summary>
    Public Enum QBTxnSearchType
        TxnIDList
        TransactionFilter
    End Enum

    ''' <summary>
    ''' The two range options use StartDate and EndDate; the two macro options always send the
    ''' all-dates macro and ignore both dates.
    ''' </summary>
    Public Enum QBTxnDateSearchType
        ModifiedDateRange
        ModifiedDateMacro
        TxnDateRange
        TxnDateMacro
    End Enum

    ''' <summary>
    ''' Name-based options read SearchAccounts and ID-based options read ListIDs; the WithChildren
    ''' options also match child records of the given one.
    ''' </summary>
    Public Enum QBTxnSearchCritriaType
        ListIDList
        FullNameList
        ListIDWithChildren
        FullNameWithChildren
    End Enum

    ''' <summary>
    ''' Chooses how RefNumbers becomes a reference-number filter: as a whole list, as a
    ''' case-sensitive list, as a starts-with match on the first entry, or as a range from the first
    ''' two entries.
    ''' </summary>
    Public Enum QBTxnRefNumberSearchType
        RefNumberList
        RefNumberCaseSensitiveList
        RefNumberFilter
        RefNumberRangeFilter
    End Enum

    Public Property SyncLog() As String Implements IQBSyncObject.SyncLog
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property
    Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting

    End Sub

    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            m_StartDate = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As Date)
            m_EndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list rather than a copy, so callers may add names directly; assigning
    ''' Nothing makes SearchQB throw when it reads Count.
    ''' </summary>
    Public Property SearchAccounts() As ArrayList
        Get
            Return Me.m_SearchAccountID
        End Get
        Set(ByVal value As ArrayList)
            m_SearchAccountID = value
        End Set
    End Property

    Public Property RefNumbers() As ArrayList
        Get
            Return Me.m_RefNumbers
        End Get
        Set(ByVal value As ArrayList)
            m_RefNumbers = value
        End Set
    End Property

    ''' <summary>
    ''' Same live-list behaviour as SearchAccounts; this list is read both as transaction IDs and as
    ''' list IDs depending on the search selectors.
    ''' </summary>
    Public Property ListIDs() As ArrayList
        Get
            Return Me.m_ListID
        End Get
        Set(ByVal value As ArrayList)
            Me.m_ListID = value
        End Set
    End Property

    ''' <summary>
    ''' Deletes one transaction of the given delete type and returns True on success; a non-zero
    ''' status on the first response becomes an exception carrying the status message, so False is
    ''' never returned.
    ''' </summary>
    Public Function DeleteTxn(ByVal txnID As String, ByVal type As ENTxnDelType) As Boolean
        Dim qbMSgSet As IMsgSetRequest = Common.QbServices.getLatestMsgSetRequest(QBManger)
        ' Clears any requests already queued on the message set so that only this delete is sent
        ' and the first response is the delete's response.
        qbMSgSet.ClearRequests()
        Dim del As ITxnDel = qbMSgSet.AppendTxnDelRq()
        del.TxnDelType.SetValue(type)
        del.TxnID.SetValue(txnID)
        Try
            Dim msgSetResponse As IMsgSetResponse = QBManger.DoRequests(qbMSgSet)
            ' Only the first response is checked, which matches the single request appended above.
            If msgSetResponse.ResponseList.GetAt(0).StatusCode <> 0 Then
                Throw New Exception(msgSetResponse.ResponseList.GetAt(0).StatusMessage)
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Builds one transaction query from the selectors and the stored criteria, sends it, and
    ''' returns the first response's detail as the transaction list. Status 1 becomes a "No Matches"
    ''' exception, other non-zero codes throw the status message, and Nothing is returned only when
    ''' the response list itself is Nothing.
    ''' </summary>
    Public Function SearchQB(ByVal sType As QBTxnSearchType, ByVal objType As QBTxnSearchObjectType, ByVal CritType As QBTxnSearchCritriaType, ByVal refNoTpe As QBTxnRefNumberSearchType, ByVal dtType As QBTxnDateSearchType, ByVal accTypeFilter As ENAccountTypeFilter, ByVal MaxReturn As Integer) As ITransactionRetList
        Dim qbMsgSet As IMsgSetRequest = Common.QbServices.getLatestMsgSetRequest(QBManger)
        Dim TxnQuery As ITransactionQuery = qbMsgSet.AppendTransactionQueryRq

        Select Case sType
            Case QBTxnSearchType.TxnIDList
                ' Every entry of ListIDs is sent as a transaction ID; MaxReturn, the dates and the
                ' other selectors have no effect in this branch.
                For i As Integer = 0 To ListIDs.Count - 1
                    TxnQuery.ORTransactionQuery.TxnIDList.Add(ListIDs(i))
                Next
            Case QBTxnSearchType.TransactionFilter
                ' Zero or a negative value leaves MaxReturned unset instead of sending a limit.
                If MaxReturn > 0 Then
                    TxnQuery.ORTransactionQuery.TransactionFilter.MaxReturned.SetValue(MaxReturn)
                End If
                Select Case refNoTpe
                    Case QBTxnRefNumberSearchType.RefNumberList
                        For i As Integer = 0 To RefNumbers.Count - 1
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberList.Add(RefNumbers(i))
                        Next
                    Case QBTxnRefNumberSearchType.RefNumberCaseSensitiveList
                        For i As Integer = 0 To RefNumbers.Count - 1
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberCaseSensitiveList.Add(RefNumbers(i))
                        Next
                    Case QBTxnRefNumberSearchType.RefNumberFilter
                        ' Only the first reference number is used, matched by starts-with; for
                        ' example, RefNumbers = {"10", "20"} sends a starts-with filter on "10",
                        ' and an empty list sends no reference filter.
                        If RefNumbers.Count > 0 Then
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberFilter.RefNumber.SetValue(RefNumbers(0))
                        End If
                    Case QBTxnRefNumberSearchType.RefNumberRangeFilter
                        ' With fewer than two entries no range is sent; with more than two,
                        ' entries after the first two are ignored, so {"100", "150", "900"} gives
                        ' the range 100 to 150.
                        If RefNumbers.Count >= 2 Then
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberRangeFilter.FromRefNumber.SetValue(RefNumbers(0))
                            TxnQuery.ORTransactionQuery.TransactionFilter.ORTransactionRefNumberFilter.RefNumberRangeFilter.ToRefNumber.SetValue(RefNumbers(1))
                        End If
                End Select
                Select Case dtType
                    Case QBTxnDateSearchType.ModifiedDateRange
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionModifiedDateRangeFilter.ORTransactionModifiedDateRangeFilter.ModifiedDateRange.FromModifiedDate.SetValue(StartDate, False)
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionModifiedDateRangeFilter.ORTransactionModifiedDateRangeFilter.ModifiedDateRange.ToModifiedDate.SetValue(EndDate, False)
                    Case QBTxnDateSearchType.ModifiedDateMacro
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionModifiedDateRangeFilter.ORTransactionModifiedDateRangeFilter.DateMacro.SetValue(ENDateMacro.dmAll)
                    Case QBTxnDateSearchType.TxnDateRange
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionDateRangeFilter.ORTransactionDateRangeFilter.TxnDateRange.FromTxnDate.SetValue(StartDate)
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionDateRangeFilter.ORTransactionDateRangeFilter.TxnDateRange.ToTxnDate.SetValue(EndDate)
                    Case QBTxnDateSearchType.TxnDateMacro
                        TxnQuery.ORTransactionQuery.TransactionFilter.TransactionDateRangeFilter.ORTransactionDateRangeFilter.DateMacro.SetValue(ENDateMacro.dmAll)
                End Select
                ' Each branch writes to a different sub-filter, and the criteria list it reads is
                ' chosen by CritType.
                Select Case objType
                    Case QBTxnSearchObjectType.EntityTypeFilter
                        'Filter by the Customer Range filter
                        Dim isNameCrit As Boolean = (CritType = QBTxnSearchCritriaType.FullNameList OrElse CritType = QBTxnSearchCritriaType.FullNameWithChildren)
                        ' Example: CritType is ListIDList and ListIDs is empty, so isNameCrit is
                        ' False and the count is 0, giving a customer type filter with no IDs;
                        ' with one list ID the type filter is skipped and the ID is sent instead.
                        If (isNameCrit AndAlso SearchAccounts.Count = 0) OrElse (Not isNameCrit AndAlso ListIDs.Count = 0) Then
                            TxnQuery.ORTransactionQuery.TransactionFilter.TransactionEntityFilter.ORTransactionEntityFilter.EntityTypeFilter.SetValue(ENEntityTypeFilter.etfCustomer)
                        End If
                        Select Case CritType
                            Case QBTxnSearchCritriaType.ListIDList
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionEntityFilter.ORTransactionEntityFilter.ListIDList.Add(CType(ListIDs(i), String))
                                Next
                            Case QBTxnSearchCritriaType.FullNameList
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionEntityFilter.ORTransactionEntityFilter.FullNameList.Add(CType(SearchAccounts(i), String))
                                Next
                            Case QBTxnSearchCritriaType.ListIDWithChildren
                                For i As Integer = 0 To ListIDs.Count - 1
                                    ' SetValue replaces the previous value on each pass, so only
                                    ' the last list ID is sent; the same holds for every
                                    ' WithChildren loop below.
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionEntityFilter.ORTransactionEntityFilter.ListIDWithChildren.SetValue(CType(ListIDs(i), String))
                                Next
                            Case QBTxnSearchCritriaType.FullNameWithChildren
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionEntityFilter.ORTransactionEntityFilter.FullNameWithChildren.SetValue(CType(SearchAccounts(i), String))
                                Next
                        End Select
                    Case QBTxnSearchObjectType.AccountTypeFilter

                        ' The other-income-or-expense value leaves the account type unset, so only
                        ' the name or ID criteria restrict accounts; any other value is sent as
                        ' the account type alongside those criteria.
                        If accTypeFilter <> ENAccountTypeFilter.atfOtherIncomeOrExpense Then
                            TxnQuery.ORTransactionQuery.TransactionFilter.TransactionAccountFilter.ORTransactionAccountFilter.AccountTypeFilter.SetValue(accTypeFilter)
                        End If
                        Select Case CritType
                            Case QBTxnSearchCritriaType.FullNameList
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionAccountFilter.ORTransactionAccountFilter.FullNameList.Add(CType(SearchAccounts(i), String))
                                Next
                            Case QBTxnSearchCritriaType.FullNameWithChildren
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionAccountFilter.ORTransactionAccountFilter.FullNameWithChildren.SetValue(CType(SearchAccounts(i), String))
                                Next
                            Case QBTxnSearchCritriaType.ListIDList
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionAccountFilter.ORTransactionAccountFilter.ListIDList.Add(CType(ListIDs(i), String))
                                Next
                            Case QBTxnSearchCritriaType.ListIDWithChildren
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionAccountFilter.ORTransactionAccountFilter.ListIDWithChildren.SetValue(CType(ListIDs(i), String))
                                Next
                        End Select
                    Case QBTxnSearchObjectType.ItemTypeFilter
                        ' Item searches exclude fixed-asset items when the list chosen by CritType is empty.
                        Dim isNameCrit As Boolean = (CritType = QBTxnSearchCritriaType.FullNameList OrElse CritType = QBTxnSearchCritriaType.FullNameWithChildren)
                        ' Same empty-list check as the entity branch; for example,
                        ' FullNameWithChildren with an empty SearchAccounts sends only the
                        ' fixed-asset exclusion.
                        If (isNameCrit AndAlso SearchAccounts.Count = 0) OrElse (Not isNameCrit AndAlso ListIDs.Count = 0) Then
                            TxnQuery.ORTransactionQuery.TransactionFilter.TransactionItemFilter.ORTransactionItemFilter.ItemTypeFilter.SetValue(ENItemTypeFilter.itfAllExceptFixedAsset)
                        End If
                        Select Case CritType
                            Case QBTxnSearchCritriaType.FullNameList
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionItemFilter.ORTransactionItemFilter.FullNameList.Add(SearchAccounts(i))
                                Next
                            Case QBTxnSearchCritriaType.FullNameWithChildren
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionItemFilter.ORTransactionItemFilter.FullNameWithChildren.SetValue(SearchAccounts(i))
                                Next
                            Case QBTxnSearchCritriaType.ListIDList
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionItemFilter.ORTransactionItemFilter.ListIDList.Add(ListIDs(i))
                                Next
                            Case QBTxnSearchCritriaType.ListIDWithChildren
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionItemFilter.ORTransactionItemFilter.ListIDWithChildren.SetValue(ListIDs(i))
                                Next
                        End Select
                    ' Unlike the entity and item branches, a class search has no fallback type
                    ' filter, so an empty list adds no class criteria.
                    Case QBTxnSearchObjectType.ClassRef
                        Select Case CritType
                            Case QBTxnSearchCritriaType.FullNameList
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionClassFilter.ORTransactionClassFilter.FullNameList.Add(CType(SearchAccounts(i), String))
                                Next
                            Case QBTxnSearchCritriaType.FullNameWithChildren
                                For i As Integer = 0 To SearchAccounts.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionClassFilter.ORTransactionClassFilter.FullNameWithChildren.SetValue(CType(SearchAccounts(i), String))
                                Next
                            Case QBTxnSearchCritriaType.ListIDList
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionClassFilter.ORTransactionClassFilter.ListIDList.Add(CType(ListIDs(i), String))
                                Next

                            Case QBTxnSearchCritriaType.ListIDWithChildren
                                For i As Integer = 0 To ListIDs.Count - 1
                                    TxnQuery.ORTransactionQuery.TransactionFilter.TransactionClassFilter.ORTransactionClassFilter.ListIDWithChildren.SetValue(CType(ListIDs(i), String))
                                Next

                        End Select
                End Select
                ' These four settings are applied to every filtered search: all transaction types,
                ' full detail, and both posting and paid states, so only the criteria set above
                ' narrow the results.
                TxnQuery.ORTransactionQuery.TransactionFilter.TransactionTypeFilter.TxnTypeFilterList.Add(ENTxnTypeFilter.ttfAll)
                TxnQuery.ORTransactionQuery.TransactionFilter.TransactionDetailLevelFilter.SetValue(ENTransactionDetailLevelFilter.tdlfAll)
                TxnQuery.ORTransactionQuery.TransactionFilter.TransactionPostingStatusFilter.SetValue(ENTransactionPostingStatusFilter.tpsfEither)
                TxnQuery.ORTransactionQuery.TransactionFilter.TransactionPaidStatusFilter.SetValue(ENTransactionPaidStatusFilter.tpsffEither)
        End Select
        Try
            ' Sends through the stored session; without a session from the constructor this call
            ' cannot be made.
            Dim msgSetResponse As IMsgSetResponse = QBManger.DoRequests(qbMsgSet)
            If msgSetResponse.ResponseList IsNot Nothing Then

                If msgSetResponse.ResponseList.GetAt(0).StatusCode <> 0 Then
                    ' Status 1 is reported with its own fixed message; every other non-zero code
                    ' passes the library's status message through.
                    Select Case msgSetResponse.ResponseList.GetAt(0).StatusCode
                        Case 1
                            Throw New Exception("No Matches")
                        Case Else
                            Throw New Exception(msgSetResponse.ResponseList.GetAt(0).StatusMessage)
                    End Select
                End If
                ' The detail is returned as the transaction list type declared by this method.
                Return msgSetResponse.ResponseList.GetAt(0).Detail
            End If
        Catch ex As Exception
            Throw
        End Try
        Return Nothing
    End Function


    Public Sub SyncQB(ByVal SM As QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB

    End Sub

    Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP

    End Sub

    Public Property SyncType() As SyncType Implements IQBSyncObject.SyncType
        Get

        End Get
        Set(ByVal value As SyncType)

        End Set
    End Property

    Public ReadOnly Property FailedItems() As Integer Implements IQBSyncObject.FailedItems
        Get

        End Get
    End Property

    Public ReadOnly Property SyncedItems() As Integer Implements IQBSyncObject.SyncedItems
        Get

        End Get

    End Property

    Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished

    Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem

    Public Sub SyncMSAcc() Implements IQBSyncObject.SyncMSAcc

    End Sub

    Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart

  ''' <summary>
  ''' The only way to supply the session that SearchQB and DeleteTxn send their requests through.
  ''' </summary>
  Sub New(ByVal Sm As QBSessionManager)
    MyBase.New()
    QBManger = Sm
  End Sub
#Region "Sync"
  ''' <summary>
  ''' Leaves the session unset, so an instance built here can hold criteria and collection data but
  ''' cannot send requests.
  ''' </summary>
  Public Sub New()
        MyBase.New()

    End Sub

#End Region
End Class

End Namespace
