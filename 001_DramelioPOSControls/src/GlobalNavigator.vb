' Builds and runs a side navigation panel with two parts: a tree of entries, each keyed by the
' decimal text of a NavSelType value, and a column of large radio buttons that jump to top-level
' entries. preformType rebuilds the tree whenever Type is set or a user logs in. EmployeeChanged
' first clears the permission flags and then grants them again from the user's role attributes,
' and AddInventoryItems reads those flags to decide which entries appear. Every selection, whether
' from a tree click, a radio button or ChangeSelection, passes through IntChangeSel, which records
' the chosen type and text and raises SelectionChanged for the host. A toggle check box animates
' the parent SplitContainer between a narrow strip and its wide width.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

Imports Dramelio.Common.Services
Imports Dramelio.Security
Imports Dramelio.POS.Tables
Imports Dramelio
Imports Dramelio.Controls
Imports Dramelio.Financial
Imports Dramelio.Model.Employees
Imports Dramelio.Reports
Imports Dramelio.Inventory
Imports System.ComponentModel

Partial Public Class GlobalNavigator

#Region " Checker "
#Region "Variables"
    ''' <summary>
    ''' The flags start True, so every gated entry is shown until a login arrives. EmployeeChanged
    ''' then sets them all False and grants them again from roles before rebuilding the tree.
    ''' </summary>
    Private EmpWREdit As Boolean = True
    Private EmpWrAdjStock As Boolean = True
    Private EmpRecieveItems As Boolean = True
    Private EmpAccounting As Boolean = True
    Private EmpEditMenuItems As Boolean = True
    Private EmpDailySummary As Boolean = True
    Private EmpStations As Boolean = True
    Private EmpTables As Boolean = True
    Private EmpCompanyPerf As Boolean = True
    Private EmpReportgnerator As Boolean = True
    Private EmpEmployees As Boolean = True
    Private EmpVendorCenter As Boolean = True
#End Region

#End Region


