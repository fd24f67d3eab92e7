' Pushes vendors from the database to QuickBooks and can copy QuickBooks vendor records into the
' database. SyncQB drives the run: it loads unsynced database vendors, caches every QuickBooks
' vendor from one query in QBVendors, and then passes each database vendor to SyncDBObject, which
' looks it up by name in that cache through CrVend. In Newest mode a vendor with no name match is
' added through AddQBObject, and every vendor is saved afterwards. Unless the mode is DBMaster, a
' second pass then walks the cached QuickBooks vendors. Progress is reported through SyncingItem,
' and outcomes go to the SyncedItems and FailedItems counters and to SyncLog.
Imports Dramelio.Common
Imports Dramelio.QuickBooks

Namespace Dramelio.QuickBooks
	''' <summary>
	''' This is the class that syncs vendors from the table with those coming from QB
	''' </summary>
	Public Class VendorSync
		Inherits Inventory.Vendor
		Implements IQBSync
		Implements IQBSyncObject

#Region "Members"
		''' <summary>
		''' Set only by SyncQB, so AddQBObject and ClearErrorRecovery rely on SyncQB having run
		''' first.
		''' </summary>
		Private QBManger As QBFC7Lib.QBSessionManager
		Private DBVendors As Inventory.Vendors
		''' <summary>
		''' Filled once per SyncQB call by GetQbObjects and then read by every QBCheckExist lookup,
		''' so no further query is sent per vendor.
		''' </summary>
		Private QBVendors As QBFC7Lib.IVendorRetList
		Private m_SyncLog As String
		Private m_SyncType As SyncType
		''' <summary>
		''' The database vendor being matched, which SyncDBObject assigns just before calling
		''' QBCheckExist.
		''' </summary>
		Private CrVend As Inventory.Vendor
		''' <summary>
		''' Neither counter is reset in SyncQB, so repeated runs on one instance keep adding to the
		''' same totals.
		''' </summary>
		Private m_SyncedItems As Integer = 0
		Private m_FailedItems As Integer = 0
#End Region

		''' <summary>
		''' Checks existence of Vendor against QBs
		''' </summary>
		''' <param name="Sm">Session Manager</param>
		Public Function QBCheckExist(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.IVendorRet
			' Matches by exact name against the cached list and returns the first hit; the Sm
			' argument is not used here.
			Dim i As Integer
			' If the vendor query failed, the cache is Nothing, so every database vendor is
			' treated as missing from QuickBooks.
			If Me.QBVendors Is Nothing Then Return Nothing
			For i = 0 To QBVendors.Count - 1
				Dim oEmployee As QBFC7Lib.IVendorRet = QBVendors.GetAt(i)
				If Me.CrVend.Name = oEmployee.Name.GetValue() Then
					Return oEmployee
				End If
			Next
			Return Nothing
		End Function

		''' <summary>
		''' Clear failed requests not responded
		''' </summary>
		Private Sub ClearErrorRecovery()
			' Any exception is discarded, including one raised because QBManger has not been
			' assigned yet, so the request that follows still goes out.
			Try
				QBManger.ClearErrorRecovery()
			Catch ex As Exception

			End Try
		End Sub

		''' <summary>
		''' Sends one unfiltered vendor query and returns its result list. It returns Nothing when
		''' there is no response or the first response has a nonzero status code.
		''' </summary>
		Public Function GetQbObjects(ByVal Sm As QBFC7Lib.QBSessionManager) As QBFC7Lib.IVendorRetList
			Dim MessageSetRequest As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(Sm)
			ClearErrorRecovery()
			' Clears the message set so it holds only the vendor query appended next, whatever the
			' shared set contained before.
			MessageSetRequest.ClearRequests()
			Dim VendorQueryRq As QBFC7Lib.IVendorQuery = MessageSetRequest.AppendVendorQueryRq()
			Dim MessageSetResponse As QBFC7Lib.IMsgSetResponse = Sm.DoRequests(MessageSetRequest)

			Dim ItemResponseList As QBFC7Lib.IResponseList = MessageSetResponse.ResponseList

			If Not ItemResponseList Is Nothing AndAlso ItemResponseList.Count > 0 AndAlso ItemResponseList.GetAt(0).StatusCode = 0 Then
				Dim ItemResponse As QBFC7Lib.IResponse = ItemResponseList.GetAt(0)
				Return ItemResponse.Detail
			Else
				Return Nothing
			End If
		End Function

		''' <summary>
		''' Updates the DB object with changes from information saved in Quickbooks.
		''' </summary>
		''' <param name="QbObject">QB object with information</param>
		''' <param name="SyncObject">Synchronized object to be merge from QBs</param>
		Public Sub UpdateDB(ByVal QbObject As QBFC7Lib.IEmployeeRet, ByVal SyncObject As Inventory.Vendor)
			' Empty QuickBooks fields keep the existing values. BirthDate and Gender are
			' overwritten whenever present.
			If QbObject Is Nothing Then
				Return
			End If
			' Errors are written to SyncLog with the stack trace instead of being raised, so
			' AddDBObject carries on with the next record.
			Try
				If SyncObject Is Nothing Then
					' With no existing vendor passed in, the QuickBooks record becomes a new
					' vendor, which the Save call below stores.
					SyncObject = New Inventory.Vendor
				End If
				SyncObject.Name = QbObject.Name.GetValue()
				If Not QbObject.FirstName Is Nothing Then
					SyncObject.Info.FirstName = QbObject.FirstName.GetValue()
				End If
				If Not QbObject.MiddleName Is Nothing Then
					SyncObject.Info.MiddleName = QbObject.MiddleName.GetValue()
				End If
				If Not QbObject.LastName Is Nothing Then
					SyncObject.Info.LastName = QbObject.LastName.GetValue()
				End If
				If Not QbObject.Phone Is Nothing Then
					SyncObject.Info.Phone = QbObject.Phone.GetValue()
				End If
				If Not QbObject.Fax Is Nothing Then
					SyncObject.Info.Fax = QbObject.Fax.GetValue()
				End If
				If Not QbObject.BirthDate Is Nothing Then SyncObject.Info.BirthDate = QbObject.BirthDate.GetValue()
				If Not QbObject.Gender Is Nothing Then SyncObject.Info.Gender = QbObject.Gender.GetValue()
				If Not QbObject.Notes Is Nothing Then
					SyncObject.Info.Notes = QbObject.Notes.GetValue()
				End If
				' IsActive is read without a Nothing check, unlike the optional fields above; true
				' maps to Active and anything else to Inactive.
				SyncObject.Status = IIf(QbObject.IsActive.GetValue, ObjectStatus.Active, ObjectStatus.Inactive)
				If Not QbObject.Email Is Nothing Then
					SyncObject.Info.Email = QbObject.Email.GetValue()
				End If
				SyncObject.Save()
			Catch ex As Exception
				Me.SyncLog &= ex.Message & " " & ex.StackTrace
			End Try

		End Sub

		''' <summary>
		''' Adds a vendor in QBs
		''' </summary>
		''' <param name="DbVendor"></param>
		Public Function AddQBObject(ByVal DbVendor As Inventory.Vendor) As Boolean
			' Returns True only when the first response reports status 0. On an exception the
			' failure is counted and the function returns the Boolean default, False.
			Try
				If DbVendor Is Nothing Then Return False
				Dim MessageSetRequest As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
				ClearErrorRecovery()
				' Clears the set for the same reason as in GetQbObjects, so only this add request
				' is sent.
				MessageSetRequest.ClearRequests()
				Dim VenAddRq As QBFC7Lib.IVendorAdd = MessageSetRequest.AppendVendorAddRq()
				If DbVendor.Status = ObjectStatus.Inactive Then
					VenAddRq.IsActive.SetValue(False)
				Else
					VenAddRq.IsActive.SetValue(True)
				End If
				VenAddRq.Name.SetValue(DbVendor.Name)
				VenAddRq.FirstName.SetValue(DbVendor.Name)
				VenAddRq.MiddleName.SetValue(DbVendor.Info.MiddleName)
				VenAddRq.LastName.SetValue(DbVendor.Info.LastName)
				VenAddRq.VendorAddress.Addr1.SetValue(DbVendor.Info.Addr1)
				VenAddRq.VendorAddress.Addr2.SetValue(DbVendor.Info.Addr2)
				VenAddRq.VendorAddress.City.SetValue(DbVendor.Info.City)
				VenAddRq.VendorAddress.State.SetValue(DbVendor.Info.State)
				VenAddRq.VendorAddress.PostalCode.SetValue(DbVendor.Info.ZipCode)
				VenAddRq.Phone.SetValue(DbVendor.Info.Phone)
				VenAddRq.Fax.SetValue(DbVendor.Info.Fax)
				VenAddRq.Email.SetValue(DbVendor.Info.Email)
				VenAddRq.AccountNumber.SetValue(CStr(DbVendor.VendorID))
				VenAddRq.Notes.SetValue(DbVendor.Info.Notes)
				' Money values are converted to Double because that is what the QuickBooks field
				' setters take.
				VenAddRq.CreditLimit.SetValue(Convert.ToDouble(DbVendor.Account.CreditLimit))
				VenAddRq.OpenBalance.SetValue(Convert.ToDouble(DbVendor.OpenBalance))
				VenAddRq.IncludeRetElementList.Add(DbVendor.Name)

				Dim MessageSetResponse As QBFC7Lib.IMsgSetResponse = QBManger.DoRequests(MessageSetRequest)
				If Not MessageSetResponse.ResponseList Is Nothing Then
					' A status code of 0 means QuickBooks accepted the add, which is the only case
					' counted as synced.
					If MessageSetResponse.ResponseList.Count > 0 AndAlso MessageSetResponse.ResponseList.GetAt(0).StatusCode = 0 Then
						m_SyncedItems += 1
						Return True
					End If
					If Not MessageSetResponse.ResponseList Is Nothing Then
						m_FailedItems += 1
						Me.SyncLog &= MessageSetResponse.ResponseList.GetAt(0).StatusMessage
						Return False
					End If
				End If
			Catch ex As Exception
				m_FailedItems += 1
				Me.SyncLog &= ex.Message & " " & ex.StackTrace
			End Try

		End Function

		''' <summary>
		''' Adds items from Quickbooks to the DB
		''' </summary>
		''' <param name="QbObject">Object from Quickbooks to be added</param>
		Public Sub AddDBObject(ByVal QbObject As QBFC7Lib.IEmployeeRetList)
			' Each record in the list is passed to UpdateDB with no target, so every record
			' becomes a new database vendor.
			If QbObject Is Nothing Then Return
			For i As Integer = 0 To QbObject.Count - 1
				UpdateDB(QbObject.GetAt(i), Nothing)
			Next
		End Sub

		Public Sub SyncDBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal Vend As Inventory.Vendor)
			' Must be assigned before QBCheckExist, which reads CrVend rather than taking the
			' vendor as an argument.
			CrVend = Vend
			Dim oEmployee As QBFC7Lib.IVendorRet = QBCheckExist(SM)
			Dim bExists As Boolean = IIf(oEmployee Is Nothing, False, True)
			Select Case SyncType
				Case SyncType.DBMaster
					If Not bExists Then
					Else
					End If
				Case SyncType.MasterDB
					If Not bExists Then
						'We cannot add an Account object from MS Accounting
					Else
						'We don't do anything cs we assume that QB are the master
					End If
				Case SyncType.Newest
					' In Newest mode, a vendor with no name match in QuickBooks is sent as a new
					' vendor.
					If Not bExists Then
						Me.AddQBObject(Vend)
					Else
					End If
				Case SyncType.Oldest
					If Not bExists Then
					Else
					End If
			End Select
			' Runs for every vendor whatever the mode and whether or not an add was sent.
			Vend.Save()
		End Sub

		''' <summary>
		''' Syncs a Quickbooks object with DB
		''' </summary>
		''' <param name="SM">Session Manager</param>
		''' <param name="QbSyncObject">Vendor object to sync</param>
		Public Sub SyncQBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal QbSyncObject As QBFC7Lib.IQBBase)
			' Existence here depends only on whether a QuickBooks object was passed in, not on any
			' database lookup.
			Dim bExists As Boolean = IIf(QbSyncObject Is Nothing, False, True)
			Select Case SyncType
				Case SyncType.DBMaster
					If Not bExists Then
						'We cannot add an Item object from QuickBooks
					Else
					End If
				Case SyncType.MasterDB
					If Not bExists Then
						'We cannot add an Item object from QuickBooks
					Else
					End If
				Case SyncType.Newest
					If Not bExists Then
					Else
					End If
				Case SyncType.Oldest
					If Not bExists Then
					Else
					End If
			End Select
		End Sub

