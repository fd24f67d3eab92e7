Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.QuickBooks

Namespace Dramelio.QuickBooks
	''' <summary>
	''' This is the class that syncs txns from the Bill table with those coming from QB
	''' </summary>
	Public Class VendorBillsSync
		Inherits Inventory.Bills
		Implements IQBSync
		Implements IQBSyncObject

#Region "Members"
		Private QBManger As QBFC7Lib.QBSessionManager
		Private DBVendors As Inventory.Vendors
		Private QBVendors As QBFC7Lib.IVendorRetList
		Private m_SyncLog As String
		Private m_SyncType As SyncType
		Private CrVend As Inventory.Vendor
		Private m_SyncedItems As Integer = 0
		Private m_FailedItems As Integer = 0
#End Region

		''' <summary>
		''' Checks existence of Bill against QBs
		''' </summary>
		''' <param name="Sm">Session Manager</param>
		''' <param name="ChkBill">Bill to be seached in QBs by ID</param>
		''' <returns>Object existing or nothing</returns>
		Public Function QBCheckExist(ByVal Sm As QBFC7Lib.QBSessionManager, ByVal ChkBill As Inventory.Bill) As QBFC7Lib.IBillRet
			' Looks up a bill whose QuickBooks RefNumber equals the bill's ID as text, and returns
			' the first match or Nothing.
			Dim MessageSetRequest As QBFC7Lib.IMsgSetRequest
			Dim BillQueryRq As QBFC7Lib.IBillQuery
			' Any error here is swallowed, including when QBManger has not been set yet, so SyncQB
			' sets the field before calling this.
			ClearErrorRecovery()
			MessageSetRequest = QbServices.getLatestMsgSetRequest(Sm)
			' Clearing the set leaves only this query in it, so GetAt(0) below is this query's
			' response.
			MessageSetRequest.ClearRequests()
			BillQueryRq = MessageSetRequest.AppendBillQueryRq()
			' Only existence is checked here, so line items are not fetched.
			BillQueryRq.IncludeLineItems.SetValue(False)
			' This must stay the same text that AddQBBill writes to RefNumber, or added bills will
			' not be found and will be added again.
			BillQueryRq.ORBillQuery.RefNumberList.Add(CStr(ChkBill.BillID))
			Dim MessageSetResponse As QBFC7Lib.IMsgSetResponse = Sm.DoRequests(MessageSetRequest)
			Dim ItemResponseList As QBFC7Lib.IResponseList = MessageSetResponse.ResponseList

			' A query that finds no bill returns a non-zero status, so it lands in the Else branch
			' and the caller treats the bill as new.
			If Not ItemResponseList Is Nothing AndAlso ItemResponseList.Count > 0 AndAlso ItemResponseList.GetAt(0).StatusCode = 0 Then
				Dim ItemResponse As QBFC7Lib.IResponse = ItemResponseList.GetAt(0)
				Dim ResponseType As QBFC7Lib.ENResponseType = ItemResponse.Type.GetValue()
				If ResponseType = QBFC7Lib.ENResponseType.rtBillQueryRs Then
					Dim RetList As QBFC7Lib.IBillRetList = ItemResponse.Detail
					If RetList.Count > 0 Then
						Return RetList.GetAt(0)
					Else
						Return Nothing
					End If
				Else
					Return Nothing
				End If
			Else
				' The status message is appended to the log with no separator.
				Me.SyncLog &= ItemResponseList.GetAt(0).StatusMessage
				Return Nothing
			End If
		End Function
		''' <summary>
		''' Clear failed requests not responded
		''' </summary>
		Private Sub ClearErrorRecovery()
			Try
				QBManger.ClearErrorRecovery()
			Catch ex As Exception
			End Try
		End Sub

