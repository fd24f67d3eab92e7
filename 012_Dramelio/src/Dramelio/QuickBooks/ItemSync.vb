' Pushes a catalog line item into QuickBooks through the QBFC session and request objects. SyncQB
' gives the item a category, makes sure the matching income and asset accounts exist through
' QBAccountExist and QBAddAccount, then asks QBItemExist and, if needed, calls QBAddItem.
' QBAddItem chooses a builder by the item's Type; the builder appends one add request, and
' QBAddItem sends it. SyncCaseExpenses reuses the same instance for every case expense type,
' rewriting its Name, Type, price and accounts before each push. All helpers share one
' IMsgSetRequest and read only the first response, so each send is preceded by clearing the
' request set and the session's error recovery.
Namespace Dramelio.QuickBooks
''' <summary>
''' Extends LineItem so that the item itself is what gets sent. Its Name, Type, Category,
''' Description, BasePrice, UnitCost and AccountNumber feed the request builders, and the ListID and
''' SyncLog written back are stored by the Save call at the end of SyncQB.
''' </summary>
Public Class ItemSync
    Inherits Dramelio.Catalog.LineItem
    Implements Dramelio.QuickBooks.IQBItem
    ''' <summary>
    ''' One instance is shared by every ItemSync in the process. Its CategoryID stays 0 until SyncQB
    ''' first loads or creates the "Others" row, and after that it is never looked up again.
    ''' </summary>
    Shared OtherCat As New Dramelio.Catalog.Category
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Loads the item only when ItemID is nonzero and fetch is True. For example, New(5, False) or
    ''' New(0, True) both leave an empty base item.
    ''' </summary>
    Public Sub New(ByVal ItemID As Integer, ByVal fetch As Boolean)
        MyBase.New()
        If ItemID = 0 OrElse fetch = False Then Exit Sub
        Load(ItemID)
    End Sub

    ''' <summary>
    ''' ItemName must not be Nothing, because Trim is called on it directly. A blank or
    ''' whitespace-only name, or fetch False, leaves the item unloaded. Otherwise the name is
    ''' resolved with GetItemID and that ID is loaded.
    ''' </summary>
    Public Sub New(ByVal ItemName As String, ByVal fetch As Boolean)
        MyBase.New()
        If ItemName.Trim = "" OrElse fetch = False Then Exit Sub
        Dim ID As Integer = GetItemID(ItemName)
        Load(ID)
    End Sub