#Region "Properties"

		Public Property SyncLog() As String Implements IQBSyncObject.SyncLog
			Get
				Return m_SyncLog
			End Get
			Set(ByVal Value As String)
				m_SyncLog = Value
			End Set
		End Property
		Public Property SyncType() As SyncType Implements IQBSyncObject.SyncType
			Get
				Return m_SyncType
			End Get
			Set(ByVal Value As SyncType)
				m_SyncType = Value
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
#End Region

#Region "Events"
		Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
		Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
		Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart
#End Region

#Region "Interfaz Implementation"
		''' <summary>
		''' Sync vendors with MS Accounting
		''' </summary>
		Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc
		End Sub

		''' <summary>
		''' Sync vendors with QuickBooks
		''' </summary>
		''' <param name="SM">QBs session manager</param>
		Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
			' Only vendors the database reports as unsynced are considered.
			DBVendors = Inventory.Vendors.GetUnSynced()
			Me.QBManger = SM
			Me.QBVendors = Me.GetQbObjects(SM)
			For Each curVendor As Inventory.Vendor In DBVendors
				SyncDBObject(SM, curVendor)
				' The total counts both passes. For example, with 3 database vendors and 5
				' QuickBooks vendors, this pass reports positions 0 to 2 of 8 and the second pass
				' reports 3 to 7 of 8. With no QuickBooks list, the total is just 3.
				RaiseEvent SyncingItem(curVendor, Me.DBVendors.IndexOf(curVendor), DBVendors.Count + If(QBVendors Is Nothing, 0, QBVendors.Count), "Syncing Vendor")
			Next
			' DBMaster treats the database as the source, so the QuickBooks pass is skipped.
			If Me.SyncType = SyncType.DBMaster Then
				Return
			End If
			If Not Me.QBVendors Is Nothing Then
				For i As Integer = 0 To QBVendors.Count - 1
					SyncQBObject(SM, QBVendors.GetAt(i))
					RaiseEvent SyncingItem(QBVendors.GetAt(i), DBVendors.Count + i, DBVendors.Count + QBVendors.Count, "Syncing Vendor (QB)")
				Next
			End If
		End Sub

		''' <summary>
		''' Empty sync on SAP
		''' </summary>
		Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP
		End Sub
#End Region

	End Class

	''' <summary>
	''' Extends the sync contract with read-only account names for an item.
	''' </summary>
	Public Interface IQBItem
		Inherits IQBSync
		ReadOnly Property Account() As String
		ReadOnly Property InventoryAssetsAccount() As String
		ReadOnly Property COGSAccount() As String
	End Interface

	''' <summary>
	''' Each sync class implements one entry point per target system, and SyncQB takes the open
	''' QuickBooks session.
	''' </summary>
	Public Interface IQBSync
		Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager)
		Sub SyncMSAccounting()
		Sub SyncSAP()
	End Interface

End Namespace
