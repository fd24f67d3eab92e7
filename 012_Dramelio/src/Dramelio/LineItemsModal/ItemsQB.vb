' Reconciles the catalog's line items in the database with the item list read from QuickBooks
' through QBFC, in the direction chosen by SyncType. SyncQB first loads both sides and pairs them
' in two passes: database rows against QuickBooks items, then QuickBooks items against database
' rows, by lowercased name or ListID. Only after that does it open a session, if none was given.
' One branch per SyncType then pushes database items to QuickBooks through ItemSync.SyncQB, saves
' QuickBooks items into the database through GetItemFromQBItem, or does both. Progress goes out
' through the SyncStart, SyncingItem and SyncFinished events, and the shared QBItemList filled at
' the start is what both CheckExist overloads and the branches read.
Imports Dramelio.Common.QbServices
Imports Dramelio.QuickBooks
Imports Dramelio.Data.Tools.DBFunctions
Imports Dramelio.Common.Services
Imports Dramelio.Common.SQLS
Imports System.Data.SqlClient
Namespace Dramelio.LineItemsModal
    ''' <summary>
    ''' An instance holds only the sync direction and a log string. QBItemList and Silent are
    ''' Shared, so every instance sees the list left by the latest SyncQB run.
    ''' </summary>
    Public Class ItemsQB
        Inherits Catalog.ItemsCollection
        Implements QuickBooks.IQBSync

        ''' <summary>
        ''' Raised twice per run: first with a count of 10 before any data is read, then with the
        ''' real total of database rows plus QuickBooks items. For example, 40 rows and 25 items
        ''' give 65.
        ''' </summary>
        Public Event SyncStart(ByVal sender As Object, ByVal ItemsCount As Integer)
        ''' <summary>
        ''' ItemIndex counts from 1 in the database passes and from 0 in the pass over the
        ''' QuickBooks list. ItemsCount is the size of the collection walked in that pass, not the
        ''' grand total from SyncStart.
        ''' </summary>
        Public Event SyncingItem(ByVal sender As Object, ByVal ItemIndex As Integer, ByVal ItemsCount As Integer, ByVal text As String)
        Public Event SyncFinished(ByVal sender As Object)
        Private m_SyncType As QuickBooks.SyncType
        ''' <summary>
        ''' Filled by SyncQB from getQBItems and left in place afterwards. When it is Nothing, the
        ''' name/ListID lookup finds nothing and every database row counts as new.
        ''' </summary>
        Friend Shared QBItemList As QBFC7Lib.IORItemRetList
        Private m_SyncLog As String
        ''' <summary>
        ''' When False, errors are logged and then rethrown to the caller; when True, they are only
        ''' written to the event log.
        ''' </summary>
        Private Shared Silent As Boolean = False

        ''' <summary>
        ''' Finds the QuickBooks item in QBItemList for a database row. Within each item the ListID
        ''' is compared exactly first, then the name, so the first list entry matching either wins.
        ''' Only service, other-charge and sales-tax items can match; other kinds are passed over.
        ''' ItName must already be lowercased and trimmed, since only the QuickBooks side is
        ''' normalized here. Example: row name "labor" matches an item whose FullName is " Labor"
        ''' even when the ListIDs differ.
        ''' </summary>
        Private Shared Function CheckExist(ByVal ItName As String, ByVal ListID As String) As QBFC7Lib.IORItemRet
            Dim i As Integer
            Dim found As Boolean = False
            found = False
            If QBItemList Is Nothing Then
                Return Nothing
            End If
            Dim Itm As QBFC7Lib.IORItemRet
            For i = 0 To QBItemList.Count - 1
                Itm = QBItemList.GetAt(i)
                Select Case Itm.ortype
                    Case QBFC7Lib.ENORItemRet.orirItemServiceRet
                        If Itm.ItemServiceRet.ListID.GetValue = ListID Then
                            found = True
                            Return Itm
                        End If
                        If Itm.ItemServiceRet.FullName.GetValue.ToString.ToLower.Trim = ItName Then
                            found = True
                            Return Itm
                        End If
                    Case QBFC7Lib.ENORItemRet.orirItemOtherChargeRet
                        If Itm.ItemOtherChargeRet.ListID.GetValue = ListID Then
                            found = True
                            Return Itm
                        End If
                        If Itm.ItemOtherChargeRet.FullName.GetValue.ToString.ToLower.Trim = ItName Then
                            found = True
                            Return Itm
                        End If
                    Case QBFC7Lib.ENORItemRet.orirItemSalesTaxRet
                        If Itm.ItemSalesTaxRet.ListID.GetValue = ListID Then
                            found = True
                            Return Itm
                        End If
                        ' Sales-tax items are compared on their short Name rather than FullName.
                        If Itm.ItemSalesTaxRet.Name.GetValue.ToString.ToLower.Trim = ItName Then
                            found = True
                            Return Itm
                        End If
                End Select
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Returns the short Name, not FullName, for eleven QuickBooks item kinds, and an empty
        ''' string for any other kind. CheckExist uses it for the kinds it does not read itself.
        ''' </summary>
        Private Shared Function GetQbItemName(ByVal It As QBFC7Lib.IORItemRet, Optional ByVal FullName As Boolean = True) As String
            Select Case It.ortype
                Case QBFC7Lib.ENORItemRet.orirItemServiceRet
                    Return It.ItemServiceRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemOtherChargeRet
                    Return It.ItemOtherChargeRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemSalesTaxRet
                    Return It.ItemSalesTaxRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemNonInventoryRet
                    Return It.ItemNonInventoryRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemDiscountRet
                    Return It.ItemDiscountRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemFixedAssetRet
                    Return It.ItemFixedAssetRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemGroupRet
                    Return It.ItemGroupRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemInventoryAssemblyRet
                    Return It.ItemInventoryAssemblyRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemInventoryRet
                    Return It.ItemInventoryRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemSalesTaxGroupRet
                    Return It.ItemSalesTaxGroupRet.Name.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemSubtotalRet
                    Return It.ItemSubtotalRet.Name.GetValue
            End Select
            Return ""
        End Function
        ''' <summary>
        ''' Builds the ItemSync to save for a QuickBooks item. The matching database record, found
        ''' by name or ListID, is reused so that the save updates it; otherwise a new ItemSync is
        ''' started. The QuickBooks values are then laid over it. Only service, other-charge,
        ''' sales-tax and discount items convert; any other kind gives Nothing, which callers skip.
        ''' </summary>
        Private Shared Function GetItemFromQBItem(ByVal QBItem As QBFC7Lib.IORItemRet) As ItemSync

            Dim It As New ItemSync
            Dim itInDb As ItemSync
            Select Case QBItem.ortype
                Case QBFC7Lib.ENORItemRet.orirItemServiceRet
                    itInDb = CheckExist(QBItem)
                    If Not itInDb Is Nothing Then
                        It = itInDb
                    Else
                        ' Only a new service item gets a type here, and SyncQB overwrites Type
                        ' with the QuickBooks ortype after the call.
                        It.Type = Catalog.LineItemType.Service
                    End If
                    ' Name and Code both take FullName, so a sub-item keeps its parent path joined
                    ' by a colon. SyncQB relies on that colon to hold the item back for
                    ' AnalyizeItem.
                    It.Name = QBItem.ItemServiceRet.FullName.GetValue
                    If Not QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price Is Nothing Then
                        It.BasePrice = QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue
                    End If
                    If Not QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent Is Nothing Then
                        It.PricePercent = QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.GetValue
                    End If
                    If Not QBItem.ItemServiceRet.IsActive Is Nothing Then
                        ' Maps the QuickBooks active flag onto ObjectStatus. When QuickBooks sends
                        ' no flag, the status already on a reused record stays.
                        It.Active = IIf(QBItem.ItemServiceRet.IsActive.GetValue, Common.ObjectStatus.Active, Common.ObjectStatus.InActive)
                    End If
                    If Not QBItem.ItemServiceRet.FullName Is Nothing Then
                        It.Code = QBItem.ItemServiceRet.FullName.GetValue
                    End If
                    If Not QBItem.ItemServiceRet.ORSalesPurchase Is Nothing Then
                        If Not QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.AccountRef Is Nothing Then
                            If Not QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName Is Nothing Then
                                It.AccountNumber = QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName.GetValue
                            End If

                        End If
                        If Not QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.Desc Is Nothing Then
                            It.Description = QBItem.ItemServiceRet.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                        End If
                    End If
                    If Not QBItem.ItemServiceRet.ListID Is Nothing Then
                        It.ListID = QBItem.ItemServiceRet.ListID.GetValue
                    End If

                ' Unlike a service item, a new other-charge item gets no Type here and depends on
                ' the ortype assigned in SyncQB.
                Case QBFC7Lib.ENORItemRet.orirItemOtherChargeRet
                    itInDb = CheckExist(QBItem)
                    If Not itInDb Is Nothing Then
                        It = itInDb
                    End If
                    It.Name = QBItem.ItemOtherChargeRet.FullName.GetValue
                    If Not QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price Is Nothing Then
                        It.BasePrice = QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.Price.GetValue
                    End If
                    If Not QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent Is Nothing Then
                        It.PricePercent = QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.ORPrice.PricePercent.GetValue
                    End If
                    If Not QBItem.ItemOtherChargeRet.IsActive Is Nothing Then
                        It.Active = IIf(QBItem.ItemOtherChargeRet.IsActive.GetValue, Common.ObjectStatus.Active, Common.ObjectStatus.InActive)
                    End If
                    If Not QBItem.ItemOtherChargeRet.FullName Is Nothing Then
                        It.Code = QBItem.ItemOtherChargeRet.FullName.GetValue
                    End If
                    If Not QBItem.ItemOtherChargeRet.ORSalesPurchase Is Nothing Then
                        If Not QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.AccountRef Is Nothing AndAlso Not QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName Is Nothing Then
                            It.AccountNumber = QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.AccountRef.FullName.GetValue
                        End If
                        If Not QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.Desc Is Nothing Then
                            It.Description = QBItem.ItemOtherChargeRet.ORSalesPurchase.SalesOrPurchase.Desc.GetValue
                        End If
                    End If
                    If Not QBItem.ItemOtherChargeRet.ListID Is Nothing Then
                        It.ListID = QBItem.ItemOtherChargeRet.ListID.GetValue
                    End If
                Case QBFC7Lib.ENORItemRet.orirItemSalesTaxRet
                    itInDb = CheckExist(QBItem)
                    If Not itInDb Is Nothing Then
                        It = itInDb
                    End If
                    ' Sales-tax items use their short Name for both Name and Code.
                    It.Name = QBItem.ItemSalesTaxRet.Name.GetValue
                    If Not QBItem.ItemSalesTaxRet.TaxRate Is Nothing Then
                        ' The tax rate is stored in BasePrice, and further down the tax vendor's
                        ' full name goes into AccountNumber.
                        It.BasePrice = QBItem.ItemSalesTaxRet.TaxRate.GetValue
                    End If
                    If Not QBItem.ItemSalesTaxRet.IsActive Is Nothing Then
                        It.Active = IIf(QBItem.ItemSalesTaxRet.IsActive.GetValue, Common.ObjectStatus.Active, Common.ObjectStatus.InActive)
                    End If
                    If Not QBItem.ItemSalesTaxRet.Name Is Nothing Then
                        It.Code = QBItem.ItemSalesTaxRet.Name.GetValue
                    End If
                    If Not QBItem.ItemSalesTaxRet.TaxVendorRef Is Nothing AndAlso Not QBItem.ItemSalesTaxRet.TaxVendorRef.FullName Is Nothing Then
                        It.AccountNumber = QBItem.ItemSalesTaxRet.TaxVendorRef.FullName.GetValue
                    End If
                    If Not QBItem.ItemSalesTaxRet.ItemDesc Is Nothing Then
                        It.Description = QBItem.ItemSalesTaxRet.ItemDesc.GetValue
                    End If
                    If Not QBItem.ItemSalesTaxRet.ListID Is Nothing Then
                        It.ListID = QBItem.ItemSalesTaxRet.ListID.GetValue
                    End If
                ' Discount items copy no price, so the record keeps whatever BasePrice it already
                ' had, or the default for a new one.
                Case QBFC7Lib.ENORItemRet.orirItemDiscountRet

                    itInDb = CheckExist(QBItem)
                    If Not itInDb Is Nothing Then
                        It = itInDb
                    End If
                    It.Name = QBItem.ItemDiscountRet.Name.GetValue
                    If Not QBItem.ItemDiscountRet.IsActive Is Nothing Then
                        It.Active = IIf(QBItem.ItemDiscountRet.IsActive.GetValue, Common.ObjectStatus.Active, Common.ObjectStatus.InActive)
                    End If
                    If Not QBItem.ItemDiscountRet.Name Is Nothing Then
                        It.Code = QBItem.ItemDiscountRet.Name.GetValue
                    End If
                    If Not QBItem.ItemDiscountRet.AccountRef Is Nothing AndAlso Not QBItem.ItemDiscountRet.AccountRef.FullName Is Nothing Then
                        It.AccountNumber = QBItem.ItemDiscountRet.AccountRef.FullName.GetValue
                    End If
                    If Not QBItem.ItemDiscountRet.ItemDesc Is Nothing Then
                        It.Description = QBItem.ItemDiscountRet.ItemDesc.GetValue
                    End If
                    If Not QBItem.ItemDiscountRet.ListID Is Nothing Then
                        It.ListID = QBItem.ItemDiscountRet.ListID.GetValue
                    End If
                Case Else
                    Return Nothing
            End Select
            Return It
        End Function
        ''' <summary>Without a session: SyncQB opens one itself.</summary>
        Public Sub SyncQB()
            SyncQB(Nothing)
        End Sub
        ''' <summary>
        ''' Runs in three stages: read and pair both sides, run the branch for SyncType, then sync
        ''' terms and case expenses and analyze colon-named items. Any exception is written to the
        ''' event log and rethrown unless Silent. The Finally block ends and closes Sm whether the
        ''' caller passed it in or it was opened here, so the session is closed once this returns.
        ''' </summary>
        Public Sub SyncQB(ByVal Sm As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB
            Dim res As Integer = 0
            Dim m_Items As Catalog.ItemsCollection
            Dim sp As Boolean
            Dim ListID As String
            Dim FullName As String
            Dim ItName As String
            Dim QbExtraItems As ArrayList
            Dim Qbioritem As QBFC7Lib.IORItemRet
            Dim ItStatus As ItemSync


            RaiseEvent SyncStart(Nothing, 10)
            Try
                ' Must run before any CheckExist call below, since both overloads read this shared
                ' list.
                QBItemList = getQBItems()
                ItName = ""
                FullName = ""
                ListID = ""
                ' Replaces the shared AllItems table with a fresh read of every base item, so the
                ' pairing and the branches work from the same snapshot.
                Catalog.ItemsCollection.AllItems = New DataTable
                Fill(Catalog.ItemsCollection.AllItems, Sqls.GetIt(SQPE.BaseItemsSQL), GetConnectionString)
                QbExtraItems = New ArrayList
                m_Items = New Catalog.ItemsCollection
                sp = False
                Dim QBItems As New ArrayList
                Dim UpdateInQb As New ArrayList
                Dim NewItems As New ArrayList
                Dim _I As Integer = 0
                RaiseEvent SyncStart(Nothing, Catalog.ItemsCollection.AllItems.Rows.Count + If(QBItemList IsNot Nothing, QBItemList.Count, 0))
                ' First pass, database to QuickBooks. A row with no QuickBooks match by name or
                ' ListID goes to NewItems as a DataRow; a matched row adds its QuickBooks item to
                ' QBItems.
                For Each Drw As DataRow In Catalog.ItemsCollection.AllItems.Rows
                    Qbioritem = CheckExist(Drw("Name").ToString.ToLower.Trim, Drw("ListID").ToString)
                    _I = _I + 1
                    If Qbioritem Is Nothing Then
                        RaiseEvent SyncingItem(Nothing, _I, Catalog.ItemsCollection.AllItems.Rows.Count, "Adding To Db Items")
                        NewItems.Add(Drw)
                    Else
                        RaiseEvent SyncingItem(Nothing, _I, Catalog.ItemsCollection.AllItems.Rows.Count, "Updating To Db Items")
                        QBItems.Add(Qbioritem)
                    End If
                Next
                Dim ItemsQbNotInDb As New ArrayList
                ' Second pass, QuickBooks to database. Each QuickBooks item is looked up in the
                ' database by short name or ListID; unmatched items go to ItemsQbNotInDb, and
                ' matched ones add their database record to UpdateInQb.
                If Not QBItemList Is Nothing Then
                    For i As Integer = 0 To QBItemList.Count - 1
                        ItStatus = New ItemSync
                        Qbioritem = QBItemList.GetAt(i)
                        Dim ItDb As ItemSync = CheckExist(Qbioritem)
                        If ItDb Is Nothing Then
                            ItemsQbNotInDb.Add(Qbioritem)
                            RaiseEvent SyncingItem(Nothing, i, QBItemList.Count, "Adding to Quick Book Items")
                        Else
                            UpdateInQb.Add(ItDb)
                            RaiseEvent SyncingItem(Nothing, i, QBItemList.Count, "Updating Quick Book Items")
                        End If
                    Next
                End If

                ' The session is opened only after both passes. From here on, every exit goes
                ' through the Finally block that closes it.
                If Sm Is Nothing Then
                    OpenQBSession(Sm)
                End If
                ' Cleared so that only messages raised by the saves below are reported.
                ShowError = ""
                ' DBMaster pushes every database row to QuickBooks, matched or not. Each row is
                ' reloaded by ID and given the parent account before its own SyncQB runs.
                If SyncType = QuickBooks.SyncType.DBMaster Then
                    Dim ind As Integer = 0
                    For Each Drw As DataRow In Catalog.ItemsCollection.AllItems.Rows
                        Dim ItQB As New ItemSync()
                        ItQB.Load(Drw("ID"))
                        ind = ind + 1
                        ItQB.ParentAccount = QbParentAccount
                        ItQB.SyncType = SyncType
                        ItQB.SyncQB(Sm)
                        RaiseEvent SyncingItem(Nothing, ind, Catalog.ItemsCollection.AllItems.Rows.Count, "Saving Qb Item ")
                    Next

                ElseIf SyncType = QuickBooks.SyncType.QBMaster Then
                    'Deactivate All Db Items
                    For Each Drw As DataRow In NewItems
                        ' QBMaster first deactivates each database item that has no QuickBooks
                        ' counterpart, then rebuilds the database side from the QuickBooks list.
                        Dim ItDb As New ItemSync()
                        ItDb.SyncType = SyncType
                        ItDb.Load(Drw("ID"))
                        ItDb.Deactivate()
                    Next

                    ' Every QuickBooks item is converted in list order; kinds that
                    ' GetItemFromQBItem cannot convert are skipped.
                    For index As Integer = 0 To QBItemList.Count - 1
                        RaiseEvent SyncingItem(Nothing, index, QBItemList.Count, "Updating Qb Item")
                        Qbioritem = QBItemList.GetAt(index)
                        Dim ItDb As ItemSync = GetItemFromQBItem(Qbioritem)

                        If ItDb Is Nothing Then
                            Continue For
                        End If
                        ' Type takes the raw QuickBooks ortype value, replacing anything set from
                        ' the database record.
                        ItDb.Type = Qbioritem.ortype
                        ' A name containing a colon, such as "Consulting:Senior", is a QuickBooks
                        ' sub-item path. It is not saved here but collected for AnalyizeItem at
                        ' the end.
                        If InStr(1, ItDb.Name, ":") > 0 Then
                            QbExtraItems.Add(ItDb)
                        Else
                            ItDb.SyncType = SyncType
                            ' A Save result of 0 counts as failure and jumps to er, leaving the
                            ' loop. The Finally block still runs on the way out and closes the
                            ' session before er raises ShowError.
                            If (ItDb.Save() <> 0) Then
                                res = res + 1
                            Else
                                GoTo er
                            End If
                        End If
                        ' Messages left in ShowError by a save are appended to the item's SyncLog
                        ' and logged, then cleared so the next item starts clean. In this branch
                        ' they do not stop the loop.
                        If Not ShowError = "" Then
                            ItDb.SyncLog = ItDb.SyncLog & ShowError
                            ItDb.SyncType = SyncType
                            WriteToEventLog(ShowError, EventLogEntryType.Error, "System")
                            ShowError = ""
                        End If
                    Next
                ElseIf SyncType = QuickBooks.SyncType.SyncTwoWaysDBMaster Then
                    'Sync From Db to Qb Then From Qb to Db 

                    Dim ind As Integer = 0
                    ' SyncTwoWaysDBMaster runs three steps in order: push database-only rows to
                    ' QuickBooks, save QuickBooks-only items into the database, then overwrite
                    ' matched database records from their QuickBooks items.
                    For Each Drw As DataRow In NewItems
                        ind = ind + 1
                        RaiseEvent SyncingItem(Nothing, ind, NewItems.Count, "Updating Db Item")
                        Dim ItQB As New ItemSync()
                        ItQB.Load(Drw("ID"))
                        ItQB.ParentAccount = QbParentAccount
                        ItQB.SyncType = SyncType
                        ItQB.SyncQB(Sm)

                    Next
                    ind = 0
                    For Each QbOnlyItem As QBFC7Lib.IORItemRet In ItemsQbNotInDb
                        ind = ind + 1
                        RaiseEvent SyncingItem(Nothing, ind, ItemsQbNotInDb.Count, "Updating Qb Item")
                        Dim Item = GetItemFromQBItem(QbOnlyItem)
                        If Item Is Nothing Then Continue For
                        Item.SyncType = SyncType
                        ' The Save result is not checked for QuickBooks-only items, so a failed
                        ' insert here does not jump to er.
                        Item.Save()
                    Next
                    ind = 0
                    ' QBItems holds the QuickBooks side of each database row matched in the first
                    ' pass, so a QuickBooks item matched by several rows is processed once per
                    ' row.
                    For Each Qbioritem In QBItems
                        ind = ind + 1
                        RaiseEvent SyncingItem(Nothing, ind, QBItems.Count, "Updating DB Item")
                        Dim Item = GetItemFromQBItem(Qbioritem)
                        If Item Is Nothing Then
                            Continue For
                        End If
                        If Not Item Is Nothing Then
                            Item.Type = Qbioritem.ortype

                            Item.SyncType = SyncType
                            If InStr(1, Item.Name, ":") > 0 Then
                                QbExtraItems.Add(Item)
                            Else
                                If (Item.Save() <> 0) Then
                                    res = res + 1
                                Else
                                    GoTo er
                                End If
                            End If
                        End If

                        ' Unlike QBMaster, a reported error here ends the sync with an exception
                        ' unless Silent. The Catch block below then logs it a second time before
                        ' rethrowing.
                        If Not ShowError = "" Then
                            Item.SyncLog = Item.SyncLog & ShowError
                            WriteToEventLog(ShowError, EventLogEntryType.Error, "System")
                            If Not Silent Then
                                Throw New Exception(ShowError)
                            End If
                        End If
                    Next
                Else
                    If SyncType = QuickBooks.SyncType.SyncTwoWaysQBMaster Then
                        Dim ind As Integer = 0
                        ' SyncTwoWaysQBMaster pushes database-only rows and saves QuickBooks-only
                        ' items into the database. It then saves each matched database record and
                        ' pushes it back to QuickBooks.
                        For Each Drw As DataRow In NewItems
                            ind = ind + 1
                            RaiseEvent SyncingItem(Nothing, ind, NewItems.Count, "Updating Qb Item")
                            Dim ItQB As New ItemSync()
                            ItQB.Load(Drw("ID"))
                            ItQB.SyncType = SyncType
                            ItQB.ParentAccount = QbParentAccount
                            ItQB.SyncQB(Sm)

                        Next

                        ind = 0
                        For Each QbOnlyItem As QBFC7Lib.IORItemRet In ItemsQbNotInDb
                            ind = ind + 1
                            RaiseEvent SyncingItem(Nothing, ind, ItemsQbNotInDb.Count, "Updating Qb Item")
                            Dim Item = GetItemFromQBItem(QbOnlyItem)
                            If Item Is Nothing Then Continue For
                            Item.SyncType = SyncType
                            Item.Save()
                        Next
                        ind = 0
                        For Each Item As ItemSync In UpdateInQb
                            ind = ind + 1
                            RaiseEvent SyncingItem(Nothing, ind, UpdateInQb.Count, "Updating Qb Item")
                            ' Save runs before SyncType and ParentAccount are set on the record,
                            ' so it saves with whatever SyncType the record already has.
                            Item.Save()
                            Item.SyncType = SyncType
                            Item.ParentAccount = QbParentAccount
                            Item.SyncQB(Sm)
                        Next
                    End If
                End If


                ' Payment terms and case expenses are synced on the same session after the items,
                ' while it is still open; the Finally block closes it afterwards.
                Financial.TermSync.SyncQB(Sm)
                Dim ItExpenses As New ItemSync()
                ItExpenses.SyncCaseExpenses(Sm)
                ' SyncFinished is raised before the colon-named items are analyzed, so listeners
                ' hear of completion while that step is still to run.
                RaiseEvent SyncFinished(Me)
                Dim ItAnalized As Integer = 0
                ' Receives the sub-items held back in the QBMaster and SyncTwoWaysDBMaster
                ' branches; QbExtraItems stays empty for the other directions.
                Catalog.ItemsCollection.AnalyizeItem(QbExtraItems, ItAnalized)
                WriteToEventLog("QuickBooks. Items Complete Successfly", EventLogEntryType.Information, "System")
            Catch ex As Exception
                ' Only the message is logged; the bare Throw passes the original exception on with
                ' its stack intact.
                WriteToEventLog(ex.Message, EventLogEntryType.Error, "System")
                If Not Silent Then
                    Throw
                End If
            Finally
                ' Runs on success, on an exception and on the GoTo er exit alike.
                If Not Sm Is Nothing Then
                    Sm.EndSession()
                    Sm.CloseConnection()
                End If

            End Try
            Return
' Reached only through GoTo er after a failed Save, once Finally has closed the session. The
' Return above keeps the normal path from falling into it.
er:         If Not Silent Then
                Throw New Exception(ShowError)
            End If
            ShowError = ""

        End Sub


        ''' <summary>
        ''' Chooses the branch in SyncQB and is copied onto each ItemSync before it saves or syncs.
        ''' A value matching none of the four directions skips item sync but still syncs terms and
        ''' case expenses.
        ''' </summary>
        Public Property SyncType() As QuickBooks.SyncType
            Get
                Return m_SyncType
            End Get
            Set(ByVal value As QuickBooks.SyncType)
                m_SyncType = value
            End Set
        End Property
        ''' <summary>
        ''' Looks up the database record for a QuickBooks item with a query matching either the
        ''' short name or the ListID. It returns the first row read, filled into an ItemSync, or
        ''' Nothing when no row matches. Because the short name is used, a sub-item
        ''' "Consulting:Senior" is looked up as "Senior".
        ''' </summary>
        Private Shared Function CheckExist(ByVal It As QBFC7Lib.IORItemRet) As Catalog.LineItem

            Dim found As Boolean = False
            Dim ListID, Name As String
            Name = ""
            ListID = ""
            found = False

            ' These three types read their own fields; any other kind (the discount items the
            ' non-inventory items are added as) its short name and ListID.
            Select Case It.ortype
                Case QBFC7Lib.ENORItemRet.orirItemServiceRet
                    Name = It.ItemServiceRet.Name.GetValue
                    ListID = It.ItemServiceRet.ListID.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemOtherChargeRet
                    Name = It.ItemOtherChargeRet.Name.GetValue
                    ListID = It.ItemOtherChargeRet.ListID.GetValue
                Case QBFC7Lib.ENORItemRet.orirItemSalesTaxRet
                    Name = It.ItemSalesTaxRet.Name.GetValue
                    ListID = It.ItemSalesTaxRet.ListID.GetValue
                Case Else
                    Name = GetQbItemName(It)
                    ListID = ItemSync.GetItemListID(It)
            End Select
            ' The filter is appended to the base items query, which therefore must not carry its
            ' own WHERE clause.
            Dim sql As String = Sqls.GetIt(SQPE.BaseItemsSQL) & "  where Name =@name or ListID=@ListID"
            Dim PrmName As New SqlParameter("Name", Name)
            Dim ListIDP As New SqlParameter("ListID", ListID)
            Dim Rd As IDataReader = ExecuteReader(sql, New SqlParameter() {PrmName, ListIDP}, GetConnectionString)
            Try
                Dim d As ItemSync
                ' Only the first row is used, and the reader is disposed in Finally even though
                ' the loop returns early. Further matches, for example one row by name and another
                ' by ListID, are ignored.
                Do While Rd.Read
                    d = New ItemSync
                    d.Fill(Rd)
                    Return d
                Loop

            Finally
                If Not Rd Is Nothing Then
                    Rd.Dispose()
                End If
            End Try
            Return Nothing
        End Function

        Public Sub SyncSAP() Implements IQBSync.SyncSAP

        End Sub

        Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting

        End Sub

        Public Property SyncLog As String
            Get
                Return m_SyncLog
            End Get
            Set(ByVal value As String)
                m_SyncLog = value
            End Set
        End Property
    End Class

End Namespace