#Region "QBSyncing"

    ''' <summary>
    ''' Appends one AccountAdd request to the shared set and sends it at once. It returns nothing,
    ''' and a rejected add shows up only as text appended to SyncLog. Callers treat the account as
    ''' present afterwards either way.
    ''' </summary>
    Public Sub QBAddAccount(ByVal requestMsgSet As QBFC7Lib.IMsgSetRequest,
                ByVal sm As QBFC7Lib.QBSessionManager, ByVal AccountName As String,
                ByVal ParentAccount As String,
                ByVal AccountDesc As String,
                ByVal OpenBalance As Decimal,
                ByVal OpenBalanceDate As Date,
                ByVal AccountType As QBFC7Lib.ENAccountType)
        Try
            If requestMsgSet Is Nothing Then Exit Sub
            Dim AccountNumber As String
            ' Drops anything an earlier step left in the session's recovery state and in the
            ' request set, so that this send carries only the new account.
            ClearErrorRecovery(sm)
            requestMsgSet.ClearRequests()

            Dim accountAdd As QBFC7Lib.IAccountAdd = requestMsgSet.AppendAccountAddRq
            accountAdd.Name.SetValue(AccountName)
            accountAdd.IsActive.SetValue(True)
            ' A non-blank ParentAccount is passed as the full name of the parent, which makes the
            ' new account a sub-account. A Nothing or empty parent creates a top-level account.
            If (Not ParentAccount Is Nothing AndAlso ParentAccount <> "") Then
                accountAdd.ParentRef.FullName.SetValue(ParentAccount)
                AccountNumber = ParentAccount.Substring(0, Math.Min(2, ParentAccount.Length))
            End If
            accountAdd.AccountType.SetValue(AccountType)



            ' The account number is always the first two characters of AccountName followed by ID,
            ' so "Tools" with ID 17 gives "To17". Any value taken from the parent above is
            ' replaced here. An AccountName shorter than two characters uses all of its characters.
            AccountNumber = AccountName.Substring(0, Math.Min(2, AccountName.Length)) & ID
            ' ID comes from the base LineItem, so the same account name gives a different number
            ' for each item that creates it.
            accountAdd.AccountNumber.SetValue(AccountNumber)
            accountAdd.Desc.SetValue(AccountDesc)
            accountAdd.OpenBalance.SetValue(OpenBalance)
            accountAdd.OpenBalanceDate.SetValue(OpenBalanceDate)

            '----------------------------------------------------
            'Important Set IncludeRetElementList to limit the fields 
            'returned in the XML response to those that are actually
            ' required by your application. 
            '-----------------------------------------------------
            accountAdd.IncludeRetElementList.Add("FullName")

            ' DoRequests blocks until QuickBooks answers. Exceptions it raises reach the caller
            ' through the bare Throw below.
            Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = sm.DoRequests(requestMsgSet)

            ' Only the first response is checked. A rejected account add is written to SyncLog.
            If Not responseMsgSet.ResponseList Is Nothing AndAlso responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                Me.SyncLog = Me.SyncLog & responseMsgSet.ResponseList.GetAt(0).StatusMessage
                Exit Sub

            End If

            If Not responseMsgSet.ResponseList Is Nothing Then
                '-------------------------------------------------------------
                '       Now that we know the add request succeeded
                '       We know that the response is an Acccount Ret object
                '-------------------------------------------------------------

            End If
        Catch ex As System.Exception
            ' A bare Throw rethrows the original exception with its stack trace intact, so this
            ' handler only passes errors up.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when either of two lookups finds the name. The first is a generic item query by
    ''' full name. If that fails, a second query is chosen from this item's Type. False means
    ''' neither first response had status 0.
    ''' </summary>
    Public Function QBItemExist(ByVal requestMsgSet As QBFC7Lib.IMsgSetRequest, _
            ByVal SM As QBFC7Lib.QBSessionManager, ByVal ItemFullName As String) As Boolean
        Try
            ClearErrorRecovery(SM)
            requestMsgSet.ClearRequests()

            If requestMsgSet Is Nothing Then Return False
            ' The name is cut to its first 30 characters, the same limit QbAddServiceItem applies
            ' before adding. A 35-character name is therefore looked up by its first 30
            ' characters.
            If ItemFullName.Length > 30 Then ItemFullName = ItemFullName.Substring(0, 30)
            Dim ItmQuery As QBFC7Lib.IItemQuery
            ItmQuery = requestMsgSet.AppendItemQueryRq()
            ItmQuery.ORListQuery.FullNameList.Add(ItemFullName)

            Dim Res As QBFC7Lib.IMsgSetResponse = SM.DoRequests(requestMsgSet)

            ' Status 0 means the query succeeded with a match. A nonzero status, such as when no
            ' item matches, falls through to the type-specific query.
            If Not Res.ResponseList Is Nothing AndAlso Res.ResponseList.GetAt(0).StatusCode = 0 Then
                Return True
            End If
            ' The first query is still in the set, so both the set and the recovery state are
            ' cleared before the second query is appended.
            ClearErrorRecovery(SM)
            requestMsgSet.ClearRequests()

            Dim ItmInventoryQuery As Object = Nothing


            ' Goods, Service, InventoryGroup, FeeItem and PurchaseItem all use the inventory item
            ' query. NonInventory uses its own query, Kit repeats the generic item query, Tax and
            ' TaxGroup use the sales tax query, and Discount uses the discount query.
            Select Case Type
                Case Catalog.LineItemType.Goods, Catalog.LineItemType.Service,
                    Catalog.LineItemType.InventoryGroup, Catalog.LineItemType.FeeItem

                    ItmInventoryQuery = requestMsgSet.AppendItemInventoryQueryRq()

                Case Catalog.LineItemType.PurchaseItem
                    ItmInventoryQuery = requestMsgSet.AppendItemInventoryQueryRq()

                Case Catalog.LineItemType.NonInventory
                    ItmInventoryQuery = requestMsgSet.AppendItemNonInventoryQueryRq()
                Case Catalog.LineItemType.Kit
                    ItmInventoryQuery = requestMsgSet.AppendItemQueryRq
                Case Catalog.LineItemType.Tax
                    ItmInventoryQuery = requestMsgSet.AppendItemSalesTaxQueryRq()
                Case Catalog.LineItemType.TaxGroup
                    ItmInventoryQuery = requestMsgSet.AppendItemSalesTaxQueryRq()
                Case Catalog.LineItemType.Discount
                    ItmInventoryQuery = requestMsgSet.AppendItemDiscountQueryRq()
            End Select
            ' A Type not listed above, such as OtherKit or CaseExpense, leaves the query as
            ' Nothing and ends here with an exception. The type name is appended directly after
            ' the message text, with no space.
            If ItmInventoryQuery Is Nothing Then Throw New Exception("Unrecognized item type" & [Type].ToString())

            ' The query is typed Object, so these member calls are bound at run time against
            ' whichever query interface was appended.
            ItmInventoryQuery.ORListQuery.FullNameList.Add(ItemFullName)

            ItmInventoryQuery.IncludeRetElementList.Add(ItemFullName)

            Res = SM.DoRequests(requestMsgSet)

            If Not Res.ResponseList Is Nothing AndAlso Res.ResponseList.GetAt(0).StatusCode = 0 Then
                Return True
            End If

        Catch ex As System.Exception
            Throw
        End Try

        ' Reached when the second query also returns a nonzero status or no response list.
        Return False
    End Function
    ''' <summary>
    ''' Reads the ListID from whichever concrete return type the OR wrapper holds, selected by
    ''' ortype. It returns an empty string when the ListID is Nothing or the type is not one of the
    ''' cases. It is Shared and does not touch instance state.
    ''' </summary>
    Friend Shared Function GetItemListID(ByVal QbItem As QBFC7Lib.IORItemRet) As String
        Select Case QbItem.ortype
            Case QBFC7Lib.ENORItemRet.orirItemDiscountRet
                If Not QbItem.ItemDiscountRet.ListID Is Nothing Then Return QbItem.ItemDiscountRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemFixedAssetRet
                If Not QbItem.ItemFixedAssetRet.ListID Is Nothing Then Return QbItem.ItemFixedAssetRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemGroupRet
                If Not QbItem.ItemGroupRet.ListID Is Nothing Then Return QbItem.ItemGroupRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemInventoryAssemblyRet
                If Not QbItem.ItemInventoryAssemblyRet.ListID Is Nothing Then Return QbItem.ItemInventoryAssemblyRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemInventoryRet
                If Not QbItem.ItemInventoryRet.ListID Is Nothing Then Return QbItem.ItemInventoryRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemNonInventoryRet
                If Not QbItem.ItemNonInventoryRet.ListID Is Nothing Then Return QbItem.ItemNonInventoryRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemOtherChargeRet
                If Not QbItem.ItemOtherChargeRet.ListID Is Nothing Then Return QbItem.ItemOtherChargeRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemPaymentRet
                If Not QbItem.ItemPaymentRet.ListID Is Nothing Then Return QbItem.ItemPaymentRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemSalesTaxGroupRet
                If Not QbItem.ItemSalesTaxGroupRet.ListID Is Nothing Then Return QbItem.ItemSalesTaxGroupRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemSalesTaxRet
                If Not QbItem.ItemSalesTaxRet.ListID Is Nothing Then Return QbItem.ItemSalesTaxRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemServiceRet
                If Not QbItem.ItemServiceRet.ListID Is Nothing Then Return QbItem.ItemServiceRet.ListID.GetValue
            Case QBFC7Lib.ENORItemRet.orirItemSubtotalRet
                If Not QbItem.ItemSubtotalRet.ListID Is Nothing Then Return QbItem.ItemSubtotalRet.ListID.GetValue
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Checks whether an account exists by sending an account query and reading the first response.
    ''' It returns True only when that status is 0. A nonzero status, a missing response list or a
    ''' Nothing request set all give False; the last two reach the end of the function and return
    ''' the default Boolean.
    ''' </summary>
    Public Function QBAccountExist(ByVal requestMsgSet As QBFC7Lib.IMsgSetRequest, _
        ByVal SM As QBFC7Lib.QBSessionManager, ByVal AccountFullName As String) As Boolean
        Try
            If requestMsgSet Is Nothing Then Exit Function
            ClearErrorRecovery(SM)
            requestMsgSet.ClearRequests()

            Dim acctQuery As QBFC7Lib.IAccountQuery = requestMsgSet.AppendAccountQueryRq()

            ' Metadata is turned off, so the response carries only the account data asked for, not
            ' counts.
            acctQuery.metaData.SetValue(QBFC7Lib.ENmetaData.mdNoMetaData)
            Dim QueryType As String
            ' With QueryType fixed to "FullName", the lookup is an exact match on the given full
            ' name. A sub-account is written as "Parent:Child", as SyncQB builds it.
            QueryType = "FullName"

            Select Case QueryType
                Case "ListID"
                    acctQuery.ORAccountListQuery.ListIDList.Add(AccountFullName)
                Case "FullName"
                    acctQuery.ORAccountListQuery.FullNameList.Add(AccountFullName)
                Case "AccountListFilter"
                    '---------------------------------------------------------------------------------------
                    ' Set the filter that will be used for the search
                    '---------------------------------------------------------------------------------------
                    acctQuery.ORAccountListQuery.AccountListFilter.MaxReturned.SetValue(10)
                    acctQuery.ORAccountListQuery.AccountListFilter.ActiveStatus.SetValue(QBFC7Lib.ENActiveStatus.asActiveOnly)
                    acctQuery.ORAccountListQuery.AccountListFilter.FromModifiedDate.SetValue(CDate("2003/12/31 09:35"), False)
                    acctQuery.ORAccountListQuery.AccountListFilter.ToModifiedDate.SetValue(CDate("2003/12/31 09:35"), False)

                    Dim FilterName As String
                    FilterName = "NameFilter"

                    Select Case FilterName
                        Case "NameFilter" 'The Name filter either filters an "exact match" or StartsWith match
                            '-----------------------------------------------------------
                            ' Or if you need to match "Starts with"
                            '-----------------------------------------------------------

                            'Switch between AccountMatchCriterion: mcStartsWith / mcEndWith / mcContains
                            acctQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameFilter.MatchCriterion.SetValue(QBFC7Lib.ENMatchCriterion.mcStartsWith)
                            acctQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameFilter.Name.SetValue(Category.Name)

                        Case "NameRangeFilter" 'The NameRangeFilter filters names 'FromName (A) To ToName (B)'
                            '-----------------------------------------------------------
                            ' Or if you need to set A range of account names you can use this 
                            '-----------------------------------------------------------
                            acctQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameRangeFilter.FromName.SetValue(Category.Name)
                            acctQuery.ORAccountListQuery.AccountListFilter.ORNameFilter.NameRangeFilter.ToName.SetValue(Category.Name)

                    End Select
                    acctQuery.ORAccountListQuery.AccountListFilter.AccountTypeList.Add(QBFC7Lib.ENAccountType.atAccountsPayable)
            End Select

            '----------------------------------------------------
            'Important Set IncludeRetElementList to limit the fields 
            'returned in the XML response to those that are actually
            ' required by your application. 
            '-----------------------------------------------------
            acctQuery.IncludeRetElementList.Add("FullName")
            Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = SM.DoRequests(requestMsgSet)

            ' Any nonzero status, including no matching account, is read as "does not exist", so
            ' callers go on to add the account.
            If Not responseMsgSet.ResponseList Is Nothing AndAlso responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then

                Return False
            End If

            If Not responseMsgSet.ResponseList Is Nothing Then

                Return True
            End If
        Catch ex As System.Exception
            Throw
        End Try
    End Function

    Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting

    End Sub
    Public Sub SyncSAP() Implements IQBSync.SyncSAP

    End Sub


    Private m_ParentAccount As String
    ''' <summary>
    ''' Names the QuickBooks account under which SyncQB nests the category's income account.
    ''' SyncCaseExpenses sets it to "Services" or "Delivery". It is kept only in memory on this
    ''' instance.
    ''' </summary>
    Friend Property ParentAccount() As String
        Get
            Return m_ParentAccount
        End Get
        Set(ByVal value As String)
            m_ParentAccount = value
        End Set
    End Property


    ''' <summary>
    ''' Pushes this item. It first skips the listed types and QBMaster items, then makes sure a
    ''' category and its accounts exist, then adds the item if QBItemExist does not find it, and
    ''' finally saves the item locally.
    ''' </summary>
    Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB
        Try
            ClearErrorRecovery(SM)
            ' Bundle, Tax, SetItem, InventoryGroup and FeeItem items are never pushed from here,
            ' nor the sub total item of a check's total lines, which an invoice does not carry.
            If Me.Type = Catalog.LineItemType.Bundle Or Me.Type = Catalog.LineItemType.Tax _
             Or Me.Type = Catalog.LineItemType.SetItem Or Type = Catalog.LineItemType.InventoryGroup _
             Or Type = Catalog.LineItemType.FeeItem Or Type = Catalog.LineItemType.SubTotalItem Then Exit Sub
            ' Items are not pushed when QuickBooks alone is master.
            If Me.SyncType = QuickBooks.SyncType.QBMaster Then
                Exit Sub
            End If

            Dim RequestSet As QBFC7Lib.IMsgSetRequest
            ' Every request in this method and the helpers it calls goes through this one set.
            ' That is why each lookup or add is preceded by ClearRequests.
            RequestSet = Common.QbServices.getLatestMsgSetRequest(SM)

            ClearErrorRecovery(SM)
            ' roeContinue tells QuickBooks to keep processing the remaining requests in a set
            ' after one fails, rather than stopping at the first error.
            RequestSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
            Dim ID As String

            ' A fixed recovery ID is set on the session, error recovery is enabled, and request
            ' info is saved. The ClearErrorRecovery calls elsewhere reset this recovery state
            ' before each send.
            ID = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
            SM.ErrorRecoveryID.SetValue(ID)
            SM.EnableErrorRecovery = True
            SM.SaveAllMsgSetRequestInfo = True
            Dim ItemName As String
            ItemName = ""
            Dim DS As DataSet
            RequestSet.ClearRequests()
            ' OtherCat is Shared, so the "Others" category is resolved once per process. It is
            ' created when the Categories table has no row with that name, with a code, which a
            ' category needs.
            If OtherCat.CategoryID = 0 Then
                ' The category is found by its exact name, 'Others'. Only the first matching row's
                ' ID is used.
                DS = Common.Services.FillDataSet("Select ID from Categories where Name = 'Others'", False)
                If DS.Tables(0).Rows.Count = 0 Then
                    OtherCat.Name = "Others"
                    OtherCat.Code = "Others"
                    OtherCat.Save()
                Else
                    OtherCat.Load(DS.Tables(0).Rows(0)("ID"))
                End If
            End If

            RequestSet.ClearRequests()
            ' An item with no category is placed under "Others", so the account steps below always
            ' have a Category name to use.
            If Me.CategoryID = 0 Then Me.CategoryID = OtherCat.CategoryID
            If Not Me.Category Is Nothing Then
                ' With a ParentAccount, the income account is named "Parent:Category" and a
                ' second, other-current-asset account with the category name is made under
                ' InventoryAssetsAccount. Without one, a top-level income account named after the
                ' category is used, described by the item's Description.
                If Not Me.ParentAccount Is Nothing AndAlso Me.ParentAccount.Trim <> "" Then
                    If Not Me.QBAccountExist(RequestSet, SM, Me.ParentAccount & ":" & Me.Category.Name) Then
                        RequestSet.ClearRequests()
                        Me.QBAddAccount(RequestSet, SM, Me.Category.Name, Me.ParentAccount, Me.ParentAccount, 0, Today, QBFC7Lib.ENAccountType.atIncome)
                    End If
                    ' AccountNumber holds the income account's full name here. QBAddItem then
                    ' replaces it with Category.Name whenever CategoryID is above zero.
                    Me.AccountNumber = Me.ParentAccount & ":" & Me.Category.Name
                    ItemName = Me.Category.Name
                    RequestSet.ClearRequests()
                    If Not Me.QBAccountExist(RequestSet, SM, Me.InventoryAssetsAccount & ":" & ItemName) Then
                        RequestSet.ClearRequests()
                        Me.QBAddAccount(RequestSet, SM, Me.Category.Name, Me.InventoryAssetsAccount, ItemName, 0, Today, QBFC7Lib.ENAccountType.atOtherCurrentAsset)
                    End If
                Else
                    If Not Me.QBAccountExist(RequestSet, SM, Me.Category.Name) Then
                        RequestSet.ClearRequests()
                        Me.QBAddAccount(RequestSet, SM, Me.Category.Name, ParentAccount, Me.Description, 0, Today, QBFC7Lib.ENAccountType.atIncome)
                    End If
                    Me.AccountNumber = Me.Category.Name
                    ItemName = Me.Category.Name
                    RequestSet.ClearRequests()
                End If
            End If
            ' The lookup uses the item's own Name, not the category-derived ItemName.
            If Not QBItemExist(RequestSet, SM, Me.Name) Then
                Dim Itm As New Dramelio.Catalog.LineItem
                Itm.Name = ItemName

                RequestSet.ClearRequests()
                ' QBAddItem builds the request from this instance's fields, such as Type, Name,
                ' BasePrice and AccountNumber.
                QBAddItem(RequestSet, SM, Me)
            End If

            ' Save runs whether or not the add succeeded, which persists any new ListID and any
            ' status text gathered in SyncLog.
            Me.Save()

        Catch ex As System.Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Any exception from clearing the session's recovery state is swallowed, so a failed clear
    ''' never stops a sync.
    ''' </summary>
    Private Sub ClearErrorRecovery(ByVal SM As QBFC7Lib.QBSessionManager)
        Try
            SM.ClearErrorRecovery()

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads every case expense type and pushes an item for each one that maps to Service, Tax or
    ''' Discount. Types that stay CaseExpense are skipped. Because the same instance is reused, its
    ''' Name, Type, BasePrice, ParentAccount and AccountNumber are overwritten on every pass.
    ''' </summary>
    Public Sub SyncCaseExpenses(ByVal SM As QBFC7Lib.QBSessionManager)
        Dim RequestSet As QBFC7Lib.IMsgSetRequest
        RequestSet = Common.QbServices.getLatestMsgSetRequest(SM)
        RequestSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
        Dim caseExpenses As New Order.Expenses.CaseExpenseTypeCollection
        caseExpenses.Load()
        For Each CaseExpense As Order.Expenses.CaseExpenseType In caseExpenses
            ' The item name is an underscore plus the enum name, so HourlyLabor becomes
            ' "_HourlyLabor".
            Dim ItemName As String = "_" & CaseExpense.ItemType.ToString
            Me.Name = ItemName
            ClearErrorRecovery(SM)
            ' Type is reset to CaseExpense on each pass, so a value left from the previous pass
            ' cannot leak into the mapping below.
            Me.Type = Catalog.LineItemType.CaseExpense
            If CaseExpense.ItemType = Catalog.CaseExpenseItemType.HourlyLabor Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.CourtFiling _
            Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.MailPostage Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.CopyFax _
            Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.Faxation Then Me.Type = Catalog.LineItemType.Service
            If CaseExpense.ItemType = Catalog.CaseExpenseItemType.Tax Then Me.Type = Catalog.LineItemType.Tax
            If CaseExpense.ItemType = Catalog.CaseExpenseItemType.Discount Then Me.Type = Catalog.LineItemType.Discount
            If Me.Type <> Catalog.LineItemType.CaseExpense Then
                If Type = Catalog.LineItemType.Tax Then
                    ' For tax, the expense's Factor becomes BasePrice, which QbAddSalesTaxItem
                    ' sends as the tax rate. Service and discount items get a price of 0.
                    Me.BasePrice = CaseExpense.Factor
                Else
                    Me.BasePrice = 0
                End If
                ' Faxation, HourlyLabor, MailPostage and CopyFax post to "Services", and
                ' CourtFiling posts to "Delivery". Tax and discount types leave ParentAccount and
                ' AccountNumber as the previous pass set them.
                If CaseExpense.ItemType = Catalog.CaseExpenseItemType.Faxation Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.HourlyLabor _
                    Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.MailPostage Or CaseExpense.ItemType = Catalog.CaseExpenseItemType.CopyFax Then
                    Me.ParentAccount = "Services"
                    Me.AccountNumber = "Services"
                    If Not Me.QBAccountExist(RequestSet, SM, "Services") Then
                        RequestSet.ClearRequests()
                        Me.QBAddAccount(RequestSet, SM, "Services", "", "Service Charge", 0, Today, QBFC7Lib.ENAccountType.atIncome)
                    End If
                ElseIf CaseExpense.ItemType = Catalog.CaseExpenseItemType.CourtFiling Then
                    Me.ParentAccount = "Delivery"
                    Me.AccountNumber = "Delivery"
                    If Not Me.QBAccountExist(RequestSet, SM, "Delivery") Then
                        RequestSet.ClearRequests()
                        Me.QBAddAccount(RequestSet, SM, "Delivery", "", "Delivery Charge", 0, Today, QBFC7Lib.ENAccountType.atIncome)
                    End If

                End If
                ' The lookup for a Service item is the inventory item query, and for a Tax item
                ' the sales tax query. The Discount case in QBItemExist covers discount items.
                If Not Me.QBItemExist(RequestSet, SM, ItemName) Then
                    RequestSet.ClearRequests()
                    QBAddItem(RequestSet, SM, Me)
                End If
            End If

        Next

    End Sub
