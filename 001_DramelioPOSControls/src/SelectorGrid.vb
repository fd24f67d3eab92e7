' A selection control that shows a read-only grid of one kind of record, such as employees,
' vendors, accounts, warehouses or stations, chosen by Type. Setting Type or ShowInactive, or the
' control's Load event, calls LoadItems. LoadItems queues AsyncLoaditems on the thread pool, which
' marshals back to the grid's UI thread, fetches the collection, rebuilds the columns through
' SetColumns and GetColumns, and binds it. The suspendEvent flag mutes selection tracking while
' the data source is replaced. Afterwards the previous row position is restored,
' SelectedItemChanged and ItemsLoaded are raised, and callers read CurrentObject or
' SelectedObjectID.
Imports System.ComponentModel
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Data.Common
Public Class SelectorGrid


    ''' <summary>
    ''' m_CurrentObject holds the DataBoundItem of the last selected row. suspendEvent is true only
    ''' while AsyncLoaditems rebinds the grid. m_allowShowInactive is rewritten by both the Type
    ''' setter and AsyncLoaditems, so a value set by a caller does not survive a reload.
    ''' </summary>
    Private m_adminMode As Boolean = False, suspendEvent As Boolean, m_allowShowInactive As Boolean, _
    m_ShowInactive As Boolean = False, m_baseItemID As Integer, m_Type As SelectionListType, _
    m_CurrentObject As Object, m_Caption As String

    ''' <summary>
    ''' Setting the row template height here makes every row created by later bindings 24 pixels
    ''' tall.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.dg.RowTemplate.Height = 24
    End Sub
    ''' <summary>
    ''' AsyncLoaditems overwrites the caption on every reload for most types, and no change event is
    ''' raised, so a host should read it after ItemsLoaded.
    ''' </summary>
    Public Property Caption() As String
        Get
            Return Me.m_Caption
        End Get
        Set(ByVal value As String)
            Me.m_Caption = value
        End Set
    End Property
    ''' <summary>
    ''' Setting the same value returns at once, so turning the mode off only acts on a real change.
    ''' The new value is not applied to the loaded rows until the next LoadItems, which AdminMode
    ''' itself does not call.
    ''' </summary>
    Public Property AdminMode() As Boolean
        Get
            Return Me.m_adminMode
        End Get
        Set(ByVal Value As Boolean)
            If m_adminMode = Value Then Exit Property
            m_adminMode = Value
            If Not (Value) Then
                RemoveAdminControl()
            End If
        End Set
    End Property
    Private Sub LoadAdminControl()

    End Sub
    Private Sub RemoveAdminControl()

    End Sub
#Region "Columns functions"
    ''' <summary>
    ''' Only the Employees branch of SetColumns calls this, so there the Active and IsDefault
    ''' properties render as check boxes and every other property becomes a left-aligned text
    ''' column.
    ''' </summary>
    Private Function GetColumn(ByVal propName As String) As DataGridViewColumn
        Dim col As DataGridViewColumn
        If propName = "Active" Or propName = "IsDefault" Then
            col = New DataGridViewCheckBoxColumn
        Else
            col = New DataGridViewTextBoxColumn
        End If

        col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Return col
    End Function
    ''' <summary>
    ''' Turns a property name into a header by replacing "ID" with " #" and putting a space before
    ''' each later upper-case letter. For example "LastLogin" becomes "Last Login", "AccountID"
    ''' becomes "Account #", and "OpenBalance" becomes "Open Balance". Inputs of length 0 or 1 are
    ''' returned unchanged.
    ''' </summary>
    Private Function GetColumnName(ByVal input As String)
        Dim res As String = ""
        If input.Length > 1 Then
            input = input.Replace("ID", " #")
            res = input(0)
            For i As Integer = 1 To input.Length - 1
                If Char.IsUpper(input(i)) Then
                    res &= " " & input(i)
                Else
                    res &= input(i)
                End If
            Next
            Return res
        Else
            Return input
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the grid columns from scratch on each reload. Automatic generation is turned off,
    ''' so only the property names from GetColumns are shown. Each column is bound by
    ''' DataPropertyName, and the column at FilledColumnIndex takes the remaining width.
    ''' </summary>
    Private Sub SetColumns()
        dg.AutoGenerateColumns = False
        ' GetColumns must run before the loops because it sets FilledColumnIndex, which the loops
        ' read. For types it does not list, it throws out of SetColumns into the Catch in
        ' AsyncLoaditems.
        Dim names() As String = GetColumns()
        Me.dg.Columns.Clear()

        ' Employees get per-property column kinds from GetColumn. All other types use plain text
        ' columns, so a property like Active or IsDefault shows as text there.
        If Type = SelectionListType.Employees Then


            For i As Integer = 0 To names.Length - 1
                Dim col As DataGridViewColumn = GetColumn(names(i))
                col.HeaderText = GetColumnName(names(i))
                col.DataPropertyName = names(i)
                If i = FilledColumnIndex Then
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Else
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If
                dg.Columns.Add(col)
            Next
        Else
            For i As Integer = 0 To names.Length - 1
                Dim col As New DataGridViewTextBoxColumn
                col.HeaderText = GetColumnName(names(i))
                col.DataPropertyName = names(i)
                If i = FilledColumnIndex Then
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                Else
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                End If
                dg.Columns.Add(col)
            Next
        End If

        ' Whole-grid auto sizing is off so that each column's own AutoSizeMode applies. The grid
        ' is read-only, with no row adding or deleting, which keeps the control purely a picker.
        dg.AllowUserToResizeColumns = True
        dg.AllowUserToDeleteRows = False
        dg.AllowUserToAddRows = False
        dg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        dg.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        dg.ReadOnly = True
        dg.RowTemplate.DefaultCellStyle = Nothing
    End Sub
#End Region

    ''' <summary>
    ''' Only reports whether the current type supports an inactive toggle. Type and AsyncLoaditems
    ''' both set it, true only for Employees.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property AllowShowInactive() As Boolean
        Get
            Return Me.m_allowShowInactive
        End Get
        Set(ByVal value As Boolean)
            Me.m_allowShowInactive = value
        End Set
    End Property
    ''' <summary>
    ''' A change triggers a full reload; setting the same value does nothing. Only the Employees
    ''' load reads it, to drop the "Active=1" filter.
    ''' </summary>
    <DefaultValueAttribute(False)> _
    Public Property ShowInactive() As Boolean
        Get
            Return Me.m_ShowInactive
        End Get
        Set(ByVal Value As Boolean)
            If m_ShowInactive <> value Then
                m_ShowInactive = Value
                LoadItems()
            End If
        End Set
    End Property
    ''' <summary>
    ''' When called from the pool thread, Invoke reruns this method on the grid's UI thread and
    ''' blocks the pool thread until it finishes. As a result, the data queries and the binding both
    ''' execute on the UI thread.
    ''' </summary>
    Private Sub AsyncLoaditems()
        If dg.InvokeRequired Then
            dg.Invoke(New BaseControl.CommonDelegate(AddressOf AsyncLoaditems))
        Else
            ' The selection is kept by row position, not by record. If row 3 was selected and the
            ' reload returns only 2 rows, no row is reselected.
            Dim selectedRowIndex As Integer = If(dg.SelectedRows.Count > 0, dg.SelectedRows(0).Index, -1)

            Try
                ' Assigning DataSource fires SelectionChanged. With suspendEvent set, those calls
                ' leave m_CurrentObject untouched until the single explicit raise after loading.
                Me.suspendEvent = True
                ' The flag is cleared first and only the Employees case sets it back to true,
                ' matching the Type setter.
                AllowShowInactive = False
                Select Case Type
                    Case SelectionListType.Employees

                        AllowShowInactive = True
                        Caption = "Please Select Employee" & IIf(AdminMode, " Or Add New ", "")
                        Dim coll As New Dramelio.Model.Employees.EmployeeCollection
                        ' Employees are filtered to active ones unless admin mode is on or
                        ' ShowInactive is set; either flag loads everyone.
                        If Not (AdminMode) And Not (Me.ShowInactive) Then
                            coll.Load("Active=1")
                        Else
                            coll.load("")
                        End If
                        SetColumns()
                        dg.DataSource = coll

                    Case SelectionListType.Vendors
                        Caption = "Please Select Vendor" & IIf(AdminMode, " Or Add New ", "")
                        Dim coll As New Dramelio.Inventory.Vendors
                        ' Outside admin mode only vendors whose status equals ObjectStatus.Active
                        ' are loaded; admin mode loads all of them.
                        If Not (AdminMode) Then
                            coll.Load(" status=" & Dramelio.Common.ObjectStatus.Active)
                            Caption = "Please Select Vendor" & IIf(AdminMode, " Or Add New ", "")
                        Else
                            coll.Load("")
                        End If
                        SetColumns()
                        dg.DataSource = coll
                    Case SelectionListType.EmployeeRoles
                        Caption = "Please Select Employee Role" & IIf(AdminMode, " Or Add New ", "")
                        Dim roles As Dramelio.Security.Roles = Dramelio.Security.Roles.GetEmployeeRole(False)
                        SetColumns()
                        dg.DataSource = roles
                    Case SelectionListType.Warehouse
                        Caption = "Please Select Warehouse " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        Me.dg.DataSource = Inventory.Warehouses.GetWarehouses

                    Case SelectionListType.Category
                        Caption = "Please Select Category " & IIf(AdminMode, " Or Add New ", "")
                        Dim ac As New Catalog.CategoriesCollection
                        ac.Load()
                        SetColumns()
                        dg.DataSource = ac

                    Case SelectionListType.ExpenseCategory
                        Caption = "Please Select Category " & IIf(AdminMode, " Or Add New ", "")
                        Dim coll As New Catalog.CategoriesCollection
                        coll.Load(" Type = " & Catalog.CategoryType.Order, "Name")
                        SetColumns()
                        dg.DataSource = coll
                    Case SelectionListType.GiftCategory
                        Caption = "Please Select Category " & IIf(AdminMode, " Or Add New ", "")
                        Dim coll As New Catalog.CategoriesCollection
                        coll.Load(" Type = " & Catalog.CategoryType.Gift, "Name")
                        SetColumns()
                        dg.DataSource = coll
                    Case SelectionListType.CashDrawer
                        Caption = "Please Select Drawer " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer).AutoCast(GetType(Dramelio.Interfaces.ISystemAccount))
                    Case SelectionListType.SafeBox
                        Caption = "Please Select SafeBox " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.SafeBox).AutoCast(GetType(Dramelio.Interfaces.ISystemAccount))
                    Case SelectionListType.Station
                        Caption = "Please Select Station " & IIf(AdminMode, " Or Add New ", "")
                        Dim sts As New Catalog.Stations

                        sts.Load()
                        SetColumns()
                        dg.DataSource = sts
                    Case SelectionListType.CreditCardMachine
                        Caption = "Please Select Credit Card Machine " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CreditcardsMachine).AutoCast(GetType(Dramelio.Interfaces.ISystemAccount))
                    Case SelectionListType.DepostiAccount
                        Caption = "Please Select Deposit Account"
                        ' The deposit list merges drawer, safe box, bank account and credit card
                        ' machine accounts into the first collection, in that order. Its caption
                        ' never gets the admin suffix.
                        Dim coll = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                        coll.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.SafeBox))
                        coll.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount))
                        coll.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CreditcardsMachine))
                        SetColumns()
                        dg.DataSource = coll.AutoCast(GetType(Dramelio.Financial.Accounts.Account))
                    Case SelectionListType.BankAccount
                        Caption = "Please Select BankAccount " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount).AutoCast(GetType(Dramelio.Interfaces.ISystemAccount))
                    Case SelectionListType.PayRoll
                        Caption = "Please Select Payroll " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls
                    Case SelectionListType.PayRollAgencies
                        Caption = "Please Select Payroll Agency " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Agencies.GetAgency(Dramelio.Financial.AgencyType.Payroll)
                    ' ExpenseType and Expenses share one loader, one column set and one
                    ' SelectedObjectID mapping.
                    Case SelectionListType.ExpenseType, SelectionListType.Expenses
                        Caption = "Please Select Expense Type " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.ExpensesType)
                    Case SelectionListType.Reminder
                        Caption = "Please Select Reminder " & IIf(AdminMode, " Or Add New ", "")
                    Case SelectionListType.UnitMeasure
                        Caption = "Please Select Unit Measure " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Inventory.UnitMeasures.GetActiveMeaserUnits()
                    Case SelectionListType.StoneType
                    Case SelectionListType.StoneClarity
                    Case SelectionListType.GuestComment
                        Caption = "Please Select Guest Comment " & IIf(AdminMode, " Or Add New ", "")
                        Dim items = Dramelio.Common.Caching.CacheStorage.GetItem(Of Dramelio.Order.GuestComment.GuestCommentCollection) _
                        (Dramelio.Common.Caching.CacheItemStatusType.GuestComments)
                        SetColumns()
                        dg.DataSource = items

                    Case SelectionListType.MenuItems
                        Caption = "Please Select Sub Item  " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Catalog.ItemsCollection.GetItemsHaveSubItems


                    Case SelectionListType.Tables
                        Caption = "Please Select Table " & IIf(AdminMode, " Or Add New ", "")
                        SetColumns()
                        dg.DataSource = Tables.Tables.GetTables(Dramelio.Common.ObjectStatus.Active, False)
                    Case SelectionListType.PriceList
                        Caption = "Please Select Price List " & IIf(AdminMode, " Or Add New ", "")
                        Dim ppc As New Pricing.PriceListCollection
                        ppc.Load()
                        SetColumns()
                        dg.DataSource = ppc
                    Case SelectionListType.Locations

                End Select
            Catch ex As Exception
                ' Any failure in a query, in column setup or in GetColumns for an unlisted type is
                ' shown to the user instead of propagating. The grid keeps whatever columns and
                ' data it had reached.
                GAMsgBox.ShowMsgbox(ex)
            Finally
                ' This runs even after an exception, so selection tracking resumes and the loading
                ' mode set by LoadItems is always cleared.
                suspendEvent = False
                dg.IsLoadingMode = False
            End Try

            Try
                ' The index is checked against the new row count before reselecting.
                If selectedRowIndex > -1 AndAlso dg.Rows.Count - 1 >= selectedRowIndex Then
                    dg.Rows(selectedRowIndex).Selected = True
                End If
                ' Raised explicitly because the SelectionChanged events fired during binding were
                ' muted. It only updates CurrentObject and raises the event if a row is selected.
                raiseSelectedItemChanged()
                RaiseItemsLoaded()
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            Finally
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Uses the same UI-thread marshalling as AsyncLoaditems, so ItemsLoaded handlers can touch
    ''' controls directly.
    ''' </summary>
    Private Sub RaiseItemsLoaded()
        If Me.InvokeRequired Then
            Me.Invoke(New BaseControl.CommonDelegate(AddressOf RaiseItemsLoaded))
        Else
            RaiseEvent ItemsLoaded(Me, New EventArgs)
        End If
    End Sub
    ''' <summary>
    ''' Loading is skipped in the designer, before the window handle exists, and when no connection
    ''' string is configured. A Type set during initialization therefore loads later, when the Load
    ''' event fires.
    ''' </summary>
    Sub LoadItems()
        If Me.DesignMode Or (Not Me.IsHandleCreated) Or Common.Services.ConnectionString = "" Then Exit Sub
        ' Set on the calling thread before queuing; AsyncLoaditems clears it in its Finally block.
        dg.IsLoadingMode = True
        Threading.ThreadPool.QueueUserWorkItem(AddressOf AsyncLoaditems)
    End Sub

    ''' <summary>
    ''' Only stored; nothing shown here reads it.
    ''' </summary>
    Public Property BaseItemID() As Integer
        Get
            Return m_baseItemID
        End Get
        Set(ByVal value As Integer)
            m_baseItemID = value
        End Set
    End Property
    ''' <summary>
    ''' Every assignment reloads, even with the same value. It also decides whether the inactive
    ''' toggle applies, true only for Employees.
    ''' </summary>
    <DefaultValue(0)> _
    Public Property Type() As SelectionListType
        Get
            Return m_Type
        End Get
        Set(ByVal value As SelectionListType)
            m_Type = value
            Select Case value
                Case SelectionListType.Employees
                    AllowShowInactive = True
                Case Else
                    AllowShowInactive = False
            End Select
            LoadItems()
        End Set
    End Property
    Private Sub dg_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dg.DataBindingComplete
        Select Case Type
            Case SelectionListType.Employees


        End Select

    End Sub
    ''' <summary>
    ''' The bound object of the last selected row. It keeps its old value if the selection is
    ''' cleared, because raiseSelectedItemChanged only updates it when a row is selected.
    ''' </summary>
    Public ReadOnly Property CurrentObject() As Object
        Get
            Return Me.m_CurrentObject
        End Get
    End Property
    ''' <summary>
    ''' Returns -1 when nothing has been selected or when the type has no mapping. Vendors and
    ''' account types read the ID through IBaseAccount.Account.AccountID. DirectCast throws if the
    ''' bound item is not the expected type.
    ''' </summary>
    Public Property SelectedObjectID() As Integer
        Get
            If Me.m_CurrentObject Is Nothing Then Return -1
            Select Case Type
                Case SelectionListType.Employees
                    Return DirectCast(CurrentObject, Dramelio.Model.Employees.Employee).ID
                Case SelectionListType.BankAccount, SelectionListType.CashDrawer, SelectionListType.SafeBox, _
                SelectionListType.CreditCardMachine, SelectionListType.ExpenseType, SelectionListType.Expenses
                    Return DirectCast(CurrentObject, Dramelio.Interfaces.IBaseAccount).Account.AccountID
                Case SelectionListType.Vendors
                    Return DirectCast(CurrentObject, Dramelio.Interfaces.IBaseAccount).Account.AccountID
                Case SelectionListType.Warehouse
                    Return DirectCast(CurrentObject, Inventory.Warehouse).WareHouseID
                Case SelectionListType.Station
                    Return DirectCast(CurrentObject, Catalog.Station).StationID
                Case SelectionListType.UnitMeasure
                    Return DirectCast(CurrentObject, Inventory.UnitMeasure).MeasureID
                Case SelectionListType.EmployeeRoles
                    Return DirectCast(CurrentObject, Security.Role).RoleID
                Case SelectionListType.GuestComment
                    Return DirectCast(CurrentObject, Order.GuestComment.GuestComment).GuestCommentID
                Case Else
                    Return -1
            End Select
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' ItemsLoaded fires after each reload. SelectedItemChanged fires after a reload and on each
    ''' user selection change, but only when a row is selected.
    ''' </summary>
    Public Event SelectedItemChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ItemAdding(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event ItemsLoaded(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Ignored while suspendEvent is set. Otherwise it captures the first selected row's bound item
    ''' before raising, so handlers see the new CurrentObject.
    ''' </summary>
    Private Sub raiseSelectedItemChanged()
        If suspendEvent Then Exit Sub
        If dg.SelectedRows.Count > 0 Then
            m_CurrentObject = dg.SelectedRows(0).DataBoundItem
            RaiseEvent SelectedItemChanged(Me, New System.EventArgs)
        End If
    End Sub

    Private Sub dg_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg.SelectionChanged
        raiseSelectedItemChanged()
    End Sub

    ''' <summary>
    ''' The first load happens here, once the handle exists, which LoadItems requires.
    ''' </summary>
    Private Sub SelectorGrid_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        LoadItems()
    End Sub
    ''' <summary>
    ''' The index of the column that fills the remaining width. GetColumns writes it and SetColumns
    ''' reads it in the same call.
    ''' </summary>
    Private FilledColumnIndex As Integer
    ''' <summary>
    ''' The listed names must match property names on the bound objects, since each becomes a
    ''' DataPropertyName. The Fill column is reset to 0 on each call; account lists use 1 so that
    ''' Name, not AccountID, takes the spare width.
    ''' </summary>
    Private Function GetColumns() As String()
        FilledColumnIndex = 0
        Select Case Type
            Case SelectionListType.Employees
                FilledColumnIndex = 0
                Return New String() {"Name", "Balance", "LastLogin", "Email", "Active"}
            Case SelectionListType.Vendors
                Return New String() {"Name", "OpenBalance", "Status"}
            Case SelectionListType.CashDrawer, SelectionListType.CreditCardMachine
                FilledColumnIndex = 1
                Return New String() {"AccountID", "Name", "Balance"}
            Case SelectionListType.SafeBox, SelectionListType.BankAccount, SelectionListType.ExpenseType, SelectionListType.Expenses, SelectionListType.DepostiAccount
                FilledColumnIndex = 1
                Return New String() {"AccountID", "Name", "Balance"}

            Case SelectionListType.Warehouse
                Return New String() {"Name", "Code", "Status", "Location", "Notes", "IsDefault"}
            Case SelectionListType.UnitMeasure
                Return New String() {"Name", "BaseUnitCount", "Unit", "UnitMeaserTypeName", "Status"}
            Case SelectionListType.GuestComment
                Return New String() {"Title", "Type", "Status", "Options"}
            Case SelectionListType.Station
                Return New String() {"StationName", "Type", "PrinterPath"}
            Case SelectionListType.EmployeeRoles
                Return New String() {"RoleName", "RoleType", "Active"}
            ' Types without a column list, for example Category, PriceList or Tables, end here, so
            ' their load reports this exception instead of binding data.
            Case Else
                Throw New NotImplementedException(Type.ToString & " Selector is not implemented")
        End Select

    End Function
End Class
