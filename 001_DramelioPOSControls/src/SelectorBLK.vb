' Shows a flow panel of large toggle buttons that lets the user pick one or several records of a
' chosen kind, such as employees, vendors, accounts, tables or weekdays. LoadControls rebuilds the
' buttons from the data source picked by Type. Depending on SelType it makes radio-style buttons
' or checkboxes, each tagged with its record ID and wired to butn_clicked. Clicks set ItemID and
' raise ItemClick, while SelectItem and GetSelected set and read checked state through the Tag
' values. In admin mode an extra -1 tagged button asks the host, through the shared
' RequestingNewItem event, to create a record and then reloads. ShowInform hosts the panel in a
' maximized borderless frmControl that is disposed on the first item click.
Imports Dramelio.Common
Imports Dramelio.Common.Caching
Imports Dramelio.Financial.Accounts
Imports Dramelio.Controls
Imports Dramelio.Security
Imports Dramelio.Inventory
Imports Dramelio.Catalog
Imports Dramelio.POS.UI
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Financial
Imports Dramelio.Reminders
Imports Dramelio.Model.Employees
''' <summary>
''' The SelectorBLK class is used to select from a
''' list of options. This could be customized to
''' return a list of checkboxes (SelectionType.MultiSelect) or a list of
''' radio buttons (SelectionType.SingleSelect).
''' </summary>
<System.ComponentModel.DefaultProperty("Type")> _
<System.ComponentModel.DefaultEvent("ItemClick")> _
Partial Public Class SelectorBLK
    Inherits FlowLayoutPanel
    ''' <summary>
    ''' Event Raised When an item clicked
    ''' </summary>
    Public Event ItemClick(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event ItemAdded(ByVal sender As Object, ByVal ItemID As Integer)
    ''' <summary>
    ''' Date passed to the reminder load when Type is Reminder.
    ''' </summary>
    Public SelectionDate As Date
    ''' <summary>
    ''' Context ID for two types: for Item it is the parent line item whose children are listed, and
    ''' for CasePayment it is the order whose card payments are listed.
    ''' </summary>
    Public BaseItemID As Integer = 0
    Public ActiveOnly As Boolean

    ''' <summary>
    ''' Event handles when Requesting to Edit Controls
    ''' </summary>
    Public Shared Event RequestingControls(ByRef CtlCol As Control.ControlCollection, ByVal ty As SelectionType)

    ''' <summary>
    ''' Shared, so one attached handler serves every instance. The handler fills result and
    ''' newItemID through ByRef, and only DialogResult.OK makes the selector reload and raise
    ''' ItemAdded.
    ''' </summary>
    Public Shared Event RequestingNewItem(ByRef sender As Object, ByVal ty As SelectionListType, ByRef result As DialogResult, ByRef newItemID As Integer)
#Region "Public Functions"
    ''' <summary>
    ''' Decides whether AddButton and LoadAdminControl build radio-style buttons or checkboxes;
    ''' existing buttons keep their kind until the next reload.
    ''' </summary>
    Private m_SelectionType As SelectionType = SelectionType.SingleSelect
    ''' <summary>
    ''' Cleared when Type or SelType changes and set in LoadControls' Finally even after an error.
    ''' The HandleCreated handler reads it so it loads only when needed.
    ''' </summary>
    Private loaded As Boolean = False
