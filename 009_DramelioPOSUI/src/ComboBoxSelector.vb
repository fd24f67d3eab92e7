' A drop-down that fills itself from one of several data sources, chosen by the Type enum, and
' binds the result through a private BindingSource. Changing Type, or setting ShowAllItem, calls
' LoadControls at once. AdminMode and AllItemTitle only store values that the next load reads.
' Each branch of LoadControls fetches a collection and, when ShowAllItem is on, inserts an item
' carrying AllItemTitle at index 0. It then sets the display and value property names and finally
' hands the BindingSource to the control.
Imports Dramelio.Model.Employees
Imports Dramelio.Inventory
Imports Dramelio.Security
Imports Dramelio.Catalog
Imports Dramelio.Financial
Imports Dramelio.Reminders
Imports Dramelio.Common
Imports Dramelio.Financial.Accounts
Imports Dramelio.Financial.Payrolls
Imports Dramelio.Interfaces

Public Class ComboBoxSelector
    Inherits DrameLio.Controls.GaComboBox
    ''' <summary>
    ''' Selects which branch of LoadControls runs, and so which entity list and member names are
    ''' bound.
    ''' </summary>
    Private m_ListType As SelectionListType
    ''' <summary>
    ''' Re-entry flag: true only while LoadControls is running, and cleared in its Finally block.
    ''' </summary>
    Private waitLoading As Boolean
    Private m_ShowAllItem As Boolean
    Private m_adminMode As Boolean = False
    ''' <summary>
    ''' Kept equal to the DefaultValueAttribute on AllItemTitle so the designer treats this text as
    ''' the default.
    ''' </summary>
    Private m_AllItemTitle As String = "[None]"
    ''' <summary>
    ''' One BindingSource is reused for every load; only its DataSource changes, so the control's
    ''' DataSource stays the same object across reloads.
    ''' </summary>
    Private gbs As New System.Windows.Forms.BindingSource

    Property Type() As SelectionListType
        Get
            Return m_ListType
        End Get
        Set(ByVal value As SelectionListType)
            ' Assigning the current type again does nothing; a different type reloads the list
            ' immediately.
            If m_ListType = value Then Exit Property
            m_ListType = value
            LoadControls()

        End Set
    End Property
    <ComponentModel.DefaultValueAttribute(False)>
    Public Property ShowAllItem() As Boolean
        Get
            Return m_ShowAllItem
        End Get
        Set(ByVal value As Boolean)
            m_ShowAllItem = value
            ' Reloads on every assignment, even when the value is unchanged, so the extra first
            ' item appears or disappears at once.
            LoadControls()

        End Set
    End Property

    Public Property AdminMode() As Boolean
        Get
            Return m_adminMode
        End Get
        Set(ByVal value As Boolean)
            ' Unlike Type, changing this does not reload; the new value affects the list only on
            ' the next LoadControls call.
            If m_adminMode = value Then Exit Property
            m_adminMode = value
        End Set
    End Property
    <ComponentModel.DefaultValueAttribute("[None]")>
    Public Property AllItemTitle() As String
        Get
            Return m_AllItemTitle
        End Get
        Set(ByVal value As String)
            ' Read only while a list is being built, so a new title shows after the next load.
            m_AllItemTitle = value
        End Set
    End Property

    Public Sub LoadControls()

        ' If LoadControls is entered again before the current run finishes, the nested call
        ' returns without changing anything.
        If waitLoading = True Then Exit Sub
        ' With no connection string set, no fetch is attempted and the control keeps whatever it
        ' was bound to before.
        If Services.ConnectionString = "" Then Exit Sub
        Try
            waitLoading = True
            Select Case Type
                Case SelectionListType.Employee
                    Dim cts As New Dramelio.Model.Employees.EmployeeCollection
                    ' AdminMode picks between an active-only filter and a call with an empty
                    ' filter argument.
                    If Me.AdminMode = False Then cts.Load("Active=1") Else cts.Load("")
                    ' The extra item is a new Employee with only Name set. At index 0 it is shown
                    ' first, and its ID is whatever a new Employee holds.
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Model.Employees.Employee
                        c.Name = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    ' The BindingSource is first pointed at the item type. Once the control is
                    ' already bound to gbs from an earlier load, the new DisplayMember and
                    ' ValueMember names can then resolve against this type's properties instead of
                    ' the previous list's.
                    gbs.DataSource = GetType(Dramelio.Model.Employees.Employee)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "ID"
                    gbs.DataSource = cts
                Case SelectionListType.Vendor
                    Dim cts As New Dramelio.Inventory.Vendors
                    ' The filter text is built by concatenating the enum, so the Active member's
                    ' numeric value is written into the status condition.
                    If Me.AdminMode = False Then cts.Load(" status=" & Dramelio.Common.ObjectStatus.Active) Else cts.Load("")
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Inventory.Vendor
                        c.Name = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = GetType(Dramelio.Inventory.Vendor)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "ID"
                    gbs.DataSource = cts

                Case SelectionListType.Role
                    Dim cts = Roles.GetEmployeeRole(False)
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Security.Role
                        c.RoleName = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = GetType(Dramelio.Security.Role)
                    Me.DisplayMember = "RoleName"
                    ' Roles bind by RoleName and RoleID rather than Name and ID, so the member
                    ' names differ per branch and must match each entity's properties.
                    Me.ValueMember = "RoleID"
                    gbs.DataSource = cts
                Case SelectionListType.Warehouse
                    gbs.DataSource = GetType(Dramelio.Inventory.Warehouse)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "WareHouseID"
                    Dim cc = Warehouses.GetWarehouses()
                    If m_ShowAllItem Then
                        Dim cwe As New Dramelio.Inventory.Warehouse
                        cwe.Name = AllItemTitle
                        cc.Insert(0, cwe)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.AllCashFlowAccounts
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    ' The account lists are typed as ISystemAccount, so the extra Account inserted
                    ' below goes into an interface-typed list.
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.AllCashFlowAccounts)
                    If m_ShowAllItem Then

                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.AdjustmentAccounts
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.Adjustment)
                    If m_ShowAllItem Then
                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.COGS
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.COGS)
                    If m_ShowAllItem Then
                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.Expenses
                    ' Merges four account groups in a fixed order: cash-flow, adjustment,
                    ' other-income, then COGS. The extra item is inserted after merging so it
                    ' stays first rather than landing mid-list.
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.AllCashFlowAccounts)
                    cc.AddRange(Accountant.GetSysAccounts(DefaultAccountType.Adjustment))
                    cc.AddRange(Accountant.GetSysAccounts(DefaultAccountType.OtherIncome))
                    cc.AddRange(Accountant.GetSysAccounts(DefaultAccountType.COGS))
                    If m_ShowAllItem Then
                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    gbs.DataSource = cc

                Case SelectionListType.OtherIncomeAccounts
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.OtherIncome)
                    If m_ShowAllItem Then
                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.CashAccount
                    gbs.DataSource = GetType(Dramelio.Financial.Accounts.Account)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "AccountID"
                    gbs.DataSource = Accountant.GetSysAccounts(DefaultAccountType.CashAccount)
                    Dim cc As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.CashAccount)
                    If m_ShowAllItem Then
                        Dim acc As New Account
                        acc.Name = AllItemTitle
                        cc.Insert(0, acc)
                    End If
                    gbs.DataSource = cc

                Case SelectionListType.Station
                    Dim cts As New Dramelio.Catalog.Stations
                    cts.Load()
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Catalog.Station
                        c.StationName = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = GetType(Dramelio.Catalog.Station)
                    Me.DisplayMember = "StationName"
                    Me.ValueMember = "StationID"
                    gbs.DataSource = cts

                Case SelectionListType.Pay
                    gbs.DataSource = GetType(Dramelio.Financial.Payrolls.Payroll)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "PayrollID"
                    ' Payroll entities bind by Name and PayrollID; the shared pattern of member
                    ' names set first, then the list, is kept here too.
                    Dim cts = Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls()
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Financial.Payrolls.Payroll
                        c.Name = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = cts
                Case SelectionListType.Agency
                    gbs.DataSource = GetType(Dramelio.Financial.Agency)
                    Me.DisplayMember = "AgencyName"
                    Me.ValueMember = "AgencyID"
                    ' Only agencies of the Payroll type are fetched for this list.
                    Dim cts = Dramelio.Financial.Agencies.GetAgency(AgencyType.Payroll)
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Financial.Agency
                        c.AgencyName = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = cts
                Case SelectionListType.ReminderItem
                    Dim cts As New Dramelio.Reminders.ReminderItemCollection
                    ' Reminder items are loaded for the current date, so the contents depend on
                    ' the day the load runs.
                    cts.Load(Today)
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Reminders.ReminderItem
                        c.Description = AllItemTitle
                        cts.Insert(0, c)
                    End If
                    gbs.DataSource = GetType(Dramelio.Reminders.ReminderItem)
                    Me.DisplayMember = "Description"
                    Me.ValueMember = "ReminderItemID"
                    gbs.DataSource = cts

                Case SelectionListType.UnitMeasure
                    gbs.DataSource = GetType(Dramelio.Inventory.UnitMeasure)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "MeasureID"
                    ' Only measures returned by the active-units query are listed, plus the
                    ' optional extra item.
                    Dim cts = Dramelio.Inventory.UnitMeasures.GetActiveMeaserUnits
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Inventory.UnitMeasure
                        c.Name = AllItemTitle
                        cts.Insert(0, c)
                    End If

                    gbs.DataSource = cts
                Case SelectionListType.ProductCategory
                    Dim cts As New Dramelio.Catalog.CategoriesCollection
                    gbs.DataSource = GetType(Dramelio.Catalog.Category)
                    Me.DisplayMember = "Name"
                    Me.ValueMember = "CategoryID"
                    ' Categories are loaded before the extra item is inserted, so the inserted
                    ' title stays at index 0 whatever order the loaded rows come in.
                    cts.LoadLight("", "Name")
                    If m_ShowAllItem Then
                        Dim c As New Dramelio.Catalog.Category
                        c.Name = AllItemTitle
                        cts.Insert(0, c)
                    End If

                    gbs.DataSource = cts
            End Select
            ' Assigned after every branch. If Type matches no case, gbs still holds the previous
            ' list and that list stays bound.
            Me.DataSource = gbs
        Catch ex As Exception
            Throw ex
        Finally
            ' Clears the re-entry flag even when a fetch throws, so later calls to LoadControls
            ' are not blocked.
            waitLoading = False
        End Try
    End Sub
    Public Sub New()

        ' DropDownList lets the user pick only from the bound items, so SelectedValue always comes
        ' from the loaded list or the inserted first item.
        Me.DropDownStyle = ComboBoxStyle.DropDownList

    End Sub

    Private Sub ComboBoxSelector_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated

    End Sub


    Private Sub ComboBoxSelector_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

    End Sub
End Class
