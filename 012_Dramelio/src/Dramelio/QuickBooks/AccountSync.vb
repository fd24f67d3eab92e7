' Pushes the application's chart of accounts into QuickBooks through a QBFC session, and can read
' QuickBooks accounts back into the database. SyncQB drives a run: it stores the session manager,
' loads the database accounts from Accountant.GetUnSynced, and fetches the whole QuickBooks
' account list once into QBAcc. It then passes each database account through SyncDBObject, which
' looks the account up by name in that list and, under DBMaster, sends an AccountAdd request for a
' missing one. The session manager, the cached list, the current account and the counters and log
' are fields shared by every method, so SyncQB must run first.
Imports QBFC7Lib
Imports Dramelio.Financial.Accounts
Imports Dramelio.Interfaces
Namespace Dramelio.QuickBooks
Public Class AccountSync
    Inherits AccountCollection
    Implements IQBSync, IQBSyncObject
    ''' <summary>
    ''' Set only by SyncQB; AddQBObject and ClearErrorRecovery use it, so they need SyncQB to have
    ''' run first.
    ''' </summary>
    Private QBManger As QBSessionManager
    ''' <summary>
    ''' QuickBooks account list fetched once per SyncQB run and not refreshed after adds;
    ''' QBCheckExist searches it.
    ''' </summary>
    Private QBAcc As IAccountRetList
    ''' <summary>
    ''' The account QBCheckExist compares against; SyncDBObject must assign it before each lookup.
    ''' </summary>
    Private CrAcc As IFinancialAccount
    Private DBAcc As AccountCollection
    ''' <summary>
    ''' Success and failure tallies accumulate across a run, and they are never reset inside this
    ''' class.
    ''' </summary>
    Private m_SyncedItems As Integer = 0
    Private m_FailedItems As Integer = 0
    Private m_SyncType As SyncType
    Private m_SyncLog As String

    ''' <summary>
    ''' Sends a single AccountQuery with no filters, so the result holds every account the company
    ''' file returns.
    ''' </summary>
    Public Function GetQbObjects(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.IAccountRetList
        Dim msgSetRequest As IMsgSetRequest = Common.QbServices.getLatestMsgSetRequest(Sm)
        ClearErrorRecovery()
        msgSetRequest.ClearRequests()
        Dim AccQO As IAccountQuery = msgSetRequest.AppendAccountQueryRq()
        Dim msgSetResponse As IMsgSetResponse = Sm.DoRequests(msgSetRequest)
        Dim ResList As IResponseList = msgSetResponse.ResponseList
        If Not ResList Is Nothing Then
            If ResList.Count > 0 Then
                ' Only the first response is examined. A nonzero status or an empty list yields
                ' Nothing, and callers read that as "no QuickBooks accounts".
                If ResList.GetAt(0).StatusCode = 0 Then
                    Dim response As IResponse = ResList.GetAt(0)
                    Return response.Detail
                End If
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Linear search of the cached list by the short Name rather than FullName, so the first entry
    ''' with a matching leaf name wins. For example, "Gas" under two different parents matches
    ''' whichever comes first.
    ''' </summary>
    Public Function QBCheckExist(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.IAccountRet
        If QBAcc Is Nothing Then Return Nothing
        For i As Integer = 0 To QBAcc.Count - 1
            Dim APtmp As IAccountRet = QBAcc.GetAt(i)
            If CrAcc.Account.Name = APtmp.Name.GetValue Then Return APtmp
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Every exception is swallowed, so a failed recovery clear (or a manager that is not yet set)
    ''' never stops the request that follows.
    ''' </summary>
    Private Sub ClearErrorRecovery()
        Try
            QBManger.ClearErrorRecovery()

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Copies one QuickBooks account into a database account, creating a new Account when none is
    ''' passed. Errors are appended to SyncLog but do not touch the failure counter. The return
    ''' value is always Nothing.
    ''' </summary>
    Public Function UpdateDB(ByVal QbObject As QBFC7Lib.IAccountRet, ByVal SyncObject As IFinancialAccount) As Object
        If QbObject Is Nothing Then Return Nothing
        Try
            If SyncObject Is Nothing Then SyncObject = New Account
            SyncObject.Account.Name = QbObject.Name.GetValue
            ' FullName, when present, overwrites the short Name just set. A sub-account "Gas"
            ' under "Utilities" is therefore stored as "Utilities:Gas".
            If QbObject.FullName.GetValue IsNot Nothing Then
                SyncObject.Account.Name = QbObject.FullName.GetValue.ToString
            End If
            If QbObject.AccountNumber IsNot Nothing Then SyncObject.AccountNumber = QbObject.AccountNumber.GetValue
            SyncObject.Active = QbObject.IsActive.GetValue
            SyncObject.Save()
        Catch ex As Exception
            SyncLog &= ex.Message & " " & ex.StackTrace
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Decides which branch SyncDBObject and SyncQBObject take, and whether SyncQB goes on to the
    ''' QuickBooks pass.
    ''' </summary>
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

    ''' <summary>
    ''' Messages are concatenated with no separator between entries.
    ''' </summary>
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

    Public Function UpdateQB(ByVal QbObject As QBFC7Lib.IAccountRet, ByVal Acc As IFinancialAccount) As Object
        If QbObject Is Nothing Or Acc Is Nothing Then Return Nothing
        Try


        Catch ex As Exception
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Builds and sends one AccountAdd request for a database account. It counts one success or one
    ''' failure from the first response, or one failure if an exception is thrown.
    ''' </summary>
    Private Function AddQBObject(ByVal DbAccount As IFinancialAccount) As Object
        If DbAccount Is Nothing Then Return Nothing
        Dim AccPrefix As String
        Dim msgSetRequest As IMsgSetRequest = Common.QbServices.getLatestMsgSetRequest(QBManger)
        ClearErrorRecovery()
        msgSetRequest.ClearRequests()
        If msgSetRequest Is Nothing Then Return Nothing
        Try
            Dim AccAdd As IAccountAdd = msgSetRequest.AppendAccountAddRq()

            AccAdd.Name.SetValue(DbAccount.Account.Name)
            AccAdd.IsActive.SetValue(True)
            ' A parent is synced first so that it exists in QuickBooks before the child names it
            ' in ParentRef. This recursion climbs the whole ancestor chain, and it reassigns CrAcc
            ' to each parent on the way.
            If DbAccount.ParentID > 0 Then
                Dim Parent As IFinancialAccount = New Account(DbAccount.ParentID)
                SyncDBObject(QBManger, Parent)
                ' The child takes its parent's chart type, replacing its own, before the type
                ' mapping below.
                DbAccount.ChartAccountType = Parent.ChartAccountType
                AccAdd.ParentRef.FullName.SetValue(Parent.Account.Name)
                AccPrefix = Left(Parent.Account.AccountID.ToString, 2)
            End If

            ' Maps local chart types onto QBFC account types; several local types share one
            ' QuickBooks type. A type not listed here leaves AccountType unset on the request.
            Select Case DbAccount.ChartAccountType
                Case ChartAccountType.Non_Current_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atFixedAsset)
                Case ChartAccountType.Bank
                    AccAdd.AccountType.SetValue(ENAccountType.atBank)
                Case ChartAccountType.Current_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentAsset)
                Case ChartAccountType.Cash
                    AccAdd.AccountType.SetValue(ENAccountType.atBank)
                Case ChartAccountType.Credit_Card
                    AccAdd.AccountType.SetValue(ENAccountType.atCreditCard)
                Case ChartAccountType.Current_Liability
                    AccAdd.AccountType.SetValue(ENAccountType.atCreditCard)
                Case ChartAccountType.Other_Non_Current_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentAsset)
                Case ChartAccountType.Other_Current_Liability
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentLiability)
                Case ChartAccountType.Equity
                    AccAdd.AccountType.SetValue(ENAccountType.atEquity)
                Case ChartAccountType.Expense
                    AccAdd.AccountType.SetValue(ENAccountType.atExpense)
                Case ChartAccountType.Fixed_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atFixedAsset)
                Case ChartAccountType.Cost_Of_Goods_Sold
                    AccAdd.AccountType.SetValue(ENAccountType.atCostOfGoodsSold)
                Case ChartAccountType.Income
                    AccAdd.AccountType.SetValue(ENAccountType.atIncome)
                Case ChartAccountType.Revenue
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherIncome)
                Case ChartAccountType.Other_Receivable
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentAsset)
                Case ChartAccountType.Long_Term_Liabilty
                    AccAdd.AccountType.SetValue(ENAccountType.atLongTermLiability)
                Case ChartAccountType.Other_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherAsset)
                Case ChartAccountType.Other_Current_Asset
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentAsset)
                Case ChartAccountType.Other_Expense
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherExpense)
                Case ChartAccountType.Other_Income
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherIncome)
                Case ChartAccountType.Accounts_Payable
                    AccAdd.AccountType.SetValue(ENAccountType.atAccountsPayable)
                Case ChartAccountType.Accrued_Liability
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherCurrentLiability)
                Case ChartAccountType.Accounts_Receivable
                    AccAdd.AccountType.SetValue(ENAccountType.atAccountsReceivable)
                Case ChartAccountType.Non_Posting
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherIncome)
                Case ChartAccountType.Capital
                    AccAdd.AccountType.SetValue(ENAccountType.atOtherIncome)
            End Select
            If DbAccount.AccountNumber.Length > 0 Then
                ' Takes the first two characters of the database number plus the AccountID. For
                ' number "4010" and ID 57, this gives "4057"; a number of one character is kept
                ' whole.
                AccPrefix = Left(DbAccount.AccountNumber, 2) & CStr(DbAccount.Account.AccountID)
                AccAdd.AccountNumber.SetValue(AccPrefix)
            End If
            ' The opening balance is always dated with the day the sync runs.
            AccAdd.OpenBalance.SetValue(DbAccount.Account.OpenBalance)
            AccAdd.OpenBalanceDate.SetValue(Today)
            ' Limits the returned account record to its FullName field.
            AccAdd.IncludeRetElementList.Add("FullName")

            Dim msgSetResponse As IMsgSetResponse = QBManger.DoRequests(msgSetRequest)
            Dim ResList As IResponseList = msgSetResponse.ResponseList
            Dim qbAccount As IAccountRet
            If Not ResList Is Nothing Then
                If ResList.GetAt(0).StatusCode = 0 Then
                    m_SyncedItems += 1
                Else
                    ' The QuickBooks status text is appended directly to the log.
                    SyncLog &= ResList.GetAt(0).StatusMessage
                    m_FailedItems += 1
                End If
                If Not ResList.GetAt(0).Detail Is Nothing Then qbAccount = ResList.GetAt(0).Detail
            End If
        Catch ex As Exception
            SyncLog &= ex.Message & " " & ex.StackTrace
            m_FailedItems += 1
        End Try

        Return Nothing
    End Function


    ''' <summary>
    ''' Creates a new database account for every entry in the list via UpdateDB. It does not check
    ''' whether a matching database account already exists.
    ''' </summary>
    Public Function AddDBObject(ByVal QbObject As QBFC7Lib.IAccountRetList) As Object
        If QbObject Is Nothing Then Return Nothing
        For i As Integer = 0 To QbObject.Count - 1
            UpdateDB(QbObject.GetAt(i), Nothing)
        Next
        Return Nothing
    End Function


    ''' <summary>
    ''' Resolves whether the account is already in QuickBooks, acts on that according to SyncType,
    ''' and then always saves the account. The save happens even when an add failed or no action was
    ''' taken.
    ''' </summary>
    Private Sub SyncDBObject(ByVal SM As QBSessionManager, ByVal Acc As IFinancialAccount)
        CrAcc = Acc
        Dim QbObject As IAccountRet = QBCheckExist(SM)
        ' Presence is decided from the cached list, not from a fresh query.
        Dim inQB As Boolean = IIf(QbObject Is Nothing, False, True)
        Select Case SyncType
            Case SyncType.DBMaster
                If inQB = False Then
                    AddQBObject(Acc)
                Else
                End If
            Case SyncType.QBMaster
                If inQB Then
                Else
                End If
            Case SyncType.Updated_Item
                If inQB Then
                Else
                End If
            Case SyncType.DuplicateCheck
                If inQB Then
                Else
                End If
        End Select
        Acc.Save()
    End Sub


    ''' <summary>
    ''' Branches on SyncType and on whether a QuickBooks object was passed.
    ''' </summary>
    Public Sub SyncQBObject(ByVal SM As QBSessionManager, ByVal QbSyncObject As IQBBase)
        Dim hasQbObject As Boolean = IIf(QbSyncObject Is Nothing, False, True)
        Select Case SyncType
            Case SyncType.DBMaster
                If Not hasQbObject Then
                Else
                End If
            Case SyncType.QBMaster
                If hasQbObject Then
                Else
                End If
            Case SyncType.Updated_Item
                If hasQbObject Then
                Else
                End If
            Case SyncType.DuplicateCheck
                If hasQbObject Then
                Else
                End If
        End Select
    End Sub

    Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc
    End Sub

    ''' <summary>
    ''' Runs the whole sync. Setting QBManger before GetQbObjects lets ClearErrorRecovery use the
    ''' session.
    ''' </summary>
    Public Sub SyncQB(ByVal SM As QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
        DBAcc = Accountant.GetUnSynced
        QBManger = SM
        QBAcc = GetQbObjects(SM)
        For Each SysAcc As ISystemAccount In DBAcc
            SyncDBObject(SM, SysAcc)
            ' Progress counts database accounts first, then QuickBooks accounts. With 3 database
            ' and 5 QuickBooks accounts, the database items report positions 0–2 of 8. IndexOf
            ' returns the first matching position.
            RaiseEvent SyncingItem(SysAcc, DBAcc.IndexOf(SysAcc), DBAcc.Count + If(QBAcc Is Nothing, 0, QBAcc.Count), "Syncing Accounts")
        Next
        ' DBMaster ends the run after the database pass. Progress events then stop short of the
        ' total whenever QuickBooks returned accounts.
        If SyncType = SyncType.DBMaster Then Return
        If QBAcc IsNot Nothing Then

            For i As Integer = 0 To QBAcc.Count - 1
                SyncQBObject(SM, QBAcc.GetAt(i))
                ' QuickBooks items continue the numbering after the database items; in the example
                ' above they report 3–7 of 8.
                RaiseEvent SyncingItem(QBAcc.GetAt(i), DBAcc.Count + i, DBAcc.Count + QBAcc.Count, "Syncing Accounts (QB)")
            Next
        End If
    End Sub

    Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP
    End Sub

End Class
End Namespace
