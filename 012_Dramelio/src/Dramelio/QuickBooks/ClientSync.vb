' Synchronizes client records between the application's database and QuickBooks through a QBFC
' session manager, matching records by name. SyncQB is the entry point: it loads the unsynced
' clients into this collection, opens a session if none is given and caches QuickBooks' customer
' list. It then runs an import pass, an export pass, or both, depending on SyncType. The import
' pass goes through SyncClient into UpdateDB or AddDbObject, and the export pass goes through
' QBCheckExist into AddQbObject or UpdateQB. Progress is reported through the SyncStart,
' SyncingItem and SyncFinished events, and errors and QuickBooks status messages are appended to
' SyncLog.
Imports Dramelio.Clients
Imports Dramelio.Common
Imports Dramelio.Data

Namespace Dramelio.QuickBooks

Public Class ClientSync
    Inherits ClientCollection
    Implements IQBSync
    Implements IQBSyncObject

    ''' <summary>
    ''' Session used by every request this class sends. SyncQB assigns it, and AddQbObject, UpdateQB
    ''' and SyncClient read it, so one of these must have set it before any of those methods is
    ''' called.
    ''' </summary>
    Private QBManger As QBFC7Lib.QBSessionManager
    ''' <summary>
    ''' Customer list cached at the start of SyncQB. QBCheckExist searches only this cache, so
    ''' customers added to QuickBooks later in the same run are not in it.
    ''' </summary>
    Private QBClients As QBFC7Lib.ICustomerRetList
    Private m_SyncLog As String
    Private m_SyncType As SyncType
    'Current client
    Dim crClient As Client
    ''' <summary>
    ''' Shared by every instance, so setting it on one instance stops the loops of any sync in
    ''' progress. SyncQB sets it back to False only after a run that ends without an exception.
    ''' </summary>
    Public Shared CancelReq As Boolean = False

    ''' <summary>
    ''' Cleared at the start of each SyncQB run, then filled with the full name of each QuickBooks
    ''' customer the import pass visits.
    ''' </summary>
    Public LstObjects As New ArrayList()

#Region "Events"
    'Live Sync Event
    Public Event SyncStart(ByVal sender As Object, ByVal SyncCount As Integer) Implements IQBSyncObject.SyncStart
    Public Event SyncingItem(ByVal sender As Object, ByVal CurrentPos As Integer, ByVal TotalCount As Integer, ByVal CustomMsg As String) Implements IQBSyncObject.SyncingItem
    Public Event SyncFinished(ByVal sender As Object) Implements IQBSyncObject.SyncFinished
#End Region

#Region "Properties"
    Private m_SyncedItems As Integer = 0
    Private m_FailedItems As Integer = 0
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
    ''' The code here only appends to this text and never clears it; callers can reset it through
    ''' the setter.
    ''' </summary>
    Public Property SyncLog As String Implements IQBSyncObject.SyncLog
        Set(ByVal value As String)
            m_SyncLog = value
        End Set
        Get
            Return m_SyncLog
        End Get
    End Property

    ''' <summary>
    ''' Chooses the direction of work in SyncQB, SyncClient and SyncDBObject.
    ''' </summary>
    Public Property SyncType As SyncType Implements IQBSyncObject.SyncType
        Set(ByVal value As SyncType)
            m_SyncType = value
        End Set
        Get
            Return m_SyncType
        End Get
    End Property

#End Region

#Region "Interface Implemintation"

#Region "IQBSync"
    ''' <summary>
    ''' Returns at once; the member exists to satisfy both interfaces.
    ''' </summary>
    Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc
        Exit Sub
    End Sub

    Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds one customer query limited to modification dates from 1980 up to now and returns the
    ''' customer list from the first response. If no session has been stored yet, it opens one into
    ''' the field first.
    ''' </summary>
    Function GetQbObjects(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.ICustomerRetList
        If QBManger Is Nothing Then
            QbServices.OpenQBSession(QBManger)
        End If
        Dim bResponseWindowOpen As Boolean
        bResponseWindowOpen = True
        Dim requestMsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
        ' With roeStop, QuickBooks stops at the first failing request in the set; this set holds
        ' just the one query.
        requestMsgSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeStop
        Dim customerQuery As QBFC7Lib.ICustomerQuery = requestMsgSet.AppendCustomerQueryRq()
        Dim customerResponse As QBFC7Lib.IResponse
        Dim responseMsgSet As QBFC7Lib.IMsgSetResponse
        Dim reqid As String = Guid.NewGuid.ToString()
        customerQuery.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue("01/01/1980", True)
        customerQuery.ORCustomerListQuery.CustomerListFilter.ToModifiedDate.SetValue(Now, False)
        responseMsgSet = QBManger.DoRequests(requestMsgSet)
        ' Only one query was appended, so only the first response is read.
        customerResponse = responseMsgSet.ResponseList.GetAt(0)
        Return DirectCast(customerResponse.Detail, QBFC7Lib.ICustomerRetList)
    End Function

    ''' <summary>
    ''' Swallows any exception so that a failed clear cannot abort the add or update request that
    ''' follows.
    ''' </summary>
    Private Sub ClearErrorRecovery()
        Try
            QBManger.ClearErrorRecovery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Does a linear scan of the cached list, comparing the current client's Name to each
    ''' customer's Name with VB's = operator, and returns the first match. It returns Nothing when
    ''' the cache was never loaded or nothing matches. crClient must be set first; for example, with
    ''' Name "Acme" and cached names "Beta" and "Acme", it returns the second entry.
    ''' </summary>
    Function QBCheckExist(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.ICustomerRet
        If QBClients Is Nothing Then Return Nothing
        Dim i As Integer
        Dim cust As QBFC7Lib.ICustomerRet
        For i = 0 To QBClients.Count - 1
            cust = QBClients.GetAt(i)
            If crClient.Name = cust.Name.GetValue Then Return cust
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Syncs one database client. It records the client as current, looks it up in the cached list,
    ''' picks an action from the numeric SyncType value, and then saves the client whatever branch
    ''' ran.
    ''' </summary>
    Sub SyncDBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal Clnt As Client)
        crClient = Clnt
        ' Step 1 Find client by name

        Dim qbCust As QBFC7Lib.ICustomerRet = QBCheckExist(SM)
        Dim cExist As Boolean = IIf(qbCust Is Nothing, False, True)
        'Step 2 sync data
        Select Case SyncType
            ' Value 3 adds the client to QuickBooks when it is missing there; otherwise it copies
            ' QuickBooks data into the database.
            Case 3
                If Not cExist Then
                    AddQbObject(Clnt)
                Else
                    UpdateDB(Clnt, qbCust)
                End If
            Case 2
                If cExist Then
                    UpdateDB(Clnt, qbCust)
                Else
                    AddDbObject(qbCust)
                End If

                'List is DB
            Case 1
                ' Value 1 pushes the database client to QuickBooks, either as a modification or as
                ' a new customer.
                If cExist Then
                    UpdateQB(Clnt, qbCust)
                Else
                    AddQbObject(Clnt)
                End If

            Case 0 ' Master is QB
                If cExist Then
                    UpdateDB(Clnt, qbCust)
                Else
                    AddDbObject(qbCust)
                End If
        End Select
        ' UpdateDB already saves when it runs, so on those paths the client is saved a second time
        ' here.
        Clnt.Save()
    End Sub

    ''' <summary>
    ''' The cast uses DirectCast, so any object that is not a customer raises InvalidCastException,
    ''' which is rethrown to the caller.
    ''' </summary>
    Sub SyncQBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal QbClient As QBFC7Lib.IQBBase)
        Dim cExist As Boolean
        Dim qbCust As QBFC7Lib.ICustomerRet
        Try
            qbCust = DirectCast(QbClient, QBFC7Lib.ICustomerRet)
        Catch ex As Exception
            Throw
        End Try

        cExist = IIf(qbCust Is Nothing, False, True)
        'Step 2 sync data
        Select Case SyncType
            Case 3
                If Not cExist Then
                Else

                End If
            Case 2
                If cExist Then

                Else


                End If

            Case 1
                If cExist Then

                Else


                End If

            Case 0
                If cExist Then

                Else


                End If
        End Select

    End Sub

    ''' <summary>Without a session: SyncQB opens one itself.</summary>
    Sub SyncQB()
        SyncQB(Nothing)
    End Sub

    ''' <summary>
    ''' Runs one complete sync. Base-class loading fills this collection first, so the export pass
    ''' sees only the clients that LoadUnSynced returns.
    ''' </summary>
    Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
        MyBase.LoadUnSynced()
        QBManger = SM
        Dim i As Integer
        Dim cust As QBFC7Lib.ICustomerRet

        Try
            ' Raised first with a count of 10 before the real customer count is known; it is
            ' raised again with the actual count once the list is loaded.
            RaiseEvent SyncStart(Nothing, 10)

            If SM Is Nothing Then
                Dim sessionManagerGuid As New Guid("FC3C4882-C13E-46E7-96F1-CEE3133207B7")
                ' When no session manager is passed in, one (the class with this class ID) is
                ' created and opened here.
                SM = New QBFC7Lib.QBSessionManager
                ' The opened session is kept in the field that every request builder reads.
                QBManger = QbServices.OpenQBSession(SM)
            End If

            ' Fills the cache that QBCheckExist searches for the rest of the run.
            QBClients = QbServices.getQBCustomers(Nothing)
            ' The If expression reports a count of 0 to listeners when no list came back.
            RaiseEvent SyncingItem(Me, 0, If(QBClients IsNot Nothing, QBClients.Count, 0), "Loading QB Clients")

            Dim synced As Integer = 0
            Dim FailedItems As Integer = 0

            If LstObjects IsNot Nothing Then LstObjects.Clear()
            RaiseEvent SyncStart(Nothing, If(QBClients IsNot Nothing, QBClients.Count, 0))
            Select Case SyncType
                ' Two-way types chain both passes through the labels. SyncTwoWaysQBMaster runs the
                ' import pass, reaches Finished, jumps to ContinueExport, runs the export pass,
                ' and then leaves at Finished2 because its type is not SyncTwoWaysDBMaster.
                ' SyncTwoWaysDBMaster runs the same passes in the reverse order, so each pass runs
                ' at most once.
                Case SyncType.QBMaster, SyncType.SyncTwoWaysQBMaster
ContinueImport:
                    ' A missing customer list skips the import loop. For SyncTwoWaysQBMaster, the
                    ' export pass still runs.
                    If QBClients Is Nothing Then GoTo Finished
                    For i = 0 To QBClients.Count - 1
                        ' A cancel jumps to Finished, but the two-way chain still enters the other
                        ' pass. That pass checks the flag on its first item and exits at once.
                        If CancelReq Then GoTo Finished
                        RaiseEvent SyncingItem(Me, i, QBClients.Count, "Saving Database Client")
                        cust = QBClients.GetAt(i)
                        If LstObjects IsNot Nothing Then LstObjects.Add(cust.FullName.GetValue)
                        ' SyncClient reports failure only when a customer has no full name.
                        If SyncClient(cust, QBClients) Then
                            synced += 1
                        Else
                            FailedItems += 1
                        End If
                    Next
Finished:
                    synced = 0
                    If SyncType = SyncType.SyncTwoWaysQBMaster Then GoTo ContinueExport
                Case SyncType.DBMaster, SyncType.SyncTwoWaysDBMaster
ContinueExport:
                    ' Collects the saved clients' IDs separated by commas, leaving the comma off
                    ' after the client at the last index. For IDs 5, 7 and 9, the result is
                    ' "5,7,9".
                    Dim ClientIds As String = ""
                    For Each Cl As Client In Me
                        If CancelReq Then GoTo Finished2
                        ' Clients that have no stored ID are skipped.
                        If Cl.ID <= 0 Then Continue For
                        ' QBCheckExist reads the current client from this field rather than from a
                        ' parameter, so it must be assigned before the lookup.
                        crClient = Cl
                        Dim qbClient As QBFC7Lib.ICustomerRet = QBCheckExist(SM)
                        If qbClient Is Nothing Then
                            AddQbObject(Cl)
                            ' Progress is reported after the QuickBooks call, with the position
                            ' taken from the client's index in this collection.
                            RaiseEvent SyncingItem(Me, Me.IndexOf(Cl), Me.Count, "Adding Client To QB")
                        Else
                            UpdateQB(Cl, qbClient)
                            RaiseEvent SyncingItem(Me, Me.IndexOf(Cl), Me.Count, "Update Qb Client")
                        End If
                        Cl.Save()
                        ClientIds &= Cl.ID.ToString & IIf(Me.IndexOf(Cl) >= Me.Count - 1, "", ",").ToString
                    Next
Finished2:
                    If SyncType = SyncType.SyncTwoWaysDBMaster Then GoTo ContinueImport

                Case Else
            End Select
            ' After an exception the flag is not reset, so a cancel request stays set for the next
            ' run.
            CancelReq = False
        Catch ex As Exception
            ' The exception is caught here so that SyncFinished is still raised.
            SyncLog &= ex.Message & " " & ex.StackTrace
        End Try
        RaiseEvent SyncFinished(Me)
    End Sub
#End Region

#Region "Aux"
    ''' <summary>
    ''' Clears the given request set, appends a customer query matching on the full name, and sends
    ''' it. It returns the customer list when the first response has status 0. It returns Nothing on
    ''' a non-zero status, on an empty response list, or when the returned list has no entries, and
    ''' it rethrows any exception.
    ''' </summary>
    Shared Function QbClientExist(ByVal QbName As String, ByVal ListID As String, ByVal requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.ICustomerRetList
        Try
            Try
                ' A failure to clear error recovery is ignored so that the query is still sent.
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try
            ' The request set is shared with other request builders, so old requests are removed
            ' before this query is appended.
            requestMsgSet.ClearRequests()
            Dim customerQuery As QBFC7Lib.ICustomerQuery = requestMsgSet.AppendCustomerQueryRq()
            Dim SearchField As String = "FullName"
            If SearchField = "ListID" Then
                customerQuery.ORCustomerListQuery.ListIDList.Add(ListID)
            ElseIf SearchField = "FullName" Then
                customerQuery.ORCustomerListQuery.FullNameList.Add(QbName)
            ElseIf SearchField = "CustomerListFilter" Then
                ' change the filter name below to select the filter you want to use. This
                ' is only a sample of how it is used.
                customerQuery.ORCustomerListQuery.CustomerListFilter.MaxReturned.SetValue(3)
                customerQuery.ORCustomerListQuery.CustomerListFilter.ActiveStatus.SetValue(QBFC7Lib.ENActiveStatus.asActiveOnly)
                customerQuery.ORCustomerListQuery.CustomerListFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(QBFC7Lib.ENMatchCriterion.mcStartsWith)
                customerQuery.ORCustomerListQuery.CustomerListFilter.ORNameFilter.NameFilter.Name.SetValue(QbName)
            End If

            Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = Sm.DoRequests(requestMsgSet)
            If responseMsgSet.ResponseList.Count > 0 Then
                ' Callers treat Nothing as meaning the customer is not in QuickBooks.
                If responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then Return Nothing

                Dim cLst As QBFC7Lib.ICustomerRetList = DirectCast(responseMsgSet.ResponseList.GetAt(0).Detail, QBFC7Lib.ICustomerRetList)
                ' With a list count of 0 the loop does not run and the method falls through to
                ' return Nothing; otherwise it returns on the first pass.
                For j As Integer = 0 To cLst.Count - 1
                    cLst = DirectCast(responseMsgSet.ResponseList.GetAt(0).Detail, QBFC7Lib.ICustomerRetList)
                    If Not cLst Is Nothing Then Return cLst
                Next
            End If
        Catch ex As Exception
            Throw
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies a QuickBooks customer onto a database client. Name, QBName and OfficialName all take
    ''' the customer's full name, Active takes IsActive, and Type is reset to Default. Other fields
    ''' are copied only when present and not blank, so a blank QuickBooks value never overwrites
    ''' database data. The method returns True only when the save succeeds.
    ''' </summary>
    Shared Function UpdateDB(ByVal Cl As Client, ByVal cust As QBFC7Lib.ICustomerRet)
        Cl.Name = cust.FullName.GetValue
        Cl.QBName = cust.FullName.GetValue
        Cl.OfficialName = cust.FullName.GetValue
        Cl.Active = cust.IsActive.GetValue
        Cl.Type = ClientType.Default
        If Not cust.Phone Is Nothing AndAlso cust.Phone.GetValue.Trim <> "" Then Cl.Phone = cust.Phone.GetValue
        If Not cust.Fax Is Nothing AndAlso cust.Fax.GetValue.Trim <> "" Then Cl.Fax = cust.Fax.GetValue
        If Not cust.BillAddress Is Nothing Then
            ' The state is built from the bill address State followed directly by its Note. For
            ' example, State "CA" and Note "Suite" give "CASuite".
            Dim state As String = ""
            If Not cust.BillAddress.City Is Nothing AndAlso cust.BillAddress.City.GetValue.Trim <> "" Then Cl.City = cust.BillAddress.City.GetValue
            If Not cust.BillAddress.Country Is Nothing AndAlso cust.BillAddress.Country.GetValue.Trim <> "" Then Cl.Country = cust.BillAddress.Country.GetValue
            If Not cust.BillAddress.State Is Nothing AndAlso cust.BillAddress.State.GetValue.Trim <> "" Then state = cust.BillAddress.State.GetValue
            If Not cust.BillAddress.Note Is Nothing AndAlso cust.BillAddress.Note.GetValue.Trim <> "" Then state &= cust.BillAddress.Note.GetValue
            ' Unlike the other fields, the state is assigned even when empty, so a customer with
            ' no State and no Note clears the client's stored State.
            If state <> Cl.State Then Cl.State = state
            If Not cust.BillAddress.PostalCode Is Nothing AndAlso cust.BillAddress.PostalCode.GetValue.Trim <> "" Then Cl.PostalCode = cust.BillAddress.PostalCode.GetValue
            If Not cust.BillAddress.Addr1 Is Nothing AndAlso cust.BillAddress.Addr1.GetValue.Trim <> "" Then Cl.Address1 = cust.BillAddress.Addr1.GetValue
            If Not cust.BillAddress.Addr2 Is Nothing AndAlso cust.BillAddress.Addr2.GetValue.Trim <> "" Then Cl.Address2 = cust.BillAddress.Addr2.GetValue
            If Not cust.BillAddress.Addr3 Is Nothing AndAlso cust.BillAddress.Addr3.GetValue.Trim <> "" Then Cl.Address3 = cust.BillAddress.Addr3.GetValue
            If Not cust.BillAddress.Addr4 Is Nothing AndAlso cust.BillAddress.Addr4.GetValue.Trim <> "" Then Cl.Address4 = cust.BillAddress.Addr4.GetValue
            If Not cust.BillAddress.Addr5 Is Nothing AndAlso cust.BillAddress.Addr5.GetValue.Trim <> "" Then Cl.Address5 = cust.BillAddress.Addr5.GetValue
        End If
        If Not cust.Email Is Nothing AndAlso cust.Email.GetValue.Trim <> "" Then Cl.Email = cust.Email.GetValue
        If Cl.Save Then
            ' The numeric ID is concatenated into the SQL statement, and the row is flagged as
            ' synced only after a successful save.
            Services.ExecuteQuery("Update Clients Set SyncStatus=1 where id = " & Cl.ID)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' The new client is stored through the save inside UpdateDB.
    ''' </summary>
    Shared Function AddDbObject(ByVal QbCl As QBFC7Lib.ICustomerRet) As Client
        Dim Cl As New Client
        UpdateDB(Cl, QbCl)
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a customer-add request from the database client and sends it. On status 0, it marks
    ''' the client's account as synced and logs the status message. A non-zero status is thrown and
    ''' then caught, so it ends up in SyncLog.
    ''' </summary>
    Function AddQbObject(ByVal Cl As Client) As Boolean
        'Init
        ClearErrorRecovery()
        Dim requestMsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
        ' The request set comes from a shared source, so requests left on it from earlier calls
        ' are removed before this one is appended.
        requestMsgSet.ClearRequests()
        Dim customerAdd As QBFC7Lib.ICustomerAdd = requestMsgSet.AppendCustomerAddRq()

        customerAdd.Name.SetValue(Cl.Name)
        customerAdd.IsActive.SetValue(True)
        customerAdd.CompanyName.SetValue(Cl.OfficialName)
        customerAdd.FirstName.SetValue(Cl.BillAddress.FirstName)
        customerAdd.MiddleName.SetValue(Cl.BillAddress.MiddleName)
        customerAdd.LastName.SetValue(Cl.BillAddress.LastName)
        customerAdd.BillAddress.Addr1.SetValue(Cl.BillAddress.Addr1)
        customerAdd.BillAddress.Addr2.SetValue(Cl.BillAddress.Addr2)
        customerAdd.BillAddress.Addr3.SetValue(Cl.BillAddress.Addr3)
        customerAdd.BillAddress.Addr4.SetValue(Cl.BillAddress.Addr4)
        customerAdd.BillAddress.City.SetValue(Cl.BillAddress.City)
        customerAdd.BillAddress.State.SetValue(Cl.BillAddress.State)
        customerAdd.BillAddress.PostalCode.SetValue(Cl.BillAddress.ZipCode)
        customerAdd.BillAddress.Country.SetValue(Cl.BillAddress.Country)
        customerAdd.ShipAddress.Addr1.SetValue(Cl.ShippingAddress.Addr1)
        customerAdd.ShipAddress.Addr2.SetValue(Cl.ShippingAddress.Addr2)
        customerAdd.ShipAddress.Addr3.SetValue(Cl.ShippingAddress.Addr3)
        customerAdd.ShipAddress.Addr4.SetValue(Cl.ShippingAddress.Addr4)
        customerAdd.ShipAddress.City.SetValue(Cl.ShippingAddress.City)
        customerAdd.ShipAddress.State.SetValue(Cl.ShippingAddress.State)
        customerAdd.ShipAddress.PostalCode.SetValue(Cl.ShippingAddress.ZipCode)
        customerAdd.ShipAddress.Country.SetValue(Cl.ShippingAddress.Country)
        customerAdd.Phone.SetValue(Cl.Phone)
        ' The alternate phone is filled with the same number as the main phone.
        customerAdd.AltPhone.SetValue(Cl.Phone)
        customerAdd.Fax.SetValue(Cl.Fax)
        customerAdd.Email.SetValue(Cl.Email)

        ' This is the list of client users
        Dim ClientUser As String
        ' The first two client users become the contact and the alternate contact, each cut to 40
        ' characters. For example, a 45-character name keeps only its first 40 characters.
        If Cl.ClientUsers.Count > 0 Then
            ClientUser = Cl.ClientUsers(0).Name
            If ClientUser.Length > 40 Then
                ClientUser = ClientUser.Substring(0, 40)
            End If
            customerAdd.Contact.SetValue(ClientUser)
            If Cl.ClientUsers.Count > 1 Then
                ClientUser = Cl.ClientUsers(1).Name
                If ClientUser.Length > 40 Then
                    ClientUser = ClientUser.Substring(0, 40)
                End If
                If Cl.ClientUsers.Count > 1 Then customerAdd.AltContact.SetValue(ClientUser)
            End If
        End If
        ' Credit card
        If Cl.CreditCards.Count > 0 Then
            Dim crCard As CreditCards.CreditCard = Cl.CreditCards(0)
            customerAdd.CreditCardInfo.CreditCardNumber.SetValue(crCard.CCno)
            customerAdd.CreditCardInfo.ExpirationMonth.SetValue(crCard.ExpDate.Month)
            customerAdd.CreditCardInfo.ExpirationYear.SetValue(crCard.ExpDate.Year)

            customerAdd.CreditCardInfo.NameOnCard.SetValue(crCard.CardHolderName)
            customerAdd.CreditCardInfo.CreditCardAddress.SetValue(crCard.CardBillingInfo.FullAddress)
            customerAdd.CreditCardInfo.CreditCardPostalCode.SetValue(crCard.CardBillingInfo.ZipCode)


        End If
        'Set start
        customerAdd.JobStatus.SetValue(QBFC7Lib.ENJobStatus.jsAwarded)
        ' Formatting today's date as a short date string and converting it back with CDate yields
        ' today's date with no time part.
        customerAdd.JobStartDate.SetValue(CDate(Today.ToShortDateString))
        customerAdd.Notes.SetValue(Cl.BillAddress.Notes)

        'Do the request and check result
        Dim responseMsgSet As QBFC7Lib.IMsgSetResponse
        Try
            responseMsgSet = QBManger.DoRequests(requestMsgSet)
            ' Only the first response is inspected. An empty response list leaves the account
            ' unmarked and adds nothing to the log.
            If responseMsgSet.ResponseList.Count > 0 Then
                If responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                    Throw New Exception(responseMsgSet.ResponseList.GetAt(0).StatusMessage)
                Else
                    ' The client's account is marked synced: the next sync's unsynced clients
                    ' (ClientCollection.LoadUnSynced) leave it out.
                    Cl.Account.SyncStatus = Dramelio.Data.Tools.SyncStatus.Synced
                    Cl.Account.Save()
                    Me.SyncLog &= responseMsgSet.ResponseList.GetAt(0).StatusMessage
                End If
            End If
        Catch ex As Exception
            Me.SyncLog &= ex.Message & " " & ex.StackTrace
        End Try
    End Function

    ''' <summary>
    ''' Builds a customer-modify request from the database client and sends it. A non-zero status is
    ''' stored in the client's LastError rather than in SyncLog, while exceptions are appended to
    ''' SyncLog.
    ''' </summary>
    Sub UpdateQB(ByVal CL As Client, ByVal cust As QBFC7Lib.ICustomerRet)
        'Init'
        Try
            Dim requestMsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            ClearErrorRecovery()
            requestMsgSet.ClearRequests()
            Dim customerMod As QBFC7Lib.ICustomerMod = requestMsgSet.AppendCustomerModRq()
            ' The edit sequence is copied from the customer as it was fetched. If QuickBooks
            ' changed the record after that read, the stale value makes QuickBooks reject the
            ' modification.
            customerMod.EditSequence.SetValue(cust.EditSequence.GetValue())

            customerMod.Name.SetValue(CL.Name)
            customerMod.IsActive.SetValue(True)
            customerMod.CompanyName.SetValue(CL.OfficialName)
            customerMod.FirstName.SetValue(CL.BillAddress.FirstName)
            customerMod.MiddleName.SetValue(CL.BillAddress.MiddleName)
            customerMod.LastName.SetValue(CL.BillAddress.LastName)
            customerMod.BillAddress.Addr1.SetValue(CL.BillAddress.Addr1)
            customerMod.BillAddress.Addr2.SetValue(CL.BillAddress.Addr2)
            customerMod.BillAddress.Addr3.SetValue(CL.BillAddress.Addr3)
            customerMod.BillAddress.Addr4.SetValue(CL.BillAddress.Addr4)
            customerMod.BillAddress.City.SetValue(CL.BillAddress.City)
            customerMod.BillAddress.State.SetValue(CL.BillAddress.State)
            customerMod.BillAddress.PostalCode.SetValue(CL.BillAddress.ZipCode)
            customerMod.BillAddress.Country.SetValue(CL.BillAddress.Country)
            customerMod.ShipAddress.Addr1.SetValue(CL.ShippingAddress.Addr1)
            customerMod.ShipAddress.Addr2.SetValue(CL.ShippingAddress.Addr2)
            customerMod.ShipAddress.Addr3.SetValue(CL.ShippingAddress.Addr3)
            customerMod.ShipAddress.Addr4.SetValue(CL.ShippingAddress.Addr4)
            customerMod.ShipAddress.City.SetValue(CL.ShippingAddress.City)
            customerMod.ShipAddress.State.SetValue(CL.ShippingAddress.State)
            customerMod.ShipAddress.PostalCode.SetValue(CL.ShippingAddress.ZipCode)
            customerMod.ShipAddress.Country.SetValue(CL.ShippingAddress.Country)
            customerMod.Phone.SetValue(CL.Phone)
            customerMod.AltPhone.SetValue(CL.Phone)
            customerMod.Fax.SetValue(CL.Fax)
            customerMod.Email.SetValue(CL.Email)
            ' Unlike AddQbObject, this request sends the contact names without cutting them to 40
            ' characters.
            If CL.ClientUsers.Count > 0 Then
                customerMod.Contact.SetValue(CL.ClientUsers(0).Name)
                If CL.ClientUsers.Count > 1 Then customerMod.AltContact.SetValue(CL.ClientUsers(1).Name)
            End If
            ' Credit card
            If CL.CreditCards.Count > 0 Then
                Dim crCard As CreditCards.CreditCard = CL.CreditCards(0)
                customerMod.CreditCardInfo.CreditCardNumber.SetValue(crCard.CCno)
                customerMod.CreditCardInfo.ExpirationMonth.SetValue(crCard.ExpDate.Month)
                customerMod.CreditCardInfo.ExpirationYear.SetValue(crCard.ExpDate.Year)

                customerMod.CreditCardInfo.NameOnCard.SetValue(crCard.CardHolderName)
                customerMod.CreditCardInfo.CreditCardAddress.SetValue(crCard.CardBillingInfo.FullAddress)
                customerMod.CreditCardInfo.CreditCardPostalCode.SetValue(crCard.CardBillingInfo.ZipCode)

            End If
            customerMod.JobStatus.SetValue(QBFC7Lib.ENJobStatus.jsAwarded)
            customerMod.JobStartDate.SetValue(CDate(Today.ToShortDateString))

            customerMod.Notes.SetValue(CL.BillAddress.Notes)

            ' With roeContinue, QuickBooks would go on to later requests in the set after an
            ' error; this set holds only the modification.
            requestMsgSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
            Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = QBManger.DoRequests(requestMsgSet)
            If (responseMsgSet.ResponseList.Count > 0) Then
                If responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                    CL.LastError = responseMsgSet.ResponseList.GetAt(0).StatusMessage
                End If

            End If
        Catch ex As Exception
            Me.SyncLog &= ex.Message & " " & ex.StackTrace
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when any client in this collection has a QBName exactly equal to the given
    ''' name.
    ''' </summary>
    Private Function DbCheckExist(ByVal QBName As String) As Boolean
        For Each Cl As Client In Me
            If Cl.QBName = QBName Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Handles one QuickBooks customer during the import pass. It returns False only when the
    ''' customer has no full name and True in every other case, whatever the outcome.
    ''' </summary>
    Function SyncClient(ByVal cust As QBFC7Lib.ICustomerRet, ByVal QBList As QBFC7Lib.ICustomerRetList)
        Dim DBC As New DataCon
        If cust.FullName Is Nothing Then Return False
        ' The shared connection string is set before the client is loaded from the database.
        DataCon.ConnectionString = Services.GetConnectionString()
        Dim requestMsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
        Dim Clnt As New Client
        Clnt.Load(cust.FullName.GetValue)
        ' An ID of 0 after loading by full name means no database client has that name.
        If Clnt.ID = 0 Then
            ' A new database record is created for QBMaster and for both two-way types, but not
            ' for DBMaster.
            If Me.SyncType = SyncType.QBMaster Or Me.SyncType = SyncType.SyncTwoWaysDBMaster Or Me.SyncType = SyncType.SyncTwoWaysQBMaster Then
                AddDbObject(cust)
            End If
        Else
            ' QuickBooks is queried again by full name rather than using the cached entry. This
            ' also gives UpdateQB a current edit sequence.
            Dim MyQBList As QBFC7Lib.ICustomerRetList = QbClientExist(cust.FullName.GetValue, cust.ListID.GetValue, requestMsgSet, QBManger)
            If MyQBList Is Nothing Then
                ' A missing QuickBooks customer is added for DBMaster and for both two-way types,
                ' but not for QBMaster.
                If Me.SyncType = SyncType.DBMaster Or Me.SyncType = SyncType.SyncTwoWaysDBMaster Or Me.SyncType = SyncType.SyncTwoWaysQBMaster Then
                    AddQbObject(Clnt)
                End If
            Else
                ' When several customers match, the first one returned is used.
                Dim qbClient As QBFC7Lib.ICustomerRet = MyQBList.GetAt(0)
                If Me.SyncType = SyncType.SyncTwoWaysDBMaster Or Me.SyncType = SyncType.DBMaster Then
                    UpdateQB(Clnt, qbClient)
                ElseIf Me.SyncType = SyncType.SyncTwoWaysQBMaster Or Me.SyncType = SyncType.QBMaster Then
                    UpdateDB(Clnt, qbClient)
                End If
            End If
        End If

        ' The loaded client is saved whichever branch ran, including after UpdateDB has already
        ' saved it.
        Clnt.Save()

        Return True
    End Function

#End Region

#End Region

End Class

End Namespace