#Region " Types "
    ''' <summary>
    ''' preformType builds nodes only for AdminInventory, so this is the only layout the tree can
    ''' show.
    ''' </summary>
    Public Enum NavigatorType
        AdminInventory
    End Enum
    ''' <summary>
    ''' GetEStr turns these values into node names and image keys, so the numbers themselves are the
    ''' lookup keys. For example, TablesList becomes the name "14". Changing a value changes which
    ''' node and image each entry maps to.
    ''' </summary>
    Public Enum NavSelType
        InvSummary = 1
        InvWareHouseList = 2
        InvItemsStatus = 3
        InvUnitMeasures = 4
        InvRptItemStock = 5
        InvAdjustStock = 6
        InvTransferStock = 7
        InvRecieveItems = 8
        MenuItemsEditor = 9
        VendorsCenter = 10
        DailySummary = 11
        Employees = 12
        ReportGenerator = 13
        TablesList = 14
        StationsList = 15
        CompanyPerferences = 16
        EmployeesRoles = 17
        EmployeesCommissions = 18
        EmployeesGlobalCommissions = 19
        GuestComment = 20
        Charges = 21
        Payments = 22
        PriceLists = 23
        GiftCards = 24
        AddressBook = 25
        Reminders = 26
        Accounting = 27
        CreditCardTxnLog = 28
        DntRember = 29
        EmployeesNavCenter = 30
        InventoryNavCenter = 31
        SettingsNavCenter = 32
        EmployeeTimeSheet = 33
        AccountingNavCenter = 34
        AccountingExpensesTypes = 35
        AccountingSplitDay = 36
        AccountingSyncQuickbooks = 37
        TaskGroups = 38
        TaskList = 39
        MultiReportCenter = 40
        EmployeeActivityLog = 41
        AccountingRegister = 42
        AccountingTransferFunds = 43
        AccountingDrawers = 45
        AccountingCCMachines = 46
        AccountingSafes = 47
        EmployeeEdit = 48
        ' The navigator centers' icon lookup uses these names for the same entries.
        ccards = CreditCardTxnLog
        Commissions = EmployeesCommissions
        CommissionRules = EmployeesGlobalCommissions
        EMP_Types = EmployeesRoles
        invAdjust = InvAdjustStock
        invtransfer = InvTransferStock
        MaintainInventoryUnitMeasure = InvUnitMeasures
        Personnell = Employees
        pmtmaint = Payments
        stationsmaint = StationsList
        stationstations = StationsList
        ''' <summary>
        ''' An alias shares its number with the main member, so GetEStr returns the same key for
        ''' both names: tables and TablesList both give "14".
        ''' </summary>
        tables = TablesList
        End_of_day = DailySummary
        inv = InvSummary

    End Enum
#End Region

#Region " Props "
    Private m_Type As NavigatorType
    ''' <summary>
    ''' Setting Type clears and rebuilds the whole tree at once, which drops the current node
    ''' selection but leaves SelectedType unchanged.
    ''' </summary>
    Public Property Type() As NavigatorType
        Get
            Return m_Type
        End Get
        Set(ByVal value As NavigatorType)
            m_Type = value
            preformType()
        End Set
    End Property
#End Region

    ''' <summary>
    ''' These settings override the constructor's ShowRootLines = False once the tree is built.
    ''' Nodes are cleared first, so repeated calls never duplicate entries.
    ''' </summary>
    Private Sub preformType()
        tvNav.ShowPlusMinus = True
        tvNav.ShowRootLines = True
        tvNav.ShowLines = False

        tvNav.Nodes.Clear()
        Select Case m_Type
            Case NavigatorType.AdminInventory
                AddInventoryItems()
        End Select
    End Sub
    ''' <summary>
    ''' Returns the enum's integer as text. For example, AccountingSafes gives "47", and that string
    ''' is used as both the node Name and its image key.
    ''' </summary>
    Private Function GetEStr(ByVal type As NavSelType) As String
        Return CInt(type).ToString
    End Function
    ''' <summary>
    ''' Adds the root entries in a fixed order: Daily Summary, Task List, Employees, Inventory,
    ''' Transactions, Reports, Settings, Reminders, Gift Cards and Address Book. The variable nd
    ''' always holds the group currently being filled, and the Employees and Transactions groups are
    ''' skipped entirely when their flags are False.
    ''' </summary>
    Private Sub AddInventoryItems()
        Dim sc As String = GetEStr(NavSelType.DailySummary)
        If EmpDailySummary Then
            tvNav.Nodes.Add(sc, "Daily Summary", sc, sc)
        End If
        sc = GetEStr(NavSelType.TaskList)
        ' nd is assigned here as well, so it already refers to a node if the Employees block below
        ' is skipped.
        Dim nd As TreeNode = tvNav.Nodes.Add(sc, "Task List", sc, sc)

        ' When this group is left out, ChangeSelection(EmployeesNavCenter) finds no node. It then
        ' sets SelectedNode to Nothing, and IntChangeSel returns without raising SelectionChanged.
        If EmpEmployees Then
        sc = GetEStr(NavSelType.EmployeesNavCenter)
        nd = tvNav.Nodes.Add(sc, "Employees", sc, sc)
        sc = GetEStr(NavSelType.Employees)
        nd.Nodes.Add(sc, "Employees Summary", sc, sc)
        sc = GetEStr(NavSelType.EmployeeTimeSheet)
        nd.Nodes.Add(sc, "Time Sheet", sc, sc)
        sc = GetEStr(NavSelType.EmployeeActivityLog)
        nd.Nodes.Add(sc, "View Activity Log", sc, sc)
        sc = GetEStr(NavSelType.EmployeesRoles)
        nd.Nodes.Add(sc, "Roles", sc, sc)
        sc = GetEStr(NavSelType.EmployeesGlobalCommissions)
        nd.Nodes.Add(sc, "Global Commissions", sc, sc)
        sc = GetEStr(NavSelType.EmployeeEdit)
        nd.Nodes.Add(sc, "Employee List", sc, sc)
        ' The group is expanded so its children are visible as soon as the tree is built.
        nd.Expand()
        End If

        sc = GetEStr(NavSelType.InventoryNavCenter)
        nd = tvNav.Nodes.Add(sc, "Inventory", sc, sc)
        sc = GetEStr(NavSelType.InvSummary)
        nd.Nodes.Add(sc, "Summary", sc, sc)
        sc = GetEStr(NavSelType.MenuItemsEditor)
        If EmpEditMenuItems Then
            nd.Nodes.Add(sc, "Items", sc, sc)
        End If
        sc = GetEStr(NavSelType.InvWareHouseList)
        If EmpWREdit Then
            nd.Nodes.Add(sc, "Ware Houses", sc, sc)
        End If
        sc = GetEStr(NavSelType.VendorsCenter)
        If EmpVendorCenter Then
            ' This node's image key is the literal "Vendors", but its Name is still "10", so
            ' selecting it works like the other entries.
            nd.Nodes.Add(sc, "Vendors", "Vendors", "Vendors")
        End If
        sc = GetEStr(NavSelType.InvUnitMeasures)
        nd.Nodes.Add(sc, "Unit Measure", sc, sc)


        sc = GetEStr(NavSelType.InvTransferStock)
        nd.Nodes.Add(sc, "Transfer Stock", sc, sc)
        sc = GetEStr(NavSelType.InvRecieveItems)
        If EmpRecieveItems Then
            nd.Nodes.Add(sc, "Purchase Orders", sc, sc)
        End If
        sc = GetEStr(NavSelType.InvAdjustStock)
        If EmpWrAdjStock Then
            nd.Nodes.Add(sc, "Adjust Stock", sc, sc)
        End If

        If EmpAccounting Then
            sc = GetEStr(NavSelType.AccountingNavCenter)
            nd = tvNav.Nodes.Add(sc, "Transactions", sc, sc)
            sc = GetEStr(NavSelType.Accounting)
            nd.Nodes.Add(sc, "Summary", sc, sc)
            sc = GetEStr(NavSelType.CreditCardTxnLog)
            nd.Nodes.Add(sc, "Credit Card Log", sc, sc)
            sc = GetEStr(NavSelType.AccountingExpensesTypes)
            nd.Nodes.Add(sc, "Expenses Accounts", sc, sc)
            sc = GetEStr(NavSelType.AccountingSplitDay)
            nd.Nodes.Add(sc, "Split Day", sc, sc)
            sc = GetEStr(NavSelType.AccountingSyncQuickbooks)
            nd.Nodes.Add(sc, "Sync. Quick Books", sc, sc)
            sc = GetEStr(NavSelType.AccountingTransferFunds)
            nd.Nodes.Add(sc, "Transfer Funds", sc, sc)

            sc = GetEStr(NavSelType.AccountingRegister)
            nd.Nodes.Add(sc, "Register", sc, sc)

            sc = GetEStr(NavSelType.AccountingDrawers)
            nd.Nodes.Add(sc, "Drawers", sc, sc)

            sc = GetEStr(NavSelType.AccountingSafes)
            nd.Nodes.Add(sc, "Safes", sc, sc)

            sc = GetEStr(NavSelType.AccountingCCMachines)
            nd.Nodes.Add(sc, "CC. Machines", sc, sc)

        End If

        ' The Reports group is named "Reports", not with a number, so Val gives 0 and IntChangeSel
        ' ignores clicks on it. Only its children raise SelectionChanged.
        nd = tvNav.Nodes.Add("Reports", "Reports", "5", "5")
        sc = GetEStr(NavSelType.InvItemsStatus)
        nd.Nodes.Add(sc, "Physical Inventory", "5", "5")
        sc = GetEStr(NavSelType.MultiReportCenter)
        nd.Nodes.Add(sc, "Multi Report Center", sc, sc)
        sc = GetEStr(NavSelType.ReportGenerator)
        nd.Nodes.Add(sc, "Report Generator", sc, sc)

        sc = GetEStr(NavSelType.SettingsNavCenter)
        ' Unlike Reports, the Settings group has the numeric name "32", so clicking the group
        ' itself raises SelectionChanged(SettingsNavCenter).
        nd = tvNav.Nodes.Add(sc, "Settings", "Settings", "Settings")
        If EmpCompanyPerf Then
            sc = GetEStr(NavSelType.CompanyPerferences)
            nd.Nodes.Add(sc, "Company", sc, sc)
            sc = GetEStr(NavSelType.GuestComment)
            nd.Nodes.Add(sc, "Guest Comment", sc, sc)
            sc = GetEStr(NavSelType.Charges)
            nd.Nodes.Add(sc, "Charges", sc, sc)
            sc = GetEStr(NavSelType.Payments)
            nd.Nodes.Add(sc, "Payments", sc, sc)
            sc = GetEStr(NavSelType.PriceLists)
            nd.Nodes.Add(sc, "Price Lists", sc, sc)
            sc = GetEStr(NavSelType.TaskGroups)
            nd.Nodes.Add(sc, "Task Groups", sc, sc)
        End If
        ' Tables and Stations are checked separately from EmpCompanyPerf, so they can appear under
        ' Settings even when the company entries are hidden.
        sc = GetEStr(NavSelType.TablesList)
        If EmpTables Then
            nd.Nodes.Add(sc, "Tables", sc, sc)
        End If
        sc = GetEStr(NavSelType.StationsList)
        If EmpStations Then
            nd.Nodes.Add(sc, "Stations", sc, sc)
        End If
        ' Settings starts collapsed. After this, nd is reused only to hold the leaf entries added
        ' at the root.
        nd.Collapse()
        sc = GetEStr(NavSelType.Reminders)
        nd = tvNav.Nodes.Add(sc, "Reminders", sc, sc)
        sc = GetEStr(NavSelType.GiftCards)
        nd = tvNav.Nodes.Add(sc, "Gift Cards", sc, sc)
        sc = GetEStr(NavSelType.AddressBook)
        nd = tvNav.Nodes.Add(sc, "Address Book", sc, sc)
    End Sub
    ''' <summary>
    ''' Builds a flatter layout with Lists, Tools and Reports groups, using the same permission
    ''' flags as AddInventoryItems. The NavSelType values are passed where the node key is expected.
    ''' </summary>
    Private Sub AddInventoryItems2()
        Dim nd As TreeNode
        If EmpDailySummary Then tvNav.Nodes.Add(NavSelType.DailySummary, "Daily Summary")
        tvNav.Nodes.Add(NavSelType.InvSummary, "Inventory Summary")
        nd = tvNav.Nodes.Add("Lists", "Lists")
        If EmpEditMenuItems Then nd.Nodes.Add(NavSelType.MenuItemsEditor, "Items")
        If EmpWREdit Then nd.Nodes.Add(NavSelType.InvWareHouseList, "Ware Houses")
        If EmpVendorCenter Then nd.Nodes.Add(NavSelType.VendorsCenter, "Vendors")
        If EmpEmployees Then nd.Nodes.Add(NavSelType.Employees, "Employees")
        If EmpStations Then nd.Nodes.Add(NavSelType.StationsList, "Stations")
        If EmpTables Then nd.Nodes.Add(NavSelType.TablesList, "Tables")
        nd.Nodes.Add(NavSelType.InvUnitMeasures, "Unit Measure")
        nd = tvNav.Nodes.Add("Tools", "Tools")
        nd.Nodes.Add(NavSelType.InvTransferStock, "Transfer Stock")
        If EmpRecieveItems Then nd.Nodes.Add(NavSelType.InvRecieveItems, "Recieve Items")
        If EmpWrAdjStock Then nd.Nodes.Add(NavSelType.InvAdjustStock, "Adjust Stock")
        nd = tvNav.Nodes.Add("Reports", "Reports")
        nd.Nodes.Add(NavSelType.ReportGenerator, "Report Generator")
        nd.Nodes.Add(NavSelType.InvItemsStatus, "Physical Inventory")
    End Sub
#Region "Member Events"
    ''' <summary>
    ''' Holds the text of the last tree node that raised a selection. It is set before
    ''' SelectionChanged is raised, so handlers can read the new text.
    ''' </summary>
    Public ReadOnly Property SelectedText() As String
        Get ' member variable
            Return m_SelText
        End Get
    End Property
    Private m_SelText As String
    ''' <summary>
    ''' Shows the wait cursor only while a change to a different type is being raised.
    ''' </summary>
    Private Sub BeforeClicking()
        Cursor = Cursors.WaitCursor
    End Sub
    ''' <summary>
    ''' Runs in IntChangeSel's Finally block, even when BeforeClicking was skipped. It therefore
    ''' also restores the cursor and re-enables the control after a repeat selection.
    ''' </summary>
    Private Sub Afterclicking()
        If Not Enabled Then Enabled = True
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Looks for the key among the root nodes first, then searches every level and takes the first
    ''' match. For example, MultiReportCenter ("40") lives under Reports and is found by Find.
    ''' </summary>
    Public Sub ChangeSelection(ByVal Typ As NavSelType)
        Dim sc As String = GetEStr(Typ)
        Dim nd As TreeNode = tvNav.Nodes.Item(GetEStr(Typ))

        If nd Is Nothing Then
            Dim nds() As TreeNode = tvNav.Nodes.Find(GetEStr(Typ), True)
            If nds IsNot Nothing AndAlso nds.Length > 0 Then
                nd = nds(0)
            End If
        End If

        ' If this assignment raises AfterSelect, that handler already calls IntChangeSel. The
        ' explicit call below then matches the same text and key and returns, so SelectionChanged
        ' is raised only once.
        tvNav.SelectedNode = nd

        IntChangeSel(nd)
        ' Daily Summary is the only entry that also checks its radio button from here, keeping
        ' that button in step with the tree.
        If Typ = NavSelType.DailySummary Then
            GRadioButton1.Checked = True
        End If
    End Sub

    Private m_SelectedType As NavSelType
    ''' <summary>
    ''' SelectionChanged is raised in both branches, so selecting the same type again still notifies
    ''' listeners. Only a real change updates m_SelectedType and shows the wait cursor. An exception
    ''' thrown by a handler is shown in a message box and not rethrown.
    ''' </summary>
    Private Sub IntChangeSel(ByVal Typ As NavSelType)
        Try
            If Typ <> m_SelectedType Then
                BeforeClicking()
                m_SelectedType = Typ
                RaiseEvent SelectionChanged(m_SelectedType)
            Else
                RaiseEvent SelectionChanged(m_SelectedType)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            Afterclicking()
        End Try
    End Sub
    ''' <summary>
    ''' Nodes whose name is not a positive number are ignored. For example, a node named "47" passes
    ''' with Val = 47 and becomes AccountingSafes.
    ''' </summary>
    Private Sub IntChangeSel(ByVal nd As TreeNode)
        Try
            If nd Is Nothing Then Exit Sub
            If Val(nd.Name) > 0 Then
                ' Repeats are detected by display text and key together, so nodes with the same
                ' text, such as the two "Summary" entries, still count as separate selections.
                If m_SelText = nd.Text AndAlso CInt(Val(nd.Name)) = CInt(m_SelectedType) Then
                    Exit Sub
                End If
                m_SelText = nd.Text
                ' Converts the numeric name back to the enum, so "27" becomes Accounting and
                ' reaches SelectionChanged as that type.
                IntChangeSel(CType(nd.Name, NavSelType))
                ' Expanding the node means that choosing a group node also reveals its children.
                nd.Expand()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub tvNav_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvNav.AfterSelect
        IntChangeSel(e.Node)
    End Sub
    Public ReadOnly Property SelectedType() As NavSelType
        Get ' member variable
            Return m_SelectedType
        End Get
    End Property

    Public Event RefreshSelectionChanged(ByVal selType As NavSelType)
    ''' <summary>
    ''' Raised with the newly chosen type, including when the same type is selected again.
    ''' </summary>
    Public Event SelectionChanged(ByVal selType As NavSelType)