#Region "Properties"
		''' <summary>
		''' Log of actions/errors
		''' </summary>
		''' <value>String</value>
		''' <returns>String</returns>
		Public Property SyncLog() As String Implements IQBSyncObject.SyncLog
			Get
				Return m_SyncLog
			End Get
			Set(ByVal Value As String)
				m_SyncLog = Value
			End Set
		End Property
		''' <summary>
		''' Type of sync to be perform
		''' </summary>
		''' <value>SyncType</value>
		''' <returns>SyncType</returns>
		Public Property SyncType() As SyncType Implements IQBSyncObject.SyncType
			Get
				Return m_SyncType
			End Get
			Set(ByVal Value As SyncType)
				m_SyncType = Value
			End Set
		End Property

		''' <summary>
		''' Number of items that failed to sync
		''' </summary>
		Public ReadOnly Property FailedItems() As Integer Implements IQBSyncObject.FailedItems
			Get
				Return m_FailedItems
			End Get
		End Property

		''' <summary>
		''' Number of items synced
		''' </summary>
		Public ReadOnly Property SyncedItems() As Integer Implements IQBSyncObject.SyncedItems
			Get
				Return m_SyncedItems
			End Get
		End Property
#End Region

#Region "Events"
		''' <summary>
		''' Occurs when the sync process has finished
		''' </summary>
		Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
		''' <summary>
		''' Occurs when an item is processed
		''' </summary>
		Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
		''' <summary>
		''' Occurs when the sync process begins
		''' </summary>
		Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart
#End Region

#Region "Interfaz Implementation"
		''' <summary>
		''' Sync Bills against MS Accounting DB
		''' </summary>
		Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc
		End Sub

		''' <summary>
		''' Sync Bills against QuickBooks
		''' </summary>
		''' <param name="SM">QB Session Manager</param>
		Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
			' The bills are loaded into this collection itself, which the loop below walks.
			Me.LoadUnsynced()
			' AddQBBill and ClearErrorRecovery use this field rather than the parameter, so it
			' must be set before the loop.
			Me.QBManger = SM
			For Each DbBill As Inventory.Bill In Me
				Dim QbBill As QBFC7Lib.IBillRet = Me.QBCheckExist(SM, DbBill)
				Dim SyncedBefore As Integer = Me.m_SyncedItems
				If QbBill Is Nothing Then
					' code for insert
					Me.AddQBBill(DbBill)
				Else
					' code for update
					Me.UpdateQBBIll(DbBill)
				End If

				' The commit saves the sync mark written by AddQBBill. It runs only on an open
				' connection, a failed commit is logged and counted as failed, and the handler is
				' closed after every bill.
				Try
					If APIBridge.GetDBHandler(DbBill) IsNot Nothing AndAlso APIBridge.GetDBHandler(DbBill).Connection.State = ConnectionState.Open Then
						APIBridge.GetDBHandler(DbBill).Commit()
					End If
				Catch ex As Exception
					Me.SyncLog &= ex.Message
					If Me.m_SyncedItems > SyncedBefore Then
						Me.m_SyncedItems -= 1
						Me.m_FailedItems += 1
					End If
				Finally
					If APIBridge.GetDBHandler(DbBill) IsNot Nothing Then APIBridge.GetDBHandler(DbBill).close()
				End Try

			Next
		End Sub

		''' <summary>
		''' Update bill to Quickbooks
		''' </summary>
		''' <param name="UpdBill">Bill to be updated</param>
		Private Sub UpdateQBBIll(ByVal UpdBill As Inventory.Bill)
		End Sub

		''' <summary>
		''' Adds to the bill item and line item
		''' </summary>
		''' <param name="BillItem"></param>
		''' <param name="BillRq"></param>
		Private Sub AddExpense(ByVal BillItem As Inventory.BillItem, ByVal BillRq As QBFC7Lib.IBillAdd)
			Dim Line = BillRq.ExpenseLineAddList.Append()
			Line.AccountRef.ListID.SetValue("200000-1011023419")
			Line.AccountRef.FullName.SetValue("ab")

			Line.Amount.SetValue(10.01)
			Line.Memo.SetValue("ab")
			Line.CustomerRef.ListID.SetValue("200000-1011023419")
			Line.CustomerRef.FullName.SetValue("ab")
			Line.ClassRef.ListID.SetValue("200000-1011023419")
			Line.ClassRef.FullName.SetValue("ab")
			Line.BillableStatus.SetValue(QBFC7Lib.ENBillableStatus.bsBillable)
		End Sub

		''' <summary>
		''' Adds items to the bill 
		''' </summary>
		''' <param name="item">Item to add</param>
		''' <param name="BillRq">Bill request object</param>
		Private Sub AddItem(ByVal item As Inventory.BillItem, ByVal BillRq As QBFC7Lib.IBillAdd)
			' We set the objects of the line
			Const AddType As String = "ItemLineAdd"
			Dim Line = BillRq.ORItemLineAddList.Append
			Select Case AddType
				Case "ItemLineAdd"
					' The item is matched by full name, so item.Name must equal a QuickBooks
					' item's full name.
					Line.ItemLineAdd.ItemRef.FullName.SetValue(item.Name)
					Line.ItemLineAdd.Desc.SetValue(item.Description)
					Line.ItemLineAdd.Quantity.SetValue(Convert.ToDouble(item.Qty))
					Line.ItemLineAdd.Cost.SetValue(Convert.ToDouble(item.UnitCost))
					' Amount is sent as stored, not worked out from Qty and Cost, for example Qty
					' 3 and UnitCost 2.50 with Amount 7.50.
					Line.ItemLineAdd.Amount.SetValue(Convert.ToDouble(item.Amount))
				Case "ItemGroupLineAdd"
					Line.ItemGroupLineAdd.ItemGroupRef.ListID.SetValue("200000-1011023419")
					Line.ItemGroupLineAdd.ItemGroupRef.FullName.SetValue("ab")
					Line.ItemGroupLineAdd.Quantity.SetValue(2.0)
					Line.ItemGroupLineAdd.UnitOfMeasure.SetValue("ab")
			End Select

		End Sub

		''' <summary>
		''' Adds bill to quickbooks
		''' </summary>
		''' <param name="AddBill">Bill to be added</param>
		Private Sub AddQBBill(ByVal AddBill As Inventory.Bill)
			Dim MessageSetRequest As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
			ClearErrorRecovery()

			Dim BillRq As QBFC7Lib.IBillAdd = MessageSetRequest.AppendBillAddRq()
			' The vendor is matched by name, so it must already exist in QuickBooks under
			' AddBill.VendorName.
			BillRq.VendorRef.FullName.SetValue(AddBill.VendorName)
			BillRq.TxnDate.SetValue(AddBill.BillDate)
			' An unset Date equals Nothing in VB, so a bill with no due date leaves DueDate out of
			' the request.
			If AddBill.DueDate <> Nothing Then BillRq.DueDate.SetValue(AddBill.DueDate)
			' This is the key that QBCheckExist searches on.
			BillRq.RefNumber.SetValue(CStr(AddBill.BillID))

			Dim TermStr As String = ""
			' A TermsID of zero or less falls back to the default payable term. Either way the
			' term is sent by name.
			If AddBill.TermsID > 0 Then
				Dim terms As New Financial.Term(AddBill.TermsID)
				TermStr = terms.Name
			Else
				Dim terms As Financial.Term = Financial.Term.GetDefault(Financial.TermType.Payable)
				TermStr = terms.Name
			End If

			BillRq.TermsRef.FullName.SetValue(TermStr)
			BillRq.Memo.SetValue(AddBill.Memo)

			' Each bill item becomes one item line, so a bill with no items is sent with no lines.
			For Each Item As Inventory.BillItem In AddBill.BillItems
				AddItem(Item, BillRq)
			Next

			Dim MessageSetResponse As QBFC7Lib.IMsgSetResponse
			Try
				MessageSetResponse = QBManger.DoRequests(MessageSetRequest)
				If Not MessageSetResponse.ResponseList Is Nothing Then
					If MessageSetResponse.ResponseList.GetAt(0).StatusCode = 0 Then
						Dim response As QBFC7Lib.IResponse = MessageSetResponse.ResponseList.GetAt(0)
						Dim ItemRsp As QBFC7Lib.IBillRet = response.Detail
						' The TxnID is set before MarkSync, so MarkSync sees it. The change is
						' committed later in SyncQB.
						AddBill.TxnID = ItemRsp.TxnID.GetValue()
						AddBill.MarkSync(APIBridge.GetDBHandler(AddBill), True)
						' A bill counts as synced only after QuickBooks accepts it.
						Me.m_SyncedItems += 1
					Else
						Me.m_FailedItems += 1
						Me.SyncLog &= MessageSetResponse.ResponseList.GetAt(0).StatusMessage
					End If
				End If
			Catch ex As Exception
				' Exceptions are logged here and increase FailedItems.
				Me.m_FailedItems += 1
				Me.SyncLog &= ex.Message
			End Try

		End Sub
		''' <summary>
		''' Empty sync on SAP
		''' </summary>
		Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP
		End Sub
#End Region

	End Class

End Namespace