#End Region
    Private m_adminMode As Boolean = False
    Private m_ShowButtonAll As Boolean = False

    Private m_ListType As SelectionListType
    ''' <summary>
    ''' Re-entrancy guard: while true, a nested LoadControls call returns at once instead of
    ''' rebuilding the panel a second time.
    ''' </summary>
    Private waitLoading As Boolean
    ''' <summary>
    ''' Retrieves item caption when it is
    ''' displayed as a form
    ''' </summary>
    Private m_Caption As String
    ''' <summary>
    ''' Created once and kept across reloads; LoadControls skips it when disposing old buttons so
    ''' the same instance can be added back.
    ''' </summary>
    Private m_AllButton As gRadioButton
    Public ReadOnly Property AllButton() As gRadioButton
        Get
            ' Returns Nothing while the option is off, so ShowAllButton must be set before this
            ' button exists.
            If Not m_ShowButtonAll Then Return Nothing
            If m_AllButton Is Nothing Then
                m_AllButton = New gRadioButton()
                m_AllButton.Text = "All"
                m_AllButton.RenderType = SelectionBoxRenderType.radio
                ' Tag -1 marks it as not being a record. RemoveAdminControl tells it apart from
                ' the Add New button, which also uses -1, by reference.
                m_AllButton.Tag = -1
                m_AllButton.Parameters.ColorStyle = FadedColorStyle.YellowStyle
                m_AllButton.ForeColor = Drawing.Color.Maroon
                m_AllButton.TextAlign = Drawing.ContentAlignment.MiddleCenter
            End If
            Return m_AllButton
        End Get
    End Property
    Public Property ShowAllButton() As Boolean
        Get
            Return m_ShowButtonAll
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtonAll = value
            ' Turning on adds the button at once, and does nothing if it is already in the panel.
            ' Turning off removes nothing, so the button stays until LoadControls clears the
            ' panel.
            If value = True Then AddButton(AllButton)
        End Set
    End Property
    Public Property Type() As SelectionListType
        Get
            Return m_ListType
        End Get
        Set(ByVal value As SelectionListType)
            ' Only a real change resets loaded; the new list is built on the next LoadControls
            ' call or handle creation, not here.
            If m_ListType = value Then
                Exit Property
            End If
            m_ListType = value
            loaded = False
        End Set
    End Property
    Public Property AdminMode() As Boolean
        Get
            Return m_adminMode
        End Get
        Set(ByVal value As Boolean)
            ' Unlike Type, this takes effect immediately by adding or removing the Add New button
            ' without a reload.
            If value = m_adminMode Then Exit Property
            m_adminMode = value
            If value = True Then
                LoadAdminControl()
            Else
                RemoveAdminControl()
            End If
        End Set
    End Property
