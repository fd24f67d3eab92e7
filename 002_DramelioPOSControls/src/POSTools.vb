' Shared static helpers that the POS user interface calls to open dialogs, create records from
' selectors, start new checks and reuse editor and table screens. The static constructor
' subscribes these helpers to events raised by the printer, services, header, selector and
' base-tool types, so most entry points run as event handlers rather than direct calls. Forms that
' are costly to build are held in shared fields and rebuilt only when missing or disposed. Pools
' of item editors, child item editors and table holders are grown on demand and trimmed when
' reused. A check starts in NewCheck, goes through ShowCase to a free cached table holder, and
' ends with the order loaded and shown there.
Imports Dramelio.Order.ReportsContainer
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Model.Employees
Imports Dramelio.Catalog
Imports Dramelio.POS.Tables
Imports Dramelio.POS.Tables.TableGUI
Imports Dramelio.POS.Tables.OrderGUI
Imports Dramelio.Model
Imports Dramelio.Order
Imports Dramelio.Financial.Accounts
Imports Dramelio.Financial
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.Common
Imports Dramelio.Interfaces
Imports Dramelio.Report
Imports Dramelio.Reports
Imports Dramelio.Inventory
Imports Dramelio.Controls
Imports Dramelio.TableType

''' <summary>
''' Has no instance behaviour of its own; every member that does work is Shared and acts on the
''' shared fields below.
''' </summary>
Public Class POSTools
    Inherits BasePOSTools
    ''' <summary>
    ''' Shared lazily created windows, each rebuilt by its accessor or caller once it is Nothing or
    ''' disposed.
    ''' </summary>
    Shared m_RecevItem As ReceivedBillBlock
    Shared m_BrowserHome As frmBrowser
    Shared Mainform As Form
    Shared Initlized As Boolean = False
    Shared m_FrmAccounting As frmAdminAccountent
    Shared m_FrmEmps As frmAdminEmps
    ''' <summary>
    ''' Editor pools are created and seeded with one editor by the ItemEditors and ChildIteditors
    ''' properties, so code must go through those properties before touching these fields.
    ''' </summary>
    Shared m_ItemEditors As List(Of ItemEditBlock)
    Shared m_ChldItemEditors As List(Of ChildItemEditor)
    ''' <summary>
    ''' Cache of table screens; slot 0 is kept non-null by CachedTableHolders and serves as the
    ''' default holder TbHolder.
    ''' </summary>
    Shared m_CachedTableHolders As New List(Of ITableHolder)

    Public Shared SuspendTimers As Boolean
    Private chked As Boolean
    ''' <summary>
    ''' Runs once, before the first use of POSTools, so the handlers are attached a single time; a
    ''' handler whose event fires before POSTools is touched will not run.
    ''' </summary>
    Shared Sub New()

        AddHandler Dramelio.Templates.PrinterFunctions.DebuggingPrint, AddressOf DebuggingPrint
        AddHandler Services.GettingConnectionString, AddressOf GetConnectionstring
        AddHandler MDISwitcher.CommonButtonClicked, AddressOf CommonHeader_CommonButtonClicked
        AddHandler SelectorBLK.RequestingNewItem, AddressOf Selector_AddNewItem
        AddHandler SelectorV2.RequestingNewItem, AddressOf Selector_AddNewItem
        AddHandler Dramelio.POS.UI.Forms.SelectorV3.RequestingEditItem, AddressOf Selector_EditItem
        AddHandler Dramelio.POS.UI.Forms.SelectorV3.RequestingNewItem, AddressOf Selector_AddNewItem
        AddHandler BasePOSTools.ShowVendorBill, AddressOf Me_showVendorBill
        AddHandler BasePOSTools.ResetEmployeeHomeByID, AddressOf Me_ResetEmployeeHomeByID
    End Sub
    ''' <summary>
    ''' Brings the shared browser window to the front and shows it without a modal loop; the
    ''' MainForm argument is not used.
    ''' </summary>
    Public Shared Function ShowRecieveItem(ByVal MainForm As Form) As DialogResult
        BrowserHome.BringToFront()
        BrowserHome.Show()
    End Function

    ''' <summary>
    ''' A fresh block receives the vendor and due date through its constructor; a reused block
    ''' instead gets a new Bill for the vendor in this machine's warehouse, and the due date is not
    ''' applied on that path.
    ''' </summary>
    Public Shared Function ShowRecieveItem(ByVal VendorID As Integer, ByVal DueDate As DateTime) As DialogResult
        If m_RecevItem Is Nothing OrElse m_RecevItem.IsDisposed Then
            m_RecevItem = New ReceivedBillBlock(VendorID, DueDate)
        Else
            Dim mybill As New Bill
            mybill.VendorID = VendorID
            mybill.WareHouseID = thisMachineSettings.WareHouseID
            m_RecevItem.CrBill = mybill
        End If

        Return m_RecevItem.ShowDialog()

    End Function
    ''' <summary>
    ''' Reuses the shared receiving block unless it is gone or disposed, replaces its bill with the
    ''' one given, and returns the modal result.
    ''' </summary>
    Public Shared Function ShowRecieveItem(ByVal crBill As Bill) As DialogResult
        If m_RecevItem Is Nothing OrElse m_RecevItem.IsDisposed Then
            m_RecevItem = New ReceivedBillBlock
        End If
        m_RecevItem.CrBill = crBill

        Return m_RecevItem.ShowDialog()
    End Function

    ''' <summary>
    ''' Loads the bill by ID and hands it to the Bill overload, which shows the same shared block.
    ''' </summary>
    Public Shared Function ShowRecieveItem(ByVal BillID As Integer)

        If m_RecevItem Is Nothing OrElse m_RecevItem.IsDisposed Then
            m_RecevItem = New ReceivedBillBlock
        End If

        Dim CrBill As New Bill(BillID)
        Return ShowRecieveItem(CrBill)
    End Function

    ''' <summary>
    ''' Finds the employee with this ID in the employees form's bound list and reloads it from
    ''' storage so the form shows current data; only the first match is reloaded, and no match does
    ''' nothing.
    ''' </summary>
    Private Shared Sub Me_ResetEmployeeHomeByID(ByVal EmpID As Integer)
        For Each emp As Employee In EmployeesHome.ECenter.EmployeeBindingSource.DataSource
            If emp.ID = EmpID Then
                emp.Load(emp.ID)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handler for ShowVendorBill; errors are shown in a message box instead of reaching the code
    ''' that raised the event.
    ''' </summary>
    Private Shared Sub Me_showVendorBill(ByVal c As Bill)
        Try
            ShowRecieveItem(c)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Handles edit requests from SelectorV3 for account lists only: it maps the list type to an
    ''' account type and opens the account editor modally for the item; every other type is ignored.
    ''' </summary>
    Private Shared Sub Selector_EditItem(ByVal sender As Object, ByVal ty As SelectionListType, ByVal ItemID As Integer)

        Select Case ty
            Case SelectionListType.VendorsDebitAccounts, SelectionListType.DebitAccounts, SelectionListType.PayrollAccounts, SelectionListType.CashDrawer, SelectionListType.AssetsAccounts
                Dim AccType As DefaultAccountType

                If ty = SelectionListType.DebitAccounts Then AccType = DefaultAccountType.daDebitAccount
                If ty = SelectionListType.AssetsAccounts Then AccType = DefaultAccountType.daAssetsAccounts
                If ty = SelectionListType.VendorsDebitAccounts Then AccType = DefaultAccountType.daCreditcardAccount
                If ty = SelectionListType.PayrollAccounts Then AccType = DefaultAccountType.daPayrollAccount
                If ty = SelectionListType.CashDrawer Then AccType = DefaultAccountType.daCashBox
                ' With this later assignment, a PayrollAccounts request opens the editor as
                ' daExpenses, not daPayrollAccount.
                If ty = SelectionListType.PayrollAccounts Then AccType = DefaultAccountType.daExpenses
                Dim accEdit As New AccountEditBlk(ItemID, AccType)
                accEdit.IsModal = True
                accEdit.ShowKeyBoardForm()
                Exit Sub

        End Select
    End Sub
    ''' <summary>
    ''' Handler for the selectors' new-item request: it opens the editor for the requested list type
    ''' and passes back the dialog result and the new record's ID through the ByRef arguments. For a
    ''' type not listed, both are left as the caller set them.
    ''' </summary>
    Private Shared Sub Selector_AddNewItem(ByRef Sender As Object, ByVal type As SelectionListType, ByRef result As DialogResult, ByRef newitemid As Integer)
        basePOSPreferences.ResetTimer()
        Select Case type
            Case SelectionListType.EmployeesList
                Dim EmpEdit As New EmployeeBlock
                result = EmpEdit.ShowControlInForm
                newitemid = EmpEdit.Employee.ID


            Case SelectionListType.VendorsList
                Dim vendEDit As New VendorEditBlk
                result = vendEDit.ShowControlInForm
                newitemid = vendEDit.CurrentVendor.VendorID

            Case SelectionListType.WareHouse
                Dim whdEDit As New WareHouseEditBlk
                result = whdEDit.ShowControlInForm("", True)
                newitemid = whdEDit.Warehouse.WareHouseID

            ' Each account case opens the account editor modally for one account type and reads
            ' the new ID from the ISystemAccount bound to the editor.
            Case SelectionListType.VendorsDebitAccounts
                Dim AccEdit As New AccountEditBlk(DefaultAccountType.daCreditcardAccount)
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            Case SelectionListType.CashDrawer
                Dim AccEdit As New AccountEditBlk(DefaultAccountType.daCashBox)
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            Case SelectionListType.AssetsAccounts
                Dim AccEdit As New AccountEditBlk(DefaultAccountType.daAssetsAccounts)
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            Case SelectionListType.SafeBoxes, SelectionListType.BankAccount
                Dim AccEdit As New AccountEditBlk(If(type = SelectionListType.SafeBoxes, DefaultAccountType.SafeBox, DefaultAccountType.BankAccount))
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            Case SelectionListType.Stations
                Dim stn As New StationEditBlock
                result = stn.ShowControlInForm("", True)
                newitemid = stn.CurrentStation.StationID

            Case SelectionListType.DebitAccounts
                Dim AccEdit As New AccountEditBlk(DefaultAccountType.daDebitAccount)
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            ' Only the dialog result is passed back here; newitemid is left unchanged.
            Case SelectionListType.PayrollList
                Dim Payrolleditor As New Dramelio.POS.Controls.Admin.PayrollBlk
                result = Payrolleditor.ShowControlInForm("", True)
            Case SelectionListType.PriceLists
                ' The price manager makes the new list itself when ItemAdded comes back.
                result = DialogResult.OK
            Case SelectionListType.AgenciesVendors
                Dim Agencyeditor As New AgencyBLK(AgencyType.Payroll)
                result = Agencyeditor.ShowControlInForm("", True)
                newitemid = Agencyeditor.Agency.AgencyID

            Case SelectionListType.PayrollAccounts
                Dim AccEdit As New AccountEditBlk(DefaultAccountType.daExpenses)
                AccEdit.IsModal = True
                result = AccEdit.ShowKeyBoardForm
                newitemid = CType(AccEdit.AccountBindingSource.DataSource, Interfaces.ISystemAccount).Account.AccountID

            Case SelectionListType.UnitsList
                Dim UnitEditor As New UnitMeasureBLK()
                result = UnitEditor.ShowControlInForm("", True)
                newitemid = UnitEditor.Unit.MeasureID

        End Select
    End Sub
    ''' <summary>
    ''' Points Services at the debug connection string and sets a fixed company ID; once the string
    ''' is set, GetConnectionstring leaves it as it is.
    ''' </summary>
    Public Shared Sub SetDebugConnectionString()
        Services.ConnectionString = My.Settings.DebugConnectionString
        Services.CurrentCompanyID = 1002

    End Sub
    ''' <summary>
    ''' Handler for the common header buttons: it resets the preferences timer, then opens the form
    ''' for the button pressed. Errors from any form are shown in a message box rather than passed
    ''' back to the header.
    ''' </summary>
    Private Shared Sub CommonHeader_CommonButtonClicked(ByVal Sender As Object, ByVal type As CommonHeaderButtonType)
        Try
            basePOSPreferences.ResetTimer()
            Select Case type
                Case CommonHeaderButtonType.chbtReportsCenter
                    Using RepCenter As New Dramelio.POS.Controls.Admin.AdminReportCenter
                        RepCenter.ShowDialog()
                    End Using
                Case CommonHeaderButtonType.chbtReportsList
                    Using repslist As New Dramelio.POS.Controls.Admin.ReportsList
                        repslist.ShowDialog()
                    End Using
                Case CommonHeaderButtonType.chbtTasks
                    AccountingHome.ShowDialog()
                Case CommonHeaderButtonType.chbtCCLog
                    Dim CcLog As New Dramelio.POS.Controls.Admin.CCtxnLog
                    CcLog.ShowDialog()
                Case CommonHeaderButtonType.chbtEmpManagement
                    ' Reports are loaded before the employees form is shown.
                    EmployeesHome.RefreshReports()
                    EmployeesHome.ShowDialog()
                    ' Mono destroys the windows of a closed dialog, which the lists' loaders would
                    ' invoke on: the next opening builds the form anew.
                    EmployeesHome.Dispose()
                Case CommonHeaderButtonType.chbtItemEditViewer
                    Dim itemsEditor As New ItemsMenuBlockEditor
                    itemsEditor.ShowDialog()
                Case CommonHeaderButtonType.chbtRemiders
                    Dim ReminderBlk As New ReminderViewer
                    ReminderBlk.ShowDialog()
                Case CommonHeaderButtonType.chbtRevivewReports
                    Dim reportEditor As New MainReportBLK(True)
                    reportEditor.ShowDialog()
                Case CommonHeaderButtonType.chbtStationsManager
                    Dim StaEditor As New StationEditBlock
                    StaEditor.ShowDialog()
                Case CommonHeaderButtonType.chbtStationsEditor
                    Dim stationSelector As New SelectorBLK
                    stationSelector.AdminMode = True
                    stationSelector.Type = SelectionListType.Stations
                    If stationSelector.ShowInform(True) = DialogResult.OK Then
                        Dim StaEditor As New StationEditBlock(stationSelector.ItemID)
                        StaEditor.ShowControlInForm()
                    End If
                Case CommonHeaderButtonType.chbtTablesEditor
                    Dim tLayout As New TableLayout
                    tLayout.Mode = LayoutMode.EditMode
                    tLayout.ShowInForm()
                Case CommonHeaderButtonType.chbtVendorCenter
                    Dim vendorcenter As New frmVendorsCenter
                    vendorcenter.ShowDialog()

                Case CommonHeaderButtonType.chbtSALESREPORT
                    Dim SalesReportViewer As New ReportViewer(ReportType.GroupedDatedTransactionsSummary, CustomReportGroupType.TransTypes)
                    SalesReportViewer.ShowDialog()

                Case CommonHeaderButtonType.chbtCategoriesSalesReports
                    Dim InvCategory As New ItemsReportBlk
                    InvCategory.ReportTitle = "Categories Sales Report"
                    InvCategory.ItemsReportType = ReportType.SalesbyCategory
                    InvCategory.ShowDialog()

                Case CommonHeaderButtonType.chbtEmployeeSaleReport
                    Dim employeesReport As New ItemsReportBlk
                    employeesReport.ReportTitle = "Employees Sales Report"
                    employeesReport.ItemsReportType = ReportType.SalesbyEMP
                    employeesReport.ShowDialog()

                Case CommonHeaderButtonType.chbtHourlyRep
                    Dim hourlysalesReport As New ItemsReportBlk
                    hourlysalesReport.ReportTitle = "Hourly Sales Report"
                    hourlysalesReport.ItemsReportType = ReportType.SalesReportbyHour
                    hourlysalesReport.ShowDialog()

                Case CommonHeaderButtonType.chbtInventoryList

                    Dim invViewer As New ItemsReportBlk
                    invViewer.ReportTitle = "Items Sales Report"
                    invViewer.ItemsReportType = ReportType.SalesbyItems
                    invViewer.ShowDialog()


                ' No action is taken for this button.
                Case CommonHeaderButtonType.chbtDCenter
            End Select

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Handler for GettingConnectionString: the first time it is raised, the saved connection
    ''' string is loaded from settings into both Services and DataCon and also returned through str.
    ''' Once Services holds a string, str is left as the caller passed it.
    ''' </summary>
    Friend Shared Sub GetConnectionstring(ByVal sender As Object, ByRef str As String)
        If Services.ConnectionString = "" Then

            str = My.Settings.ConnectionString
            Services.ConnectionString = str
            Data.DataCon.ConnectionString = Services.ConnectionString
        End If

    End Sub
    ''' <summary>
    ''' Same as calling the overload with 0, which selects the general expense account.
    ''' </summary>
    Public Shared Sub AddGeneralExpense()
        AddGeneralExpense(0)
    End Sub
    ''' <summary>
    ''' Opens a special-entry block in Expense mode in the MDI master window, with the account as
    ''' both account arguments; errors are shown as a critical message.
    ''' </summary>
    Public Shared Sub AddGeneralExpense(ByVal AccountID As Integer)
        Try
            ' 0 selects the accountant's general expense account.
            If AccountID = 0 Then AccountID = Dramelio.Financial.Accounts.Accountant.accGeneralExpense.AccountID
            Dim EXP As SpecialEntryBlock = GetSpecialEntryForm(SpecialEntryBlock.SpecialEntryMode.Expense, "", AccountID, AccountID)
            EXP.SuspendLoggOff = True

            EXP.ShowInMDIMaster(False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Handler for DebuggingPrint: the text to be printed is shown in a modal preview window.
    ''' </summary>
    Private Shared Sub DebuggingPrint(ByVal Str As String)
        Dim Debugger As New FrmPrintDebugPreview
        Debugger.txtPrint.Text = Str

        Debugger.WindowState = FormWindowState.Normal
        Debugger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the system accounts of the expense type.
    ''' </summary>
    Public Shared Function GetExpensesAccounts() As List(Of ISystemAccount)

        Return Dramelio.Financial.Accounts.Accountant.GetSysAccounts(DefaultAccountType.daExpenses)
    End Function

    ''' <summary>
    ''' Builds one TableHolder4, loads its menu categories and redraws its customizer and payment
    ''' controls. On error the message is shown and the result may be Nothing or a partly set-up
    ''' holder, so callers must check for Nothing.
    ''' </summary>
    Public Shared Function GetNewTableHolderInstance() As ITableHolder
        Dim MyTableHolder As ITableHolder = Nothing
        Try

            POSPreferences.UpdateSplashStatus("Creating Table GUI ")
            MyTableHolder = New TableHolder4


            MyTableHolder.MenusSelector.LoadCategories()

            If TypeOf MyTableHolder Is TableHolder4 Then
                CType(MyTableHolder, TableHolder4).MenusSelector.Customizer.Invalidate()
                CType(MyTableHolder, TableHolder4).MultiPMTControl.Invalidate()
            End If

            ' The form is validated only once a main form has been set.
            If Not Mainform Is Nothing Then
                MyTableHolder.ValidateMyForm()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
        Return MyTableHolder
    End Function

    ''' <summary>
    ''' Runs once: it forces creation of the default table holder while the splash screen is up, and
    ''' sets the flag only after that succeeds so that a failing call can be tried again.
    ''' </summary>
    Public Shared Sub Init()
        If Initlized Then Exit Sub

        POSPreferences.UpdateSplashStatus("Loading Employees ")

        POSPreferences.UpdateSplashStatus("Loading Tables")
        Try
            ' ToString is called only so that the TbHolder getter runs and fills slot 0 of the
            ' cache.
            TbHolder.ToString()
        Catch ex As Exception
            Throw
        End Try
        Initlized = True

    End Sub

    ''' <summary>
    ''' Starts a new check for the table button pressed and shows it. Delivery asks for client
    ''' details, take-out opens at once with one guest, and any other table asks for a guest count.
    ''' Cancelling a dialog resumes the button's background work.
    ''' </summary>
    Public Shared Sub NewCheck(ByVal tblBtn As TableButton, ByVal MF As Form)
        If tblBtn.TableType = TableType.Delivery Then
            Using DBase As New frmDelveryBase
            If DBase.ShowDialog() = MsgBoxResult.Ok Then
                Dim Job As IPOSOrder
                ' A client ID of 0 means no client was chosen, so the job is made from the entered
                ' candidate details; otherwise the client ID is used.
                If DBase.ClientID = 0 Then
                    Job = Table.GetNewJob(1, tblBtn.TableID, thisMachineSettings.DeliveryPriceListID, tblBtn.TableType, DBase.CandInfo, Nothing)
                Else
                    Job = Table.GetNewJob(1, tblBtn.TableID, thisMachineSettings.DeliveryPriceListID, tblBtn.TableType, DBase.ClientID, Nothing, Nothing)
                End If
                ' The name and both address lines are copied onto the job's candidate info.
                If Not DBase.CandInfo Is Nothing Then
                    Job.CandiateInfo.FullName = DBase.CandInfo.FullName
                    Job.CandiateInfo.Addr1 = DBase.CandInfo.Addr1
                    Job.CandiateInfo.Addr2 = DBase.CandInfo.Addr2
                End If
                ShowCase(Job.ID, tblBtn.TableName, tblBtn)
            Else
                ' Cancelled: the click that suspended the layout's background work resumes it.
                tblBtn.ResumeBKProcess()
                Exit Sub
            End If
            End Using
        ElseIf tblBtn.TableType = TableType.TakeOut Then
            ' Take-out orders are made for one guest with this machine's default price list.
            ShowCase(Table.GetNewJob(1, tblBtn.TableID, thisMachineSettings.DefaultPriceListID, tblBtn.TableType, Nothing).ID, tblBtn.TableName, tblBtn)
        Else
            Using guestEntry As New frmNumEntry
            guestEntry.KeyPad1.ShowFooter = True
            guestEntry.KeyPad1.ShowCancel = True
            ' The price-list choice is preset from the table's preferred list; the list the user
            ' picks there is the one passed to the new job.
            guestEntry.SetShorPriceList(New Table(tblBtn.TableID).PreferedPriceListID)
            guestEntry.KeyPad1.Text = ""
            guestEntry.KeyPad1.Format = StringFormatType.NumberFormat
            guestEntry.KeyPad1.Focus()
            guestEntry.KeyPad1.Dock = DockStyle.Top
            If guestEntry.ShowDialog() = MsgBoxResult.Ok Then
                ' A count of 0 or less raises an exception that is not caught here, so it reaches
                ' the caller of NewCheck.
                If guestEntry.KeyPad1.Value > 0 Then
                    ShowCase(Table.GetNewJob(CInt(guestEntry.KeyPad1.Value), tblBtn.TableID, guestEntry.SelectedPriceListID, tblBtn.TableType, Nothing).ID, tblBtn.TableName, tblBtn)
                Else
                    Throw New Exception("Invalid Guest Count, please try again")
                End If
            Else
                tblBtn.ResumeBKProcess()
            End If
            End Using


        End If

    End Sub

    ''' <summary>
    ''' As in Init, ToString is called only to force creation of the default table holder, but here
    ''' without the once-only guard.
    ''' </summary>
    Public Shared Sub InitMainForms()

        TbHolder.ToString()
    End Sub
    ''' <summary>
    ''' Loads the order with this ID into the first table holder that is not busy and shows it for
    ''' the table button. If every cached holder is busy, a new holder is built and added to the
    ''' cache, so the cache grows as needed. Errors are shown as a message.
    ''' </summary>
    Public Shared Sub ShowCase(ByVal CaseID As Integer, ByVal TableName As String, ByVal tblBtn As TableButton)

        Dim TbHold As ITableHolder = TbHolder
        Try
            Dim st As DateTime = Now()
            ' The loop variable stays set after the loop: on Exit For it holds the free holder,
            ' and if the loop ends without a free one it holds the last holder, which is busy and
            ' is caught by the check below.
            For Each TbHold In CachedTableHolders
                If TbHold Is Nothing Then
                    TbHold = GetNewTableHolderInstance()
                End If
                If Not TbHold.IsBusy Then Exit For

            Next

            ' For example, with holders A and B both busy, TbHold ends as B, so a third holder C
            ' is built, added and used.
            If TbHold Is Nothing OrElse TbHold.IsBusy Then
                TbHold = GetNewTableHolderInstance()
                CachedTableHolders.Add(TbHold)
            End If
            ' The order is loaded before the holder is shown, so the form opens with the right job
            ' and table name.
            TbHold.SetJobBlk(POSOrderDataSource.Load(CaseID, Nothing), TableName)

            TbHold.ShowInForm(True, False, tblBtn)


        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor with no category and no station.
    ''' </summary>
    Public Shared Function ShowItemEditor(ByVal ItemID As Integer, ByVal ItemBtn As ItemButton, ByVal isInventory As Boolean) As ItemEditBlock
        Return ShowItemEditor(ItemID, 0, 0, ItemBtn, isInventory)
    End Function

    ''' <summary>
    ''' Reloads categories in every pooled item editor, such as after categories change.
    ''' </summary>
    Public Shared Sub ResetCategoriesInItemsEditors()
        For Each bl As ItemEditBlock In ItemEditors
            bl.loadCategories()
        Next


    End Sub

    ''' <summary>
    ''' Returns a pooled item editor set up for the item: the first editor that is neither busy nor
    ''' disposed, or a new one added to the pool. Reusing an editor also trims the pool. StationID
    ''' is not used.
    ''' </summary>
    Public Shared Function ShowItemEditor(ByVal ItemID As Integer, ByVal CategoryID As Integer, ByVal StationID As Integer, ByVal ItemBtn As ItemButton, ByVal isInventory As Boolean) As ItemEditBlock
        Dim Itemedr As ItemEditBlock = Nothing
        Dim idx As Integer = 0
        Dim hasFreeEditor As Boolean = False
        ' If this loop ends without Exit For, Itemedr still holds the last editor, so the flag
        ' below decides whether it may be used.
        For Each Itemedr In ItemEditors

            If Not Itemedr.IsBusy AndAlso Not Itemedr.IsDisposed Then
                If Not Itemedr.Visible Then

                End If
                hasFreeEditor = True
                Exit For

            End If
        Next

        If Not hasFreeEditor Then
            Itemedr = Nothing
        End If
        If Itemedr Is Nothing Then
            ' The ItemEditors getter has already created the list, so adding to the field here is
            ' safe.
            Itemedr = New ItemEditBlock
            m_ItemEditors.Add(Itemedr)
        Else
            ' With more than five editors, idle editors other than the one reused are removed
            ' until four are left. For example, with seven editors and none busy, three are
            ' removed and the count stops at 4; busy editors are never removed.
            If ItemEditors.Count > 5 Then
                Dim i As Integer = 0
                For Each otherEditor As ItemEditBlock In ItemEditors.ToArray()
                    If IIf(otherEditor IsNot Itemedr AndAlso Not otherEditor.IsBusy AndAlso ItemEditors.Count > 4, 1, 0) <> 0 Then
                        ItemEditors.Remove(otherEditor)
                        otherEditor = Nothing
                        i = i + 1

                    End If
                Next
            Else
                ' With five or fewer editors, disposed editors other than the chosen one are
                ' removed. After each removal the scan starts again, because a For Each may not go
                ' on over a list that has changed.
                Do
                    For Each itemed In ItemEditors
                        If IIf(itemed IsNot Itemedr AndAlso itemed.IsDisposed, 1, 0) <> 0 Then
                            ItemEditors.Remove(itemed)
                            Continue Do
                        End If
                    Next
                    Exit Do

                Loop

            End If

        End If


        ' The printable box is checked and the first tab is selected for every item, and a new
        ' empty LineItem is bound when ItemID is 0. CategoryID is applied only when it is above 0.
        Itemedr.chkPrintAble.Checked = True
        Itemedr.CurrentLineLineItem = New LineItem(ItemID, True)
        If CategoryID > 0 Then
            Itemedr.CurrentLineLineItem.CategoryID = CategoryID
            Itemedr.SetCategory(CategoryID)
        End If
        Itemedr.TabControl1.SelectedIndex = 0
        Itemedr.m_ParentItemButton = ItemBtn
        Itemedr.TabControl1.SelectedIndex = 0
        If ItemID = 0 Then Itemedr.chkPrintAble.Checked = True
        Itemedr.IsInventoryItem = isInventory
        Return Itemedr
    End Function


    ''' <summary>
    ''' Opens the child editor with no category and no station.
    ''' </summary>
    Public Shared Function ShowChildItemEditor(ByVal ItemID As Integer, ByVal ItemBtn As ItemButton) As ChildItemEditor
        Return ShowChildItemEditor(ItemID, 0, 0, ItemBtn)

    End Function
    ''' <summary>
    ''' Works like ShowItemEditor, with one difference: a child editor is reused only if it is also
    ''' hidden, so an open child editor is never taken over. CategoryID and StationID are not used.
    ''' </summary>
    Public Shared Function ShowChildItemEditor(ByVal ItemID As Integer, ByVal CategoryID As Integer, ByVal StationID As Integer, ByVal ItemBtn As ItemButton) As ChildItemEditor

        Dim ItemEdr As ChildItemEditor = Nothing
        Dim idx As Integer = 0
        Dim hasFreeEditor As Boolean = False
        For Each ItemEdr In ChildIteditors
            If Not ItemEdr.IsBusy AndAlso Not ItemEdr.IsDisposed Then
                If Not ItemEdr.Visible Then

                    hasFreeEditor = True
                    Exit For

                End If
            End If
        Next

        If Not hasFreeEditor Then
            ItemEdr = Nothing
        End If
        If ItemEdr Is Nothing Then
            ItemEdr = New ChildItemEditor
            m_ChldItemEditors.Add(ItemEdr)
        Else
            ' Trims the pool the same way as ShowItemEditor: above five editors, idle ones other
            ' than the reused one are dropped down to four, and otherwise disposed ones are
            ' removed with a restarting scan.
            If ChildIteditors.Count > 5 Then
                Dim i As Integer = 0
                For Each otherEditor As ChildItemEditor In ChildIteditors.ToArray()
                    If IIf(otherEditor IsNot ItemEdr AndAlso Not otherEditor.IsBusy AndAlso ChildIteditors.Count > 4, 1, 0) <> 0 Then
                        ChildIteditors.Remove(otherEditor)
                        otherEditor = Nothing
                        i = i + 1

                    End If
                Next
            Else
                Do
                    For Each itemed In ChildIteditors
                        If IIf(itemed IsNot ItemEdr AndAlso itemed.IsDisposed, 1, 0) <> 0 Then
                            ChildIteditors.Remove(itemed)
                            Continue Do
                        End If
                    Next
                    Exit Do

                Loop

            End If

        End If


        ItemEdr.CurrentLineLineItem = New LineItem(ItemID, True)
        ItemEdr.TabControl1.SelectedIndex = 0


        If ItemID = 0 Then ItemEdr.chkPrintAble.Checked = True
        Return ItemEdr
    End Function

    ''' <summary>
    ''' Returns the shared accounting form, making a new one when it is missing or disposed.
    ''' </summary>
    Shared ReadOnly Property AccountingHome() As frmAdminAccountent
        Get
            If m_FrmAccounting Is Nothing OrElse m_FrmAccounting.IsDisposed Then
                m_FrmAccounting = New frmAdminAccountent
            End If
            Return m_FrmAccounting
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared browser form, making a new one as a child of the global MDI parent when
    ''' it is missing or disposed.
    ''' </summary>
    Shared ReadOnly Property BrowserHome() As frmBrowser
        Get
            If m_BrowserHome Is Nothing OrElse m_BrowserHome.IsDisposed Then
                m_BrowserHome = New frmBrowser
                m_BrowserHome.MdiParent = POSForms.m_GlobalMDIParent
            End If
            Return m_BrowserHome
        End Get
    End Property

    ''' <summary>
    ''' Returns the shared employees form; it is built anew after the header handler disposes it.
    ''' </summary>
    Shared ReadOnly Property EmployeesHome() As frmAdminEmps
        Get
            If m_FrmEmps Is Nothing OrElse m_FrmEmps.IsDisposed Then
                m_FrmEmps = New frmAdminEmps
            End If
            Return m_FrmEmps
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the MDI parent held in POSForms, which BrowserHome uses for new browser
    ''' windows.
    ''' </summary>
    Shared Property GlobalMDIParent() As Form
        Get
            Return POSForms.m_GlobalMDIParent
        End Get
        Set(ByVal value As Form)
            POSForms.m_GlobalMDIParent = value
        End Set
    End Property
    ''' <summary>
    ''' Creates the pool on first use with one editor already in it, so the first ShowItemEditor
    ''' call can reuse an editor instead of making one.
    ''' </summary>
    Private Shared ReadOnly Property ItemEditors() As List(Of ItemEditBlock)
        Get
            If m_ItemEditors Is Nothing Then
                m_ItemEditors = New List(Of ItemEditBlock)
                m_ItemEditors.Add(New ItemEditBlock)
            End If
            Return m_ItemEditors
        End Get
    End Property

    ''' <summary>
    ''' Same lazy creation for the child editor pool, with one editor in it from the start.
    ''' </summary>
    Private Shared ReadOnly Property ChildIteditors() As List(Of ChildItemEditor)
        Get
            If m_ChldItemEditors Is Nothing Then
                m_ChldItemEditors = New List(Of ChildItemEditor)
                m_ChldItemEditors.Add(New ChildItemEditor)
            End If
            Return m_ChldItemEditors
        End Get
    End Property
    ''' <summary>
    ''' Returns the table holder cache after making sure slot 0 exists and is not Nothing, building
    ''' a holder where needed; the loop covers only index 0. A holder that fails to build can leave
    ''' Nothing in the slot again.
    ''' </summary>
    Private Shared ReadOnly Property CachedTableHolders() As List(Of ITableHolder)
        Get
            If m_CachedTableHolders Is Nothing Then
                m_CachedTableHolders = New List(Of ITableHolder)
            End If
            Dim tbc As Integer = m_CachedTableHolders.Count - 1

            For ii As Integer = 0 To 0
                If Not m_CachedTableHolders.Count - 1 >= ii Then
                    m_CachedTableHolders.Add(GetNewTableHolderInstance)
                End If
                If m_CachedTableHolders(ii) Is Nothing Then
                    m_CachedTableHolders(ii) = GetNewTableHolderInstance()

                End If
            Next
            Return m_CachedTableHolders
        End Get
    End Property
    ''' <summary>
    ''' Validates the form of every cached table holder; the getter first makes sure slot 0 exists.
    ''' </summary>
    Public Shared Sub ValidateTableHolderForms()
        For Each TbHold As ITableHolder In CachedTableHolders
            TbHold.ValidateMyForm()
        Next
    End Sub
    ''' <summary>
    ''' The default table holder, always slot 0 of the cache; reading it creates that holder if it
    ''' is missing.
    ''' </summary>
    Private Shared ReadOnly Property TbHolder() As ITableHolder
        Get
            Return CachedTableHolders(0)

        End Get

    End Property

End Class