#End Region
    ''' <summary>
    ''' Points to the most recently constructed navigator, because each constructor overwrites it.
    ''' </summary>
    Friend Shared Fs As GlobalNavigator
    ''' <summary>
    ''' Subscribes to UserLoggedIn, so each login rebuilds the tree for the new user's roles.
    ''' </summary>
    Sub New()
        InitializeComponent()
        AddHandler UserLoggedIn, AddressOf EmployeeChanged
        tvNav.HideSelection = False
        tvNav.ShowRootLines = False
        tvNav.FullRowSelect = True
        tvNav.ShowPlusMinus = True
        tvNav.ShowLines = False
        Fs = Me
        ' This raises CheckedChanged, but Parent is still Nothing, so no splitter animation runs,
        ' and ChangeToggle returns because no handle exists yet.
        chkToggle.Checked = True

        GLabel4.Image = ImageList1.Images(3)
        Label1ee.Image = ImageList1.Images(4)
        ' Label1ee_Click parses this tag, the integer 11, back into DailySummary.
        Label1ee.Tag = CInt(NavSelType.DailySummary)

        pnlMIn.BackColor = Color.FromArgb(89, 105, 122)
        SetImageKey()
    End Sub

    ''' <summary>
    ''' A disposed navigator ignores the event. If only its tree has been disposed, the navigator
    ''' disposes itself and swallows any error from doing so.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal UserID As Integer)
        If IsDisposed Then
            ' Forget it!
        ElseIf tvNav.IsDisposed Then
            Try
                Dispose()
            Catch ex As Exception
            End Try
        Else
            EmpEditMenuItems = False
            EmpWREdit = False
            EmpWrAdjStock = False
            EmpVendorCenter = False
            EmpEmployees = False
            EmpCompanyPerf = False
            EmpTables = False
            EmpDailySummary = False
            EmpCompanyPerf = False
            EmpAccounting = False
            EmpStations = False
            EmpRecieveItems = False

            ' When no employee is logged in, the method returns before preformType. The old nodes
            ' stay visible while every flag is now False.
            If Dramelio.Common.Services.IsEmployeeLoggedIn Then
                ' Set again!
                For Each rl As RoleAttribute In CurrentUser.RolesAttributes
                    If rl.Action = ActionType.Navigate And rl.ObjectCode = GetType(POSPreferences).Name AndAlso rl.Valid Then
                        EmpCompanyPerf = True
                    End If
                    If rl.Action = ActionType.View And rl.ObjectCode = GetType(Dramelio.Reports.Reporter).Name And rl.Valid Then
                        EmpDailySummary = True
                    End If
                    ' A single Transfer role on InventoryTransfer shows both Ware Houses and
                    ' Adjust Stock.
                    If rl.Action = ActionType.Transfer And rl.ObjectCode = GetType(Dramelio.Inventory.InventoryTransfer).Name And rl.Valid Then
                        EmpWREdit = True
                        EmpWrAdjStock = True
                    End If
                    If rl.Action = ActionType.Purchase And rl.ObjectCode = GetType(Dramelio.Inventory.Bill).Name And rl.Valid Then
                        EmpRecieveItems = True
                    End If
                    If rl.Action = ActionType.View And rl.ObjectCode = GetType(Dramelio.Financial.Accounts.Account).Name And rl.Valid Then
                        EmpAccounting = True
                    End If
                    If rl.Action = ActionType.View And rl.ObjectCode = GetType(Dramelio.Model.Employees.EmployeeCollection).Name And rl.Valid Then
                        EmpEmployees = True
                    End If
                    If rl.Action = ActionType.Navigate And rl.ObjectCode = GetType(Table).Name And rl.Valid Then
                        EmpEditMenuItems = True
                        EmpTables = True
                        EmpStations = True
                    End If
                    If rl.Action = ActionType.View And rl.ObjectCode = GetType(Dramelio.Inventory.Vendor).Name And rl.Valid Then
                        EmpVendorCenter = True
                    End If
                    If rl.Action = ActionType.Navigate And rl.ObjectCode = GetType(POSPreferences).Name AndAlso rl.Valid Then
                        EmpCompanyPerf = True
                    End If
                Next
            Else
                Exit Sub
            End If
            preformType()
        End If
    End Sub

#Region "Radio Selections"

    ''' <summary>
    ''' Despite their names, these handlers respond to Click, not CheckedChanged. Each one routes
    ''' through ChangeSelection, so the tree and SelectionChanged stay in step.
    ''' </summary>
    Private Sub GaRadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton1.Click
        ChangeSelection(NavSelType.DailySummary)
    End Sub

    Private Sub GaRadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton2.Click
        ChangeSelection(NavSelType.EmployeesNavCenter)
    End Sub

    Private Sub GaRadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton3.Click
        ChangeSelection(NavSelType.InventoryNavCenter)
    End Sub
    Private Sub GaRadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton4.Click
        ChangeSelection(NavSelType.AccountingNavCenter)
    End Sub
    Private Sub GaRadioButton5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton5.Click
        ' This button does not change the selection. It forwards a print-preview request through
        ' MDISwitcher.
        Dramelio.POS.Controls.MDISwitcher.RaiseButtonClicked(sender, POS.UI.CommonHeaderButtonType.GPrintPreview)
    End Sub
    Private Sub GaRadioButton6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton6.Click
        ChangeSelection(NavSelType.SettingsNavCenter)
    End Sub
    Private Sub GaRadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRadioButton7.Click
        ChangeSelection(NavSelType.MultiReportCenter)
    End Sub
#End Region
#Region "Controls"
    ''' <summary>
    ''' Checked collapses the strip to a splitter distance of 40, and unchecked widens it to orgwd.
    ''' The animation runs only when the grandparent control is a SplitContainer.
    ''' </summary>
    Private Sub chkToggle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkToggle.CheckedChanged
        If Not Parent Is Nothing AndAlso TypeOf Me.Parent.Parent Is SplitContainer Then
            Dim sp As SplitContainer = CType(Me.Parent.Parent, SplitContainer)
            Try
                sp.SuspendLayout()
                Me.SuspendLayout()
                TableLayoutPanel1.SuspendLayout()
                TableLayoutPanel2.SuspendLayout()
                ' While busy is True, ChangeToggle returns at once, so resize events raised during
                ' the animation do nothing. It runs once at the end, after busy is cleared.
                busy = True
                If chkToggle.Checked Then
                    chkToggle.Text = ">>"

                    ' The target is assigned directly. The loop that follows only runs while the
                    ' distance is still above 40, stepping down by a quarter of the excess with a
                    ' minimum step of 5; for example, from 120 it drops by 20.
                    sp.SplitterDistance = 40
                    While sp.SplitterDistance > 40
                        Dim v As Integer = sp.SplitterDistance - 40
                        v = CInt(v / 4)
                        If v = 0 Then v = 5
                        sp.SplitterDistance -= v
                        sp.Panel2.Refresh()
                    End While

                Else
                    chkToggle.Text = "<<"

                    ' The step does not depend on the current distance. (40 − 210) / 6 rounds to
                    ' −28, which is made positive, giving a fixed step of 28.
                    sp.SplitterDistance = orgwd
                    While sp.SplitterDistance < orgwd
                        Dim v As Integer = 40 - orgwd
                        v = CInt(v / 6)
                        If v = 0 Then v = 1
                        If v < 0 Then v = v * -1
                        Dim before As Integer = sp.SplitterDistance
                        sp.SplitterDistance += v
                        sp.Panel2.Refresh()
                        ' If a step fails to increase the distance, for example because the
                        ' container clamps it, the loop stops.
                        If sp.SplitterDistance <= before Then Exit While
                    End While
                End If
            Catch ex As Exception
                Throw ex
            Finally
                ' Layout is resumed and busy is cleared even if the animation throws.
                sp.ResumeLayout()
                Me.ResumeLayout()
                TableLayoutPanel1.ResumeLayout()
                TableLayoutPanel2.ResumeLayout()
                busy = False
            End Try
        End If
        ChangeToggle()
    End Sub

    ''' <summary>
    ''' The wide splitter distance. The collapsed width of 40 is written directly in
    ''' chkToggle_CheckedChanged.
    ''' </summary>
    Private orgwd As Integer = 210
    Private busy As Boolean
    ''' <summary>
    ''' Positions the toggle button along the bottom edge. The radio-button panel is shown only when
    ''' the strip is collapsed (Checked); in the wide state the tree is shown instead.
    ''' </summary>
    Private Sub ChangeToggle()
        If busy Then Exit Sub
        If Not IsHandleCreated Then Exit Sub
        Dim n As Integer = 50
        ' This uses the button's height from before the change below. After a switch, the panel
        ' height reflects the previous button height until the next call, for example from
        ' SizeChanged.
        pnlMIn.Height = Height - chkToggle.Height
        If chkToggle.Checked Then
            chkToggle.Top = Height - n
            chkToggle.Height = n
        Else
            chkToggle.Top = Height - 25
            chkToggle.Height = 25
        End If
        pnlMIn.Visible = chkToggle.Checked

        chkToggle.Width = Width - 2
        pnlMIn.Width = Width - 2
        chkToggle.BringToFront()
    End Sub
    ''' <summary>
    ''' Styles each gRadioButton inside pnlMIn. Every child control, radio button or not, also gets
    ''' a bottom padding of 3 and is repainted.
    ''' </summary>
    Private Sub SetImageKey()
        For Each v As Windows.Forms.Control In pnlMIn.Controls
            If TypeOf v Is gRadioButton Then
                Dim lb As gRadioButton = CType(v, gRadioButton)
                lb.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}

                lb.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}


                lb.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
                ' Mono paints a radio button's list image by index only (a key alone fails to paint).
                If lb.ImageKey <> "" AndAlso lb.ImageList IsNot Nothing Then lb.ImageIndex = lb.ImageList.Images.IndexOfKey(lb.ImageKey)
                lb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                ' A width of 40 matches the collapsed splitter distance, so each button fills the
                ' narrow strip.
                lb.Width = 40
                lb.Height = 85
            End If
            v.Padding = New Padding(0, 0, 0, 3)
            v.Refresh()
        Next
    End Sub
    ''' <summary>
    ''' Runs once the control has a handle, which is when the layout work in ChangeToggle can
    ''' finally take effect.
    ''' </summary>
    Private Sub GlobalNavigator_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        SetImageKey()
        pnlMIn.Left = 0
        pnlMIn.Top = 0
        pnlMIn.Margin = New Padding(1)

        chkToggle.Left = 1
        ' Shown, the navigator opens expanded, its entries' names readable; "<<" collapses it.
        chkToggle.Checked = False
        ' Called explicitly so the layout is applied even if no CheckedChanged event fired.
        ChangeToggle()
    End Sub

    Private Sub GlobalNavigator_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ChangeToggle()
    End Sub
    ''' <summary>
    ''' Shared by six labels, each of which must be a gRadioButton. The numeric Tag is parsed into
    ''' NavSelType: for example, Tag 11 becomes "11", which becomes DailySummary.
    ''' </summary>
    Private Sub Label1ee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GLabel1.Click, GLabel2.Click, GLabel3.Click, GLabel4.Click, GLabel5.Click, Label1ee.Click
        Dim c As gRadioButton = CType(sender, gRadioButton)
        Dim stype As NavSelType
        Dim strTag As String = c.Text.Trim
        ' Without a tag, the button text is matched exactly as spelled, "Emplpoyees", and any
        ' other text throws NotImplementedException.
        If String.IsNullOrEmpty(c.Tag) Then
            Select Case strTag
                Case "Emplpoyees"
                    stype = NavSelType.Employees
                Case Else
                    Throw New NotImplementedException("This navigation selection is not implemented")
            End Select
        Else
            stype = CType([Enum].Parse(GetType(NavSelType), CStr(Data.AConv.ToInt(c.Tag))), NavSelType)
        End If

        ChangeSelection(stype)
    End Sub
#End Region


End Class
