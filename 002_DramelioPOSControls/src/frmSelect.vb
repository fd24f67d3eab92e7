' Shows a selection form that fills the flowControls panel with one button per record of the
' chosen kind: employees, vendors, roles, warehouses, financial accounts, stations, payrolls or
' agencies. Assigning SelectionType runs LoadControls, which sets the caption and rebuilds every
' button. AdminMode is read only inside LoadControls, so a caller must assign it before
' SelectionType for it to take effect. Clicking a record button copies its Tag into ItemID and
' sets DialogResult to OK. In admin mode an extra Add New button opens the matching editor, and an
' OK result from that editor rebuilds the list.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.Model.Employees
Public Class frmSelect

    ''' <summary>
    ''' Backing field for SelectionType, whose setter also rebuilds the buttons.
    ''' </summary>
    Private m_SelectionType As SelectionListType
    Private m_adminMode As Boolean = False
    ''' <summary>
    ''' Receives the Tag of the clicked record button, so the caller reads it after the form returns
    ''' OK; if the form closes any other way it keeps its earlier value, which is 0 on a new form.
    ''' </summary>
    Public ItemID As Integer

    Public Property SelectionType() As SelectionListType
        Get
            Return m_SelectionType
        End Get
        Set(ByVal value As SelectionListType)
            ' The field is stored before LoadControls because LoadControls switches on the
            ' property, not on the argument.
            m_SelectionType = value
            LoadControls()
        End Set
    End Property
    Public Property AdminMode() As Boolean
        Get
            Return m_adminMode
        End Get
        Set(ByVal value As Boolean)
            ' No reload happens here, so a change shows only on the next LoadControls call, such
            ' as the one made by setting SelectionType.
            m_adminMode = value
        End Set
    End Property

    ''' <summary>
    ''' Builds one button whose Tag holds the record ID, so butn_clicked can return the ID without a
    ''' lookup; buttons appear in the order the caller passes records.
    ''' </summary>
    Private Sub AddButton(ByVal ItemID As Integer, ByVal ItemName As String)

        Const BUTTON_HEIGHT As Integer = 40
        Dim nBut As New POSButton
        nBut.Text = ItemName
        nBut.Tag = ItemID
        nBut.Height = BUTTON_HEIGHT
        AddHandler nBut.Click, AddressOf butn_clicked
        flowControls.Controls.Add(nBut)

    End Sub
   
    Private Sub LoadControls()
        ' Disposing a control removes it from its parent's collection, so the loop runs from the
        ' last index down to keep the remaining indexes valid.
        For i As Integer = flowControls.Controls.Count - 1 To 0 Step -1
            flowControls.Controls(i).Dispose()
        Next
        flowControls.Controls.Clear()

        ' Must match the height used in AddButton so the Add New button lines up with the record
        ' buttons.
        Const BUTTON_HEIGHT As Integer = 40

        Select Case SelectionType
            Case SelectionListType.Employee
                ' IIf returns an Object that is appended as text, e.g. in admin mode this gives
                ' "Please Select Employee Or Add New ".
                Caption = "Please Select Employee" & IIf(AdminMode, " Or Add New ", "")
                Dim emps As New EmployeeCollection
                ' The filter text is passed only outside admin mode, so admins see the list loaded
                ' without it.
                If Not AdminMode Then
                    emps.Load("Active=1")
                Else
                    emps.Load("")
                End If

                For Each emp As Employee In emps
                    AddButton(emp.ID, emp.Name)
                Next
            Case SelectionListType.Vendor
                Caption = "Please Select Vendor" & IIf(AdminMode, " Or Add New ", "")
                Dim vnds As New Inventory.Vendors
                If Not AdminMode Then
                    ' Concatenation yields the filter " status=0".
                    vnds.Load(" status=" & 0)
                Else
                    vnds.Load("")
                End If

                For Each vnd As Inventory.Vendor In vnds
                    AddButton(vnd.VendorID, vnd.Name)
                Next
            Case SelectionListType.EmployeeRole
                Caption = "Please Select Employee Role" & IIf(AdminMode, " Or Add New ", "")

                ' This list does not depend on AdminMode, unlike the employee and vendor lists.
                Dim roles As Security.Roles = Security.Roles.GetEmployeeRole(False)

                For Each role In roles
                    AddButton(role.RoleID, role.RoleName)
                Next
            Case SelectionListType.WareHouse
                Caption = "Please Select Warehouse " & IIf(AdminMode, " Or Add New ", "")

                For Each warehouse In Inventory.Warehouses.GetWarehouses
                    AddButton(warehouse.WareHouseID, warehouse.Name)
                Next
            Case SelectionListType.DesposieAccount
                Caption = "Please Select Deposit Account"
                ' Drawer, SafeBox and BANK accounts are combined in that order, so their buttons
                ' appear grouped by type; AddRange extends the list returned by the first call.
                ' The caption has no Add New suffix, matching the exclusion from the Add New
                ' button below.
                Dim accs = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                accs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.SafeBox))
                accs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BANK))

                For Each a In accs
                    AddButton(a.AccountID, a.Name)
                Next

            Case SelectionListType.DrawerAccount
                Caption = "Please Select Drawer " & IIf(AdminMode, " Or Add New ", "")
                For Each acc In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                    AddButton(acc.AccountID, acc.Name)

                Next
            Case SelectionListType.SafeBoxAccount
                Caption = "Please Select SafeBox " & IIf(AdminMode, " Or Add New ", "")
                For Each acc In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.SafeBox)
                    AddButton(acc.AccountID, acc.Name)

                Next
            Case SelectionListType.Stations
                Caption = "Please Select Station " & IIf(AdminMode, " Or Add New ", "")
                Dim sts As New Catalog.Stations

                sts.Load()
                For Each st As Catalog.Station In sts
                    AddButton(st.StationID, st.StationName)
                Next
            Case SelectionListType.CreditCardMachine
                Caption = "Please Select Credit Card Machine " & IIf(AdminMode, " Or Add New ", "")
                For Each acc In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Credit_Card)
                    AddButton(acc.AccountID, acc.Name)

                Next
            Case SelectionListType.BankAccounts
                Caption = "Please Select BankAccount " & IIf(AdminMode, " Or Add New ", "")
                For Each acc In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BANK)
                    AddButton(acc.AccountID, acc.Name)

                Next
            Case SelectionListType.Payrolls
                Caption = "Please Select Payroll " & IIf(AdminMode, " Or Add New ", "")
                For Each Pay In Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls
                    AddButton(Pay.PayrollID, Pay.Name)
                Next
            Case SelectionListType.PayrollAgencies
                Caption = "Please Select Payroll Agency " & IIf(AdminMode, " Or Add New ", "")
                For Each ag In Dramelio.Financial.Agencies.GetAgency(Dramelio.Financial.AgencyType.Payroll)
                    AddButton(ag.AgencyID, ag.AgencyName)
                Next
            Case SelectionListType.ExpenseType
                Caption = "Please Select Expense Type " & IIf(AdminMode, " Or Add New ", "")
                For Each acc In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.EXPENSE)
                    AddButton(acc.AccountID, acc.Name)

                Next
        End Select
    

        ' Every type except DesposieAccount gets the button; its Tag of -1 is never copied into
        ' ItemID because its handler is AddNewItem_Click rather than butn_clicked.
        If AdminMode And Not SelectionType = SelectionListType.DesposieAccount Then
            Dim nBut As New POSButton
            nBut.Height = BUTTON_HEIGHT
            nBut.Text = "Add New " & SelectionType.ToString
            nBut.Tag = -1
            AddHandler nBut.Click, AddressOf AddNewItem_Click
            flowControls.Controls.Add(nBut)

        End If

    End Sub
    ''' <summary>
    ''' Opens the editor for the current SelectionType; only the types listed here open one. Any OK
    ''' result rebuilds the whole list through LoadControls, which adds the new record and re-adds
    ''' the Add New button, since AdminMode is still set.
    ''' </summary>
    Private Sub AddNewItem_Click(ByVal Sender As Object, ByVal e As EventArgs)
        basePOSPreferences.ResetTimer()
        Select Case SelectionType
            Case SelectionListType.Employee
                Dim emp As New EmployeeBlock()
                ' Reloading only on OK leaves the existing buttons untouched when the editor is
                ' cancelled.
                If emp.ShowControlInForm() = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.Vendor
                Dim vnd As New VendorEditBlk
                If vnd.ShowControlInForm() = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If

            Case SelectionListType.WareHouse
                Dim wr As New WareHouseEditBlk()

                If wr.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If

            Case SelectionListType.DrawerAccount
                ' Each account type passes its own DefaultAccountType, so the editor creates an
                ' account of the same kind this list loads.
                Dim acv As New Controls.AccountEditBlk(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                If acv.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.SafeBoxAccount
                Dim acv As New Controls.AccountEditBlk(Dramelio.Financial.Accounts.DefaultAccountType.SafeBox)
                If acv.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.CreditCardMachine
                Dim acv As New Controls.AccountEditBlk(Dramelio.Financial.Accounts.DefaultAccountType.Credit_Card)
                If acv.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.Stations
                Dim stn As New StationEditBlock
                If stn.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.BankAccounts
                Dim acv As New Controls.AccountEditBlk(Dramelio.Financial.Accounts.DefaultAccountType.BANK)
                If acv.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.Payrolls
                Dim Pay As New Controls.Admin.PayrollBlk
                If Pay.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.PayrollAgencies
                Dim Pay As New Controls.Admin.AgencyBLK(Dramelio.Financial.AgencyType.Payroll)
                If Pay.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
            Case SelectionListType.ExpenseType

                Dim acv As New Controls.AccountEditBlk(Dramelio.Financial.Accounts.DefaultAccountType.EXPENSE)
                If acv.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                    LoadControls()
                End If
        End Select


    End Sub
    Public Sub butn_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag is read late-bound from the Object sender and converted to Integer; it holds the ID
        ' that AddButton stored.
        ItemID = sender.tag
        ' On a form shown modally, setting DialogResult closes it and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Nothing runs on load; the buttons are built when SelectionType is assigned, not here.
    ''' </summary>
    Private Sub frmSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

End Class