#Region "Subs"
    ''' <summary>
    ''' Add button to the control panel
    ''' </summary>
    ''' <param name="Button">Button to add</param>
    Private Sub AddButton(ByVal Button As Control)
        ' Prevents duplicates, which matters for the reused All button that LoadControls re-adds
        ' each time.
        If Me.Controls.Contains(Button) Then Exit Sub
        ' MinimumSize plus a fixed Height with AutoSize off keeps every button at ButtonHeight
        ' whatever its text.
        Button.MinimumSize = New Drawing.Size(0, ht)
        Button.Invalidate()
        Button.ForeColor = Drawing.Color.White
        Button.AutoSize = False
        Button.Margin = New Padding(1)
        Button.Padding = New Padding(1)

        Button.Height = ht
        ' Detaching first keeps a single click handler when the same control passes through here
        ' more than once, as the All button does on each reload.
        Try
            RemoveHandler Button.Click, AddressOf butn_clicked
        Catch Exp As Exception
        End Try
        AddHandler Button.Click, AddressOf butn_clicked
        Me.Controls.Add(Button)

    End Sub
    ''' <summary>
    ''' The Tag holds ItemID boxed as Integer; SelectItem, GetSelected and butn_clicked all read the
    ''' ID back from Tag.
    ''' </summary>
    Private Sub AddButton(ByVal ItemID As Integer, ByVal ItemName As String)
        If Me.m_SelectionType = SelectionType.SingleSelect Then
            Dim bt As New gRadioButton
            bt.Parameters.ColorStyle = FadedColorStyle.GreenStyle
            bt.Text = ItemName
            bt.Tag = ItemID
            bt.RenderType = SelectionBoxRenderType.radio
            bt.TextAlign = Drawing.ContentAlignment.MiddleCenter
            AddButton(bt)
        Else
            Dim bt As New gCheckBox
            bt.Parameters.ColorStyle = FadedColorStyle.OrangeStyle
            bt.Text = ItemName
            bt.Tag = ItemID
            bt.TextAlign = Drawing.ContentAlignment.MiddleCenter
            bt.RenderType = SelectionBoxRenderType.radio
            AddButton(bt)

        End If
    End Sub
    ''' <summary>
    ''' Select specific item depending on ItemID (i.e. VendorID, EmployeeID)
    ''' </summary>
    ''' <param name="ItemID">ItemID (i.e. VendorID, EmployeeID)</param>
    Public Sub SelectItem(ByVal ItemID As Integer)
        ' Stored before the range check so LoadControls can reapply it after every rebuild; a
        ' negative value is kept but selects nothing.
        m_SelectedItemID = ItemID
        If m_SelectedItemID < 0 Then Exit Sub
        For Each ctl As Control In Me.Controls()

            ' Compares the Object Tag with the Integer by late binding. The first match wins, so
            ' with checkboxes this checks one box and leaves the others as they were.
            If ctl.Tag = ItemID Then
                If TypeOf ctl Is RadioButton Then
                    CType(ctl, RadioButton).Checked = True
                    Exit For
                End If
                If TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = True
                    Exit For
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clear all selected Items
    ''' </summary>
    Public Sub ClearSelection()
        ' Controls that are neither RadioButton nor CheckBox are left alone.
        For Each ctl As Control In Me.Controls()
            If TypeOf ctl Is RadioButton Then
                CType(ctl, RadioButton).Checked = False
            ElseIf TypeOf ctl Is CheckBox Then
                CType(ctl, CheckBox).Checked = False
            End If
        Next
    End Sub

#End Region
    ''' <summary>
    ''' Returns array of Items ID checked.
    ''' </summary>
    Public Function GetSelected() As Integer()
        ' Collects the Tags of checked controls in panel order. A checked -1 button (All or Add
        ' New) contributes -1, and with nothing checked the result is an empty array.
        Dim list As New ArrayList()
        For Each Ctl As Control In Me.Controls()
            If TypeOf Ctl Is CheckBox Then
                If CType(Ctl, CheckBox).Checked Then list.Add(Ctl.Tag)
            ElseIf TypeOf Ctl Is RadioButton Then
                If CType(Ctl, RadioButton).Checked Then list.Add(Ctl.Tag)
            End If
        Next
        ' ToArray with GetType(Integer) requires each collected Tag to be an Integer.
        Return list.ToArray(GetType(Integer))
    End Function
    Private Sub LoadAdminControl()


        ' The Add New button appears only in admin mode, and never for Deposit_Account, Item or
        ' Tables.
        If Not (AdminMode And Type <> SelectionListType.Deposit_Account And Type <> SelectionListType.Item) _
               OrElse Type = SelectionListType.Tables Then Exit Sub
        ' The label uses the enum member name; for example, Type Vendors gives "Add New Vendors".
        Dim txt As String = "Add New " & Type.ToString()
        If Me.m_SelectionType = SelectionType.SingleSelect Then
            Dim bt As New gRadioButton
            bt.Parameters.ColorStyle = FadedColorStyle.BlueStyle
            bt.Text = txt
            ' -1 is what RemoveAdminControl looks for. This button goes to AddNewItem_Click rather
            ' than butn_clicked, so -1 never becomes ItemID from here.
            bt.Tag = -1
            bt.TextAlign = Drawing.ContentAlignment.MiddleCenter
            bt.RenderType = SelectionBoxRenderType.radio
            bt.MinimumSize = New Drawing.Size(0, ht)
            bt.Invalidate()
            bt.AutoSize = False
            bt.Margin = New Padding(1)
            bt.Padding = New Padding(1)
            bt.Height = ht
            ' Styled like AddButton but wired to AddNewItem_Click instead of butn_clicked.
            AddHandler bt.Click, AddressOf Me.AddNewItem_Click
            Me.Controls.Add(bt)
        Else
            Dim bt As New gCheckBox
            bt.Parameters.ColorStyle = FadedColorStyle.YellowStyle
            bt.Text = txt
            bt.Tag = -1
            bt.RenderType = SelectionBoxRenderType.radio
            bt.MinimumSize = New Drawing.Size(0, ht)
            bt.Invalidate()
            bt.AutoSize = False
            bt.Margin = New Padding(1)
            bt.Padding = New Padding(1)
            bt.Height = ht
            AddHandler bt.Click, AddressOf Me.AddNewItem_Click
            Me.Controls.Add(bt)

        End If

    End Sub

    Private Sub RemoveAdminControl()
        For Each ctl As Control In Me.Controls
            ' Exit For limits removal to the first match and stops the For Each right after its
            ' collection changed.
            If ctl.Tag = -1 AndAlso ctl IsNot m_AllButton Then Me.Controls.Remove(ctl) : Exit For
        Next
    End Sub
    Private ht As Integer = 40
    ''' <summary>
    ''' Height of buttons
    ''' </summary>
    Public Property ButtonHeight() As Integer
        Get
            Return ht
        End Get
        Set(ByVal value As Integer)
            ' Applies to buttons already present; buttons added later read ht in AddButton and
            ' LoadAdminControl.
            ht = value
            For Each ctl As Control In Me.Controls()
                ctl.MinimumSize = New Drawing.Size(0, value)
                ctl.Height = value
            Next

        End Set
    End Property
    ''' <summary>
    ''' load item selection
    ''' </summary>

    Public Sub LoadControls()
        ' With no connection string there is no data source, so the panel is left as is.
        If waitLoading Then Exit Sub
        If ConnectionString = "" Then
            Exit Sub
        End If
        Try

            waitLoading = True
            ' Walks backwards because disposing a child removes it from Controls and would shift
            ' later indices. The All button is kept alive here, and Clear then detaches it.
            For i As Integer = Me.Controls.Count - 1 To 0 Step -1
                Dim oldBtn As Control = Me.Controls(i)
                If oldBtn IsNot m_AllButton Then oldBtn.Dispose()
            Next
            Me.Controls.Clear()
            Select Case Type
                Case SelectionListType.EmployeeState
                    ' IIf returns Object, hence CStr; the suffix appears only in admin mode. Each
                    ' case below follows this pattern.
                    Me.Caption = "Please Select Employee" & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim emps As New EmployeeCollection()
                    ' Outside admin mode only active employees are listed; admin mode lists all of
                    ' them, inactive ones included.
                    If Not AdminMode Then emps.Load("Active=1") Else emps.Load("")

                    For Each emp As Employee In emps
                        AddButton(emp.ID, emp.Name)
                    Next
                Case SelectionListType.Vendors
                    Me.Caption = "Please Select Vendor" & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim ven As New Vendors
                    If Not AdminMode Then
                        ' Likewise, outside admin mode only vendors with active status are listed.
                        ven.Load(" status=" & ObjectStatus.Active)
                        Me.Caption = "Please Select Vendor" & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Else
                        ven.Load("")
                    End If
                    For Each v As Vendor In ven
                        AddButton(v.VendorID, v.Name)
                    Next
                Case SelectionListType.EmployeeRole
                    Me.Caption = "Please Select Employee Role" & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim rol As Roles = Roles.GetEmployeeRole(False)
                    For Each r As Role In rol
                        AddButton(r.RoleID, r.RoleName)
                    Next
                Case SelectionListType.Warehouse
                    Me.Caption = "Please Select Warehouse " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each wh As Warehouse In Warehouses.GetWarehouses()
                        AddButton(wh.WareHouseID, wh.Name)
                    Next
                Case SelectionListType.Drawer
                    Me.Caption = "Please Select Drawer " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each ac As Interfaces.ISystemAccount In Accountant.GetSysAccounts(DefaultAccountType.Drawer)
                        AddButton(ac.AccountID, ac.Name)
                    Next

                Case SelectionListType.SafeBox
                    Me.Caption = "Please Select SafeBox " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each ac As Interfaces.ISystemAccount In Accountant.GetSysAccounts(DefaultAccountType.Safebox)
                        AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Station
                    Me.Caption = "Please Select Station " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim sts As New Stations()
                    sts.Load()
                    For Each st As Station In sts
                        AddButton(st.StationID, st.StationName)
                    Next
                Case SelectionListType.CreditCardMachine
                    Me.Caption = "Please Select Credit Card Machine " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each ac As Interfaces.ISystemAccount In Accountant.GetSysAccounts(DefaultAccountType.CreditCard)
                        AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Deposit_Account
                    Me.Caption = "Please Select Deposit Account"
                    ' Deposit targets combine four account kinds in this order: drawers, safe
                    ' boxes, bank accounts, then credit card accounts.
                    Dim accs As List(Of Interfaces.ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.Drawer)
                    accs.AddRange(Accountant.GetSysAccounts(DefaultAccountType.Safebox))
                    accs.AddRange(Accountant.GetSysAccounts(DefaultAccountType.BankAccount))
                    accs.AddRange(Accountant.GetSysAccounts(DefaultAccountType.CreditCard))
                    For Each acc As Interfaces.ISystemAccount In accs
                        AddButton(acc.AccountID, acc.Name)
                    Next
                Case SelectionListType.Bank_Account


                    Me.Caption = "Please Select BankAccount " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each acc As Interfaces.ISystemAccount In Accountant.GetSysAccounts(DefaultAccountType.BankAccount)
                        AddButton(acc.AccountID, acc.Name)
                    Next
                Case SelectionListType.Payroll
                    Me.Caption = "Please Select Payroll " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each Pay As Dramelio.Financial.Payrolls.Payroll In Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls()
                        AddButton(Pay.PayrollID, Pay.Name)
                    Next
                Case SelectionListType.PayrollAgency
                    Me.Caption = "Please Select Payroll Agency " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each agn As Agency In Agencies.GetAgency(AgencyType.Payroll)
                        AddButton(agn.AgencyID, agn.AgencyName)
                    Next
                Case SelectionListType.ExpenseType
                    Me.Caption = "Please Select Expense Type " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each acc As Interfaces.ISystemAccount In Accountant.GetSysAccounts(DefaultAccountType.Expences)
                        AddButton(acc.AccountID, acc.Name)
                    Next
                Case SelectionListType.Reminder
                    Me.Caption = "Please Select Reminder " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim [rem] As New ReminderItemCollection
                    [rem].Load(SelectionDate)

                    ' Skips a reminder whose ID is already on a button, so repeated IDs produce
                    ' one button. Each new ID loads its own Reminder to get the name.
                    For i As Integer = 0 To [rem].Count - 1
                        Dim exist As Boolean = False
                        For j As Integer = 0 To Controls.Count - 1
                            If Controls(j).Tag = [rem](i).ReminderID Then exist = True

                        Next
                        If Not exist Then
                            Dim reminder As New Reminders.Reminder([rem](i).ReminderID)
                            AddButton([rem](i).ReminderID, reminder.ReminderName)
                        End If
                    Next
                Case SelectionListType.UnitMeasure
                    Me.Caption = "Please Select Unit Measure " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim units As UnitMeasures = UnitMeasures.GetActiveMeaserUnits()
                    For Each u As UnitMeasure In units
                        AddButton(u.MeasureID, u.Name)
                    Next
                Case SelectionListType.Item
                    Me.Caption = "Please Select Line Item " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    ' BaseItemID is the parent; it gets the first button and its children follow.
                    Dim itm As New LineItem(BaseItemID, True)
                    AddButton(itm.ID, itm.Name)
                    For Each itm_child As LineItem In itm.Children()
                        AddButton(itm_child.ID, itm_child.Name)
                    Next
                Case SelectionListType.CasePayment
                    Me.Caption = "Please Select Credit Card Payment " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    ' BaseItemID is read as an order ID here. Only payments whose IsCard is true
                    ' get a button, labelled with the option name and amount.
                    Dim ord As POSOrder = POSOrderDataSource.Load(Me.BaseItemID, Nothing)
                    For Each Pay As Payments.CasePayment In ord.AppliedPayments
                        If Pay.IsCard() Then AddButton(Pay.CasePaymentID, Pay.PaymentOptionName & " " & Pay.Amount)
                    Next
                Case SelectionListType.GuestComment
                    Me.Caption = "Please Select Guest Comment " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim comments As Order.GuestComment.GuestCommentCollection
                    ' Read from the shared cache, not loaded per call.
                    comments = CacheStorage.GetItem(Of Order.GuestComment.GuestCommentCollection)(CacheItemStatusType.GuestComment)
                    For Each GuestComment As Order.GuestComment.GuestComment In comments
                        AddButton(GuestComment.GuestCommentID, GuestComment.Title & " (" & GuestComment.Type.ToString & ")")
                    Next
                Case SelectionListType.ItemDynamic
                    Me.Caption = "Please Select Sub Item  " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each itm_child As LineItem In ItemsCollection.GetItemsHaveSubItems()
                        AddButton(itm_child.ID, itm_child.Name)
                    Next
                Case SelectionListType.GenericItems
                    ' The menu items, those that are already another's modifier too (no parent
                    ' given), one of which an item takes as a modifier.
                    Me.Caption = "Please Select Item " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim items As New ItemsCollection
                    items.Load(0)
                    For Each itm As LineItem In items
                        AddButton(itm.ID, itm.Name)
                    Next
                Case SelectionListType.Tables
                    Me.Caption = "Please Select Table " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    For Each tbl As Table In Tables.Tables.GetTables(ObjectStatus.Active, False)
                        AddButton(tbl.TableID, tbl.Name)
                    Next
                Case SelectionListType.PriceListSet
                    Me.Caption = "Please Select Price List " & CStr(IIf(AdminMode, " Or Add New ", ""))
                    Dim psets As New Pricing.PriceListCollection
                    psets.Load()
                    For Each iPriceSet As Pricing.PriceList In psets
                        AddButton(iPriceSet.PriceListID, iPriceSet.Name)
                    Next
                Case SelectionListType.DayOfWeek
                    ' Button IDs are positions in this name array, not enum values. AnyDay is
                    ' skipped but keeps its position, so the later IDs keep their index. No
                    ' caption is set for this type, so the previous one stays.
                    Dim wdays As String() = CommonPOSTools.GetEnumValues(GetType(Common.Scheduler.WeekDayType))
                    For i As Integer = 0 To wdays.Length - 1
                        If wdays(i) <> Common.Scheduler.WeekDayType.AnyDay.ToString Then
                            AddButton(i, wdays(i).ToString)
                        End If
                    Next
                    Exit Select
            End Select

            ' Order matters: first the admin button, then the All button re-added after Clear,
            ' then the remembered selection reapplied once all buttons exist.
            LoadAdminControl()
            Me.ShowAllButton = Me.ShowAllButton
            Me.SelectItem(Me.m_SelectedItemID)
        Catch Exp As Exception
            ' Any load error is shown to the user and not rethrown; Finally still marks the panel
            ' loaded and releases the guard.
            GAMsgBox.ShowMsgbox(Exp)
        Finally
            loaded = True
            waitLoading = False
        End Try
    End Sub

    Private Sub AddNewItem_Click(ByVal Sender As Object, ByVal e As EventArgs)
        basePOSPreferences.ResetTimer()
        Dim dlg As DialogResult = DialogResult.None
        ' Stays -1 if no handler sets it; ItemAdded then carries -1.
        Dim newid As Integer = -1

        RaiseEvent RequestingNewItem(Sender, Type, dlg, newid)
        If dlg = DialogResult.OK Then
            ' Reloads so the new record is on a button before ItemAdded listeners run.
            LoadControls()
            RaiseEvent ItemAdded(Me, newid)
        End If

    End Sub
#Region "Events"
    Private m_itemID As Integer = -1
    Public Property ItemID() As Integer
        Get
            Return m_itemID
        End Get
        Set(ByVal value As Integer)
            ' SelectionChanged fires only on a real change, so clicking the same button again
            ' raises ItemClick but not SelectionChanged.
            If value = m_itemID Then Exit Property
            m_itemID = value
            RaiseEvent SelectionChanged(Me, value)
        End Set
    End Property
    ''' <summary>
    ''' Set only by SelectItem; clicks change ItemID instead, so a reload reselects the value last
    ''' passed to SelectItem.
    ''' </summary>
    Private m_SelectedItemID As Integer
    Public Sub butn_clicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Tag is read late-bound and converted to Integer on assignment.
        Me.ItemID = sender.tag
        ' When hosted by ShowInform, a click gives the form an OK result before ItemClick
        ' listeners run.
        If Not parentForm Is Nothing Then parentForm.DialogResult = DialogResult.OK
        RaiseEvent ItemClick(sender, Me.ItemID)

    End Sub
    Public Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal value As String)
            m_Caption = value
            ' Keeps the hosting form's caption in step while the panel is shown as a form.
            If Not parentForm Is Nothing Then parentForm.Caption = value
        End Set
    End Property
    Public Property SelType() As SelectionType
        Get
            Return m_SelectionType
        End Get
        Set(ByVal value As SelectionType)
            ' Like Type, this only marks the list unloaded; current buttons keep their kind until
            ' LoadControls runs.
            If value = m_SelectionType Then Exit Property
            m_SelectionType = value
            loaded = False
        End Set
    End Property