#End Region

    ''' <summary>
    ''' Appends a service item add for Goods and Service items but does not send it; QBAddItem sends
    ''' it. Truncating Name to 30 characters changes the item's own Name, and that change is kept by
    ''' the later Save. The tax code is "NON", and the price and income account come from BasePrice
    ''' and AccountNumber.
    ''' </summary>
    Private Sub QbAddServiceItem(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim itemService As QBFC7Lib.IItemServiceAdd = requestMsgSet.AppendItemServiceAddRq()


        '-----------------------------------------------------------
        'Add service item 
        '-----------------------------------------------------------
        If Name.Length > 30 Then Name = Name.Substring(0, 30)
        itemService.Name.SetValue(Name)
        itemService.IsActive.SetValue(True)


        If Not Category Is Nothing AndAlso Category.Name.Trim <> "" Then
        End If
        itemService.SalesTaxCodeRef.FullName.SetValue("NON")

        Dim ISalesOrPurchase As String
        ISalesOrPurchase = "SalesOrPurchase"

        Select Case ISalesOrPurchase
            Case "SalesOrPurchase"

                itemService.ORSalesPurchase.SalesOrPurchase.Desc.SetValue(Description)
                '---------------------------------------------------------------------
                ' Here we have used another "Boxed expression" option 
                ' Option for setting either the Price or PricePercent
                '---------------------------------------------------------------------

                Dim PriceOptions As String
                PriceOptions = "Price"

                Select Case PriceOptions
                    Case "Price"
                        ' With PriceOptions fixed to "Price", the item gets a flat price from
                        ' BasePrice, not a percentage.
                        itemService.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.SetValue(BasePrice)
                    Case "PricePercent"
                        itemService.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.SetValue(PricePercent)

                End Select

                'IncomeAccountRef is required if SalesOrPurchase Price is set
                itemService.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName.SetValue(AccountNumber)

            Case "SalesAndPurchase"
                'Sample for SalesAndPurchase

                itemService.ORSalesPurchase.SalesAndPurchase.SalesDesc.SetValue(Name)
                itemService.ORSalesPurchase.SalesAndPurchase.SalesPrice.SetValue(BasePrice)
                itemService.ORSalesPurchase.SalesAndPurchase.IncomeAccountRef.FullName.SetValue(AccountNumber)

                itemService.ORSalesPurchase.SalesAndPurchase.PurchaseDesc.SetValue(Name)
                itemService.ORSalesPurchase.SalesAndPurchase.PurchaseCost.SetValue(PricePercent)
        End Select


        '----------------------------------------------------
        'Important Set IncludeRetElementList to limit the fields 
        'returned in the XML response to those that are actually
        ' required by your application. 
        '-----------------------------------------------------
        itemService.IncludeRetElementList.Add(Name)


    End Sub

    ''' <summary>
    ''' Appends, without sending, a discount item add for OtherKit items. It nests the item under an
    ''' item named after the category, when one is set, and uses BasePrice as the discount rate.
    ''' </summary>
    Private Sub QbAddOtherKit(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim itemDis As QBFC7Lib.IItemDiscountAdd = requestMsgSet.AppendItemDiscountAddRq()

        itemDis.Name.SetValue(Name)
        itemDis.IsActive.SetValue(True)

        If Not Category Is Nothing AndAlso Category.Name.Trim <> "" Then
            itemDis.ParentRef.FullName.SetValue(Category.Name)
        End If

        itemDis.ItemDesc.SetValue(Description)

        itemDis.SalesTaxCodeRef.FullName.SetValue("NON")

        Dim ISalesOrPurchase As String
        ISalesOrPurchase = "DiscountRate"

        Select Case ISalesOrPurchase

            Case "DiscountRate"
                itemDis.ORDiscountRate.DiscountRate.SetValue(BasePrice)

            Case "DiscountRatePercent"

                itemDis.ORDiscountRate.DiscountRatePercent.SetValue(20)

        End Select

        '----------------------------------------------------
        'Important Set IncludeRetElementList to limit the fields 
        'returned in the XML response to those that are actually
        ' required by your application. 
        '-----------------------------------------------------
        itemDis.IncludeRetElementList.Add("ab")


    End Sub

    ''' <summary>
    ''' Used for Kit items. It builds the same kind of unsent discount add, with the category as
    ''' parent and BasePrice as the rate.
    ''' </summary>
    Private Sub QbAddItemKit(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim itemDis As QBFC7Lib.IItemDiscountAdd = requestMsgSet.AppendItemDiscountAddRq()

        itemDis.Name.SetValue(Name)
        itemDis.IsActive.SetValue(True)

        If Not Category Is Nothing AndAlso Category.Name.Trim <> "" Then
            itemDis.ParentRef.FullName.SetValue(Category.Name)
        End If

        itemDis.ItemDesc.SetValue(Description)

        itemDis.SalesTaxCodeRef.FullName.SetValue("NON")

        Dim ISalesOrPurchase As String
        ISalesOrPurchase = "DiscountRate"

        Select Case ISalesOrPurchase

            Case "DiscountRate"
                itemDis.ORDiscountRate.DiscountRate.SetValue(BasePrice)

            Case "DiscountRatePercent"

                itemDis.ORDiscountRate.DiscountRatePercent.SetValue(20)

        End Select

        '----------------------------------------------------
        'Important Set IncludeRetElementList to limit the fields 
        'returned in the XML response to those that are actually
        ' required by your application. 
        '-----------------------------------------------------
        itemDis.IncludeRetElementList.Add("ab")


    End Sub

    ''' <summary>
    ''' Used for NonInventory items. It appends the same unsent discount add shape, with the
    ''' category as parent and BasePrice as the rate.
    ''' </summary>
    Private Sub QbAddNonInventoryItem(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim itemDis As QBFC7Lib.IItemDiscountAdd = requestMsgSet.AppendItemDiscountAddRq()

        itemDis.Name.SetValue(Name)
        itemDis.IsActive.SetValue(True)


        If Not Category Is Nothing AndAlso Category.Name.Trim <> "" Then
            itemDis.ParentRef.FullName.SetValue(Category.Name)
        End If

        itemDis.ItemDesc.SetValue(Description)

        itemDis.SalesTaxCodeRef.FullName.SetValue("NON")


        Dim ISalesOrPurchase As String
        ISalesOrPurchase = "DiscountRate"

        Select Case ISalesOrPurchase

            Case "DiscountRate"
                itemDis.ORDiscountRate.DiscountRate.SetValue(BasePrice)

            Case "DiscountRatePercent"

                itemDis.ORDiscountRate.DiscountRatePercent.SetValue(20)

        End Select

        '----------------------------------------------------
        'Important Set IncludeRetElementList to limit the fields 
        'returned in the XML response to those that are actually
        ' required by your application. 
        '-----------------------------------------------------
        itemDis.IncludeRetElementList.Add("ab")


    End Sub

    ''' <summary>
    ''' Makes sure the default inventory-asset and cost-of-goods-sold system accounts exist in
    ''' QuickBooks, adding them as top-level accounts if needed. It then appends, without sending,
    ''' an inventory item add that refers to both accounts by name.
    ''' </summary>
    Private Sub QbAddInventoryItem(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)


        Dim AcctAsset, AcctCOGS As Dramelio.Interfaces.ISystemAccount
        AcctAsset = Dramelio.Financial.Accounts.Accountant.GetDefaultSysAccount(Financial.Accounts.DefaultAccountType.INVENTORY_ASSETS)
        Dim AssetAcc As Dramelio.Interfaces.IFinancialAccount
        ' CType throws InvalidCastException if the system account object does not also implement
        ' IFinancialAccount.
        AssetAcc = CType(AcctAsset, Interfaces.IFinancialAccount)
        If Not QBAccountExist(requestMsgSet, SM, AssetAcc.Account.Name) Then
            ' A Nothing parent makes a top-level account. The account number is passed as its
            ' description, and the account's opening balance and creation date are carried over.
            Me.QBAddAccount(requestMsgSet, SM, AssetAcc.Account.Name, Nothing, AssetAcc.AccountNumber, AssetAcc.Account.OpenBalance, AcctAsset.Account.CreateDate, QBFC7Lib.ENAccountType.atOtherAsset)
        End If

        AcctCOGS = Dramelio.Financial.Accounts.Accountant.GetDefaultSysAccount(Financial.Accounts.DefaultAccountType.COSTOFGOODSSOLD)
        Dim COGSAcc As Interfaces.IFinancialAccount = CType(AcctCOGS, Interfaces.IFinancialAccount)
        If Not QBAccountExist(requestMsgSet, SM, COGSAcc.Account.Name) Then
            Me.QBAddAccount(requestMsgSet, SM, COGSAcc.Account.Name, Nothing, COGSAcc.AccountNumber, COGSAcc.Account.OpenBalance, AcctCOGS.Account.CreateDate, QBFC7Lib.ENAccountType.atCostOfGoodsSold)
        End If
        Dim InvAddRq As QBFC7Lib.IItemInventoryAdd
        ClearErrorRecovery(SM)
        ' The account lookups and adds above send their own requests through this set, so it is
        ' cleared before the item add is appended.
        requestMsgSet.ClearRequests()
        InvAddRq = requestMsgSet.AppendItemInventoryAddRq()

        InvAddRq.Name.SetValue(Name)
        InvAddRq.IsActive.SetValue(True)
        InvAddRq.AssetAccountRef.FullName.SetValue(AssetAcc.Account.Name)
        InvAddRq.COGSAccountRef.FullName.SetValue(COGSAcc.Account.Name)
        ' The income account is the category name only when CategoryID is above zero. Otherwise no
        ' income account is set in this method.
        If Me.CategoryID > 0 Then InvAddRq.IncomeAccountRef.FullName.SetValue(Me.Category.Name)
        InvAddRq.SalesDesc.SetValue(Me.Description)
        InvAddRq.ReorderPoint.SetValue(ReorderQTY)
        InvAddRq.SalesPrice.SetValue(BasePrice)
        InvAddRq.PurchaseCost.SetValue(UnitCost)

        InvAddRq.PurchaseDesc.SetValue(Description)
        InvAddRq.IncludeRetElementList.Add(Name)
        InvAddRq.SalesTaxCodeRef.FullName.SetValue("NON")
    End Sub

    ''' <summary>
    ''' Makes sure the default sales-tax system account exists, adding it as an expense account if
    ''' needed. It then appends a sales tax item add with BasePrice as the rate and a tax vendor
    ''' that is found or created locally and synced before the item is sent.
    ''' </summary>
    Private Sub QbAddSalesTaxItem(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim TaxAccount As Dramelio.Interfaces.ISystemAccount
        TaxAccount = Financial.Accounts.Accountant.GetDefaultSysAccount(Financial.Accounts.DefaultAccountType.SALES_TAX)
        Dim TaxAcc As Interfaces.IFinancialAccount = CType(TaxAccount, Interfaces.IFinancialAccount)
        Dim CreateDate As Date = TaxAccount.Account.CreateDate
        If Not QBAccountExist(requestMsgSet, SM, TaxAcc.Account.Name) Then
            Me.QBAddAccount(requestMsgSet, SM, TaxAcc.Account.Name, Nothing, TaxAcc.AccountNumber, TaxAcc.Account.OpenBalance, CreateDate, QBFC7Lib.ENAccountType.atExpense)
        End If
        Dim itemTax As QBFC7Lib.IItemSalesTaxAdd
        ClearErrorRecovery(SM)
        requestMsgSet.ClearRequests()
        itemTax = requestMsgSet.AppendItemSalesTaxAddRq()

        itemTax.Name.SetValue(Name)
        itemTax.IsActive.SetValue(True)
        itemTax.ItemDesc.SetValue(Description)
        itemTax.TaxRate.SetValue(BasePrice)
        Dim vendor As New Inventory.Vendors
        ' The filter matches active vendors named exactly 'Sales Tax Agency(POS)'. Only the first
        ' match is used.
        vendor.Load(" Status=" & Common.ObjectStatus.Active & " and Name ='Sales Tax Agency(POS)'")
        Dim vendorSync As New VendorSync
        If vendor.Count = 0 Then
            vendorSync.Name = "Sales Tax Agency(POS)"
            vendorSync.Status = Common.ObjectStatus.Active
            vendorSync.Save()
        Else
            vendorSync.Load(vendor(0).VendorID)
        End If

        vendorSync.SyncType = Dramelio.QuickBooks.SyncType.DBMaster
        ' The vendor is synced before QBAddItem sends this request set, so its name is the one
        ' sent in TaxVendorRef.
        vendorSync.SyncQB(SM)

        itemTax.TaxVendorRef.FullName.SetValue(vendorSync.Name)
    End Sub

    ''' <summary>
    ''' Makes sure the default other-labor cost account exists, adding it as an expense account if
    ''' needed. It then appends a discount item add that posts to that account and uses BasePrice as
    ''' the discount rate; in SyncCaseExpenses that rate is 0.
    ''' </summary>
    Private Sub QbAddDiscountItem(ByRef requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager)
        Dim LaborAccount As Dramelio.Interfaces.ISystemAccount
        LaborAccount = Dramelio.Financial.Accounts.Accountant.GetDefaultSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.COST_OTHER_LABOR)
        Dim LaborAcc As Interfaces.IFinancialAccount = CType(LaborAccount, Interfaces.IFinancialAccount)
        Dim CreateDate As Date = LaborAccount.Account.CreateDate
        If Not QBAccountExist(requestMsgSet, SM, LaborAcc.Account.Name) Then
            Me.QBAddAccount(requestMsgSet, SM, LaborAcc.Account.Name, Nothing, LaborAcc.AccountNumber, LaborAcc.Account.OpenBalance, CreateDate, QBFC7Lib.ENAccountType.atExpense)
        End If
        Dim itemDis As QBFC7Lib.IItemDiscountAdd
        ClearErrorRecovery(SM)
        requestMsgSet.ClearRequests()
        itemDis = requestMsgSet.AppendItemDiscountAddRq()


        itemDis.AccountRef.FullName.SetValue(LaborAcc.Account.Name)
        itemDis.Name.SetValue(Name)
        itemDis.IsActive.SetValue(True)
        itemDis.ItemDesc.SetValue(Description)
        itemDis.SalesTaxCodeRef.FullName.SetValue("NON")
        Dim ISalesOrPurchase As String
        ISalesOrPurchase = "DiscountRate"

        Select Case ISalesOrPurchase

            Case "DiscountRate"
                itemDis.ORDiscountRate.DiscountRate.SetValue(BasePrice)

            Case "DiscountRatePercent"

                itemDis.ORDiscountRate.DiscountRatePercent.SetValue(20)

        End Select


        '----------------------------------------------------
        'Important Set IncludeRetElementList to limit the fields 
        'returned in the XML response to those that are actually
        ' required by your application. 
        '-----------------------------------------------------
        itemDis.IncludeRetElementList.Add(Name)
    End Sub

    ''' <summary>
    ''' Adds this item to QuickBooks. It skips Bundle, SetItem, InventoryGroup and FeeItem, and
    ''' returns at once on a Nothing request set. Otherwise a builder chosen by Type appends the add
    ''' request, the set is sent, and either the first failure message or the new ListID is
    ''' recorded.
    ''' </summary>
    Public Sub QBAddItem(ByVal requestMsgSet As QBFC7Lib.IMsgSetRequest, ByVal SM As QBFC7Lib.QBSessionManager, ByVal Itm As Dramelio.Catalog.LineItem)

        Try

            If Type = Catalog.LineItemType.Bundle Or Type = Catalog.LineItemType.SetItem _
             Or Type = Catalog.LineItemType.InventoryGroup Or Type = Catalog.LineItemType.FeeItem Then Exit Sub

            If requestMsgSet Is Nothing Then Exit Sub

            ClearErrorRecovery(SM)
            ' A categorised item always posts to the account named after its category. Otherwise
            ' AccountNumber is kept as set, including the full "Parent:Category" name SyncQB may
            ' have assigned.
            If AccountNumber.Trim = "" And CategoryID = 0 Then
            ElseIf CategoryID > 0 Then
                AccountNumber = Category.Name
            End If

            ' Goods and Service share the service builder. PurchaseItem is the only type sent as
            ' an inventory item, and Kit, NonInventory, OtherKit and Discount all produce discount
            ' item adds.
            Select Case Type
                Case Catalog.LineItemType.Goods, Catalog.LineItemType.Service
                    QbAddServiceItem(requestMsgSet, SM)
                Case Catalog.LineItemType.PurchaseItem
                    QbAddInventoryItem(requestMsgSet, SM)
                Case Catalog.LineItemType.Kit
                    QbAddItemKit(requestMsgSet, SM)
                Case Catalog.LineItemType.NonInventory
                    QbAddNonInventoryItem(requestMsgSet, SM)
                Case Catalog.LineItemType.OtherKit
                    QbAddOtherKit(requestMsgSet, SM)
                Case Catalog.LineItemType.Discount
                    QbAddDiscountItem(requestMsgSet, SM)
                Case Catalog.LineItemType.Tax
                    QbAddSalesTaxItem(requestMsgSet, SM)

            End Select

            '-----------------------------------------------------------
            'Send the Item to the Quickbooks
            '-----------------------------------------------------------
            Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = SM.DoRequests(requestMsgSet)

            '-----------------------------------------------------------
            'Retrieve the Failure Response from Quickbooks
            '----------------------------------------------------------- 
            If Not responseMsgSet.ResponseList Is Nothing AndAlso responseMsgSet.ResponseList.GetAt(0).StatusCode <> 0 Then
                ' Only the first response is read, and its message is appended with no separator,
                ' so messages from several failures run together.
                Me.SyncLog = Me.SyncLog & responseMsgSet.ResponseList.GetAt(0).StatusMessage
            ElseIf Not responseMsgSet.ResponseList Is Nothing Then
                ' The added item's ListID is kept (Save follows), by which the next sync finds it.
                Me.ListID = CObj(responseMsgSet.ResponseList.GetAt(0).Detail).ListID.GetValue
            End If

        Catch ex As System.Exception
            Throw
        End Try

    End Sub

    Private m_SyncLog As String
    ''' <summary>
    ''' Starts as Nothing; concatenating with Nothing in VB treats it as an empty string, so the
    ''' first message is stored as it is.
    ''' </summary>
    Public Property SyncLog() As String
        Get
            Return m_SyncLog
        End Get
        Set(ByVal value As String)
            m_SyncLog = value
        End Set
    End Property

    ''' <summary>
    ''' Read from the Accountant on every access, with no caching, unlike COGSAccount.
    ''' </summary>
    Public ReadOnly Property InventoryAssetsAccount As String Implements IQBItem.InventoryAssetsAccount
        Get
            Return Dramelio.Financial.Accounts.Accountant.accInventoryAssets().Account.Name
        End Get
    End Property
    Private m_COGSACCOUNT As String
    Public ReadOnly Property COGSAccount As String Implements IQBItem.COGSAccount
        Get
            ' Looked up from CostAccountID on the first read and cached. Later changes to
            ' CostAccountID are not reflected in this value.
            If m_COGSACCOUNT Is Nothing Then m_COGSACCOUNT = (New Financial.Accounts.Account(CostAccountID)).Name
            Return m_COGSACCOUNT
        End Get
    End Property
    Public ReadOnly Property Account As String Implements IQBItem.Account
        Get
            Return Category.Name
        End Get
    End Property
    Private m_SyncType As SyncType
    ''' <summary>
    ''' SyncQB returns without sending anything when this is QBMaster. SyncCaseExpenses does not
    ''' check it.
    ''' </summary>
    Public Property SyncType() As SyncType
        Get
            Return m_SyncType
        End Get
        Set(ByVal value As SyncType)
            m_SyncType = value
        End Set
    End Property
End Class
End Namespace
