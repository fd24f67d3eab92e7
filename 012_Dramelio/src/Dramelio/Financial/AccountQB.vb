Imports Dramelio.Common
Imports Dramelio.Data.Common
Imports QBFC7Lib
Imports Dramelio.Financial.Accounts
Imports Dramelio.QuickBooks

Namespace Dramelio.Financial
''' <summary>
''' An account that can be created in QuickBooks under its full colon-separated parent path.
''' </summary>
Public Class AccountQB
#Region "Constructor from Base"
    Inherits Accounts.Account
    Implements IQBSync

    Public Sub New(ByVal AccountID As Integer)
        Mybase.new(AccountID)
    End Sub
#End Region

#Region "QuickBooks"
    ''' <summary>
    ''' Opens a session when none is given and never ends it. Errors are recorded in SyncLog instead
    ''' of being raised, so callers must check SyncLog.
    ''' </summary>
    Public Sub SyncQB(ByVal SM As QBSessionManager) Implements IQBSync.SyncQB
        If SM Is Nothing Then
            SM = QbServices.OpenQBSession(SM)
        End If

        Try
            SM.ClearErrorRecovery()
            Dim requestMsgSet As IMsgSetRequest = QbServices.getLatestMsgSetRequest(SM)
            requestMsgSet.ClearRequests()
            ' STEP 0 BUILD PARENT CLASS TREE                
            Dim BasisAccountFullName As String = CType(Me, Interfaces.IBaseAccount).Account.Name

            ' Each ancestor is synced before this account so that its parent exists in QuickBooks
            ' first. Because every ancestor walks its own parents too, higher ancestors are synced
            ' more than once, and the existence check keeps them from being added twice.
            If Me.ParentID > 0 Then
                Dim ParentClassID As Integer = Me.ParentID
                Dim ParentAccount As New AccountQB(ParentID)
                ' The full name is built leaf upward. For example, Rent under Expenses under
                ' Operating gives "Operating:Expenses:Rent".
                BasisAccountFullName = CType(ParentAccount, Interfaces.IBaseAccount).Account.Name & ":" & BasisAccountFullName
                ParentAccount.SyncQB(SM)
                If Not String.IsNullOrEmpty(ParentAccount.SyncLog) Then Throw New Exception(ParentAccount.SyncLog)
                ' The ParentID chain must end at 0, or this loop does not end.
                While ParentAccount.ParentID <> 0
                    ParentAccount = New AccountQB(ParentAccount.ParentID)
                    ParentAccount.SyncQB(SM)
                    If Not String.IsNullOrEmpty(ParentAccount.SyncLog) Then Throw New Exception(ParentAccount.SyncLog)
                    BasisAccountFullName = CType(ParentAccount, Interfaces.IBaseAccount).Account.Name & ":" & BasisAccountFullName
                End While
            End If

            ' If non existent create account
            If Me.QBAccountExist(requestMsgSet, SM, BasisAccountFullName) = False Then
                requestMsgSet.ClearRequests()

                ' Every account added here is an active income account with a zero opening balance
                ' dated today.
                Dim ParentFullName As String = ""
                If Me.ParentID > 0 Then
                    ParentFullName = BasisAccountFullName.Substring(0, BasisAccountFullName.LastIndexOf(":"))
                End If
                QBAddAccount(requestMsgSet, SM, CType(Me, Interfaces.IBaseAccount).Account.Name, ParentFullName, "", 0, Today(), ENAccountType.atIncome)
            End If

        Catch ex As Exception
            Me.SyncLog &= ex.Message & ex.StackTrace
        End Try

    End Sub
    ''' <summary>
    ''' A request set of Nothing returns Nothing, which as a Boolean is False. Only a lookup by full
    ''' name is sent, because QueryType is fixed.
    ''' </summary>
    Public Function QBAccountExist(ByVal requestMsgSet As IMsgSetRequest, ByVal SM As QBSessionManager, ByVal AccountFullName As String) As Boolean
        Dim ba As Interfaces.IBaseAccount = Me
        If requestMsgSet Is Nothing Then
            Return Nothing
        End If
        Try
            SM.ClearErrorRecovery()
            ' The request set is shared with the caller, so earlier requests are cleared before
            ' this query is added.
            requestMsgSet.ClearRequests()
            Dim AccountQuery As IAccountQuery = requestMsgSet.AppendAccountQueryRq()
            AccountQuery.metaData.SetValue(ENmetaData.mdNoMetaData)
            Dim QueryType As String = "FullName"
            Select Case QueryType
                Case "ListID"
                    ' filter = ListID
                    ' put list id in list
                    AccountQuery.ORAccountListQuery.ListIDList.Add(AccountFullName)
                Case "FullName"
                    ' filter = FullName
                    ' put fullname in list
                    AccountQuery.ORAccountListQuery.FullNameList.Add(AccountFullName)
                Case "AccountListFilter"
                    AccountQuery.ORAccountListQuery.AccountListFilter.MaxReturned.SetValue(10)

                    ' NOTE: The AccountListFilter has a Has-A relationship with the ActiveStatus aggregate
                    AccountQuery.ORAccountListQuery.AccountListFilter.ActiveStatus.SetValue(ENActiveStatus.asActiveOnly)
                    ' You only need to specify one parameter for ModifiedDateRangeFilter
                    AccountQuery.ORAccountListQuery.AccountListFilter.FromModifiedDate.SetValue(CDate("2003/12/31 09:35"), False)   ' From Date
                    AccountQuery.ORAccountListQuery.AccountListFilter.ToModifiedDate.SetValue(CDate("2003/12/31 09:35"), False)   ' To Date
                    ' filter = account name
                    ' You only need to specify one parameter for NameFilter 
                    Dim Name As String = "NameFilter"
                    Select Case Name
                        Case "NameFilter"
                            AccountQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
                            AccountQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameFilter.Name.SetValue(ba.Account.Name)
                        Case "NameRangeFilter"
                            AccountQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(ba.Account.Name)
                            AccountQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameRangeFilter.ToName.SetValue(ba.Account.Name)
                    End Select
                    ' Optional: SetAccountTypeList 
                    ' NOTE: The AccountListFilter has a Has-A relationship with the ORNameFilter aggregate
                    AccountQuery.ORAccountListQuery.AccountListFilter.AccountTypeList.Add(ENAccountType.atAccountsPayable)

            End Select
            AccountQuery.IncludeRetElementList.Add("FullName")

            ' Do the request and get the response message set object
            Dim responseMsgSet As IMsgSetResponse = SM.DoRequests(requestMsgSet)
            ' Step E: Interrogate the response message set object for oResponse:
            If responseMsgSet.ResponseList Is Nothing OrElse responseMsgSet.ResponseList.GetAt(0).StatusCode = 1 Then
                ' Status 1 on the first response is the not-found result and counts as "does not exist".
                Return False
            ElseIf responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                Throw New Exception(responseMsgSet.ResponseList.GetAt(0).StatusMessage)
            ElseIf responseMsgSet.ResponseList Is Nothing = False Then
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Sub QBAddAccount(ByVal requestMsgSet As IMsgSetRequest, ByVal sm As QBSessionManager, ByVal AccountName As String, ByVal ParentAccount As String, ByVal AccountDesc As String, ByVal OpenBalance As Decimal, ByVal OpenBalanceDate As Date, ByVal AccountType As ENAccountType)
        ' A request set of Nothing makes this a silent no-op.
        If requestMsgSet Is Nothing Then
            Exit Sub
        End If
        Try
            sm.ClearErrorRecovery()
            ' Clears earlier requests so that only the add request is sent.
            requestMsgSet.ClearRequests()
            Dim AccountAdd As IAccountAdd = requestMsgSet.AppendAccountAddRq()

            ' bstrName (Required)
            AccountAdd.Name.SetValue(AccountName)

            ' bIsActive
            AccountAdd.IsActive.SetValue(True)

            ' bstrFullName of the Parent (Optional)
            If Not ParentAccount Is Nothing AndAlso ParentAccount <> "" Then
                AccountAdd.ParentRef.FullName.SetValue(ParentAccount)
                Dim ParentFirstLetter As String = ParentAccount.Substring(0, Math.Min(2, ParentAccount.Length))
            End If


            ' ENAccountType AccountType (Required)
            AccountAdd.AccountType.SetValue(AccountType)

            ' The account number is the first two characters of the name followed by AccountID.
            ' For example, "Rent" with ID 42 gives "Re42". A name shorter than two characters
            ' uses all of its characters.
            Dim AccountNumber As String = AccountName.Substring(0, Math.Min(2, AccountName.Length)) & Me.AccountID
            ' bstrAccountNumber (Optional)
            AccountAdd.AccountNumber.SetValue(AccountNumber)

            ' bstrDesc (Optional)
            AccountAdd.Desc.SetValue(AccountDesc)

            ' bstrOpenBalance (Optional)
            AccountAdd.OpenBalance.SetValue(OpenBalance)

            ' dtOpenBalanceDate (Optional)
            AccountAdd.OpenBalanceDate.SetValue(OpenBalanceDate)

            AccountAdd.IncludeRetElementList.Add("FullName")

            ' Do the request and get the response message set object
            Dim responseMsgSet As IMsgSetResponse = sm.DoRequests(requestMsgSet)

            ' Step E: Interrogate the response message set object for oResponse:
            If responseMsgSet.ResponseList Is Nothing OrElse responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                Throw New Exception("QuickBooks did not add account " & AccountName)
            ElseIf responseMsgSet.ResponseList Is Nothing = False Then

            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "Synchronization"
    Private m_SyncLog As String
    Private m_SyncType As QuickBooks.SyncType
    Public Property SyncLog() As String
        Get
            Return m_SyncLog
        End Get
        Set(ByVal value As String)
            m_SyncLog = value
        End Set
    End Property
    Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting
    End Sub

    Public Sub SyncSAP() Implements IQBSync.SyncSAP
    End Sub
    Public Property SyncType() As QuickBooks.SyncType
        Get
            Return m_SyncType
        End Get
        Set(ByVal value As QuickBooks.SyncType)
            m_SyncType = value
        End Set
    End Property

#End Region

End Class
End Namespace