#End Region
    Private parentForm As frmControl
    Public Shadows Function ShowInform(Optional Modal As Boolean = True) As DialogResult
        ' A fresh form is built on every call, and the panel moves into it and fills it.
        parentForm = New frmControl
        parentForm.pnlControls.Controls.Clear()
        Me.AutoScroll = True
        parentForm.pnlControls.Controls.Add(Me)
        Dim ret As DialogResult
        parentForm.ControlBox = False
        parentForm.Font = New Drawing.Font("Tahoma", 8, Drawing.FontStyle.Bold)

        parentForm.Text = ""
        parentForm.ShowInTaskbar = False
        parentForm.WindowState = FormWindowState.Maximized

        parentForm.ShowFooter = False
        parentForm.FormBorderStyle = FormBorderStyle.None

        ' A caption set earlier is copied here, because the Caption setter had no form to update
        ' at that time.
        If Not Caption = "" Then parentForm.Caption = Caption

        Me.Dock = DockStyle.Fill

        ' This handler is detached before it is attached, so it runs once per click.
        RemoveHandler ItemClick, AddressOf Form_Done
        AddHandler ItemClick, AddressOf Form_Done
        If Modal Then
            ' Modal shows return the form's result. Non-modal shows return at once with
            ' DialogResult.None, the default value of ret.
            ret = CType(parentForm, frmMasterDialog).ShowDialog()
        Else
            parentForm.Show()
        End If
        Return ret
    End Function

    Public Function ShowDialog() As DialogResult
        Return ShowInform(True)
    End Function

    ''' <summary>
    ''' Runs on ItemClick: sets OK and disposes the form, which ends a modal ShowDialog.
    ''' </summary>
    Private Sub Form_Done(ByVal sender As Object, ByVal e As Integer)
        parentForm.DialogResult = DialogResult.OK
        parentForm.Dispose()
    End Sub
    Private Sub SelectorBLK_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' The first handle creation triggers the load; a later handle creation reloads only if
        ' Type or SelType changed in between.
        If Not loaded Then LoadControls()
    End Sub

End Class
