' Declares the contract for objects that sync records with QuickBooks through a QBFC session, an
' Access database or SAP, reporting success and failure counts, a log and progress events, plus
' the enum of sync modes.
Namespace Dramelio.QuickBooks
	Public Interface IQBSyncObject
		Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager)
		Sub SyncMSAcc()
		Sub SyncSAP()
		ReadOnly Property SyncedItems As Int32
		ReadOnly Property FailedItems As Int32
		Property SyncType As SyncType
		Property SyncLog As String
		Event SyncStart(ByVal sender As Object, ByVal ItemsCount As Int32)
		Event SyncingItem(ByVal sender As Object, ByVal ItemIndex As Int32, ByVal ItemsCount As Int32, ByVal text As String)
		Event SyncFinished(ByVal sender As Object)
	End Interface
	''' <summary>
	''' Members without an explicit value count up from zero in declared order, so inserting one
	''' shifts every later value.
	''' </summary>
	Public Enum SyncType
		SyncTwoWaysQBMaster
		SyncTwoWaysDBMaster
		QBMaster
		DBMaster
		Updated_Item
		DuplicateCheck
		DeActive
		Both
		which_Update
		AddNew
		DBtoQB
		QBtoDB
		MasterDB
		Newest
		Oldest
		DeleteQuickBooks
		ModifyQuickBooks
		FromQbToGA
		AddQuickbooks
		UpdateDrameLioToQuickBooks
		UpdateQbToDramelio
		UpdateBoth
		ViewChangedRecords
		' The admin center's names: an import takes QuickBooks as master, a two-way sync the database.
		Import = QBMaster
		Bidirectional = SyncTwoWaysDBMaster
	End Enum
End Namespace
