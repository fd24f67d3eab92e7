' A touch-screen picker control that fills a scrolling panel with one button per record of the
' chosen list type, such as employees, vendors, accounts, categories, reminders or weekdays, and
' reports picks through events. LoadControls builds the list the first time the handle is created.
' Setting Type or SelType clears the loaded flag, so the list is rebuilt the next time the handle
' is created. A click goes through butn_clicked, which sets ItemID and raises ItemClick and the
' shared RequestingEditItem; ShowInform and ShowInfMDIorm attach Form_Done to ItemClick so a pick
' closes the host frmControl. In admin mode an extra "Add New" button raises the shared
' RequestingNewItem and rebuilds the list when the handler answers OK.
Imports Dramelio.Model.Employees
Imports Dramelio.Common
Imports Dramelio.Common.Caching
Imports Dramelio.POS.Tables

Public Class SelectorV3

    Public Event ItemClick(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event ItemAdded(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event ItemAdding(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' Shared events are raised by every selector instance, so one handler registered at
    ''' application level serves them all. RequestingNewItem passes result and newItemID ByRef so
    ''' the handler can report the dialog outcome and the created record's ID back to
    ''' AddNewItem_Click.
    ''' </summary>
    Public Shared Event RequestingControls(ByRef CtlCol As Control.ControlCollection, ByVal ty As SelectionType)
    Public Shared Event RequestingNewItem(ByRef sender As Object, ByVal ty As SelectionListType, ByRef result As DialogResult, ByRef newItemID As Integer)
    Public Shared Event RequestingEditItem(ByVal sender As Object, ByVal ty As SelectionListType, ByVal ItemID As Integer)

    ''' <summary>
    ''' Read only by the Reminder list, which loads the reminders for this date.
    ''' </summary>
    Public SelectionDate As Date
    ''' <summary>
    ''' Context ID for the LineItem list (the parent item whose children are shown) and the CCCharge
    ''' list (the order whose card payments are shown).
    ''' </summary>
    Public BaseItemID As Integer = 0
    Public ActiveOnly As Boolean
    Dim m_SelectionType As SelectionType = SelectionType.One
    ''' <summary>
    ''' Set in LoadControls' Finally block and checked in HandleCreated so the list is built once
    ''' per handle; the Type and SelType setters clear it to force a rebuild.
    ''' </summary>
    Dim loaded As Boolean = False
    Dim m_adminMode As Boolean = False
    Dim m_Caption As String
    Dim m_ShowButtonAll As Boolean = False
    Dim m_ListType As SelectionListType

    ''' <summary>
    ''' Created lazily and cached. Returns Nothing while ShowAllButton is off. Its tag of -1 matches
    ''' the admin button's marker, which is why RemoveAdminControl excludes it by reference.
    ''' </summary>
    ReadOnly Property AllButton() As Controls.gRadioButton
        Get
            If Not Me.m_ShowButtonAll Then Return Nothing
            If m_AllButton Is Nothing Then
                m_AllButton = New Controls.gRadioButton
                m_AllButton.Text = "All"
                m_AllButton.RenderType = Dramelio.Controls.SelectionBoxRenderType.RoundedRectangle
                m_AllButton.Tag = -1
                m_AllButton.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.GreenLawn
                m_AllButton.ForeColor = Color.Maroon
                m_AllButton.TextAlign = ContentAlignment.MiddleCenter
            End If
            Return Me.m_AllButton
        End Get
    End Property
    Private m_AllButton As Controls.gRadioButton

    ''' <summary>
    ''' Setting True adds the All button at once. Setting False only clears the flag; the button
    ''' stays until the next LoadControls clears the panel and re-adds buttons through this
    ''' property.
    ''' </summary>
    Property ShowAllButton() As Boolean
        Get
            Return m_ShowButtonAll
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtonAll = value
            ' The All button goes through the normal AddButton path, so clicking it runs
            ' butn_clicked and reports ItemID -1 from its tag.
            If value Then Me.AddButton(AllButton)
        End Set
    End Property

    ''' <summary>
    ''' Changing the type does not reload by itself; it marks the list stale so the next
    ''' HandleCreated or an explicit LoadControls call rebuilds it.
    ''' </summary>
    Property Type() As SelectionListType
        Get
            Return m_ListType
        End Get
        Set(ByVal value As SelectionListType)
            If m_ListType = value Then Return
            m_ListType = value
            loaded = False
        End Set
    End Property

    ''' <summary>
    ''' Unlike Type, this takes effect immediately by adding or removing the "Add New" button in the
    ''' current panel.
    ''' </summary>
    Property AdminMode() As Boolean
        Get
            Return m_adminMode
        End Get
        Set(ByVal value As Boolean)
            If m_adminMode = value Then Return
            m_adminMode = value
            If value Then
                LoadAdminControl()
            Else
                RemoveAdminControl()
            End If

        End Set
    End Property

    Private Sub AddButton(ByVal Button As Control)
        AddButton(Button, False)
    End Sub

    ''' <summary>
    ''' Gives every button the shared height ht, margins and white text. SkipHandlers is True only
    ''' for the admin button, which has its own AddNewItem_Click handler and must not also act as a
    ''' normal pick.
    ''' </summary>
    Private Sub AddButton(ByVal Button As Control, ByVal SkipHandlers As Boolean)
        If Me.Controls.Contains(Button) Then Return
        Button.MinimumSize = New Size(0, ht)
        Button.Invalidate()
        Button.ForeColor = Color.White
        Button.AutoSize = False
        Button.Margin = New Padding(1)
        Button.Padding = New Padding(1)
        Button.Height = ht

        ' The handler is removed before it is added so that a button passed in again is not
        ' subscribed twice, which would raise ItemClick twice per click.
        Try
            If Not SkipHandlers Then RemoveHandler Button.Click, AddressOf butn_clicked
        Catch ex As Exception
        End Try
        If Not SkipHandlers Then AddHandler Button.Click, AddressOf butn_clicked
        Panel1.AddControl(Button)

    End Sub

    ''' <summary>
    ''' The control kind follows the selection mode: One gives radio buttons (one checked at a
    ''' time), Mutiple gives check boxes, and Standard gives plain buttons that hold no checked
    ''' state. Any other mode adds nothing. The Tag is the only link back to the record; SelectItem,
    ''' GetSelected and butn_clicked all read it.
    ''' </summary>
    Private Sub AddButton(ByVal ItemID As Integer, ByVal ItemName As String)

        If m_SelectionType = SelectionType.One Then
            Dim rb As New Controls.gRadioButton
            rb.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Orange
            rb.Text = ItemName
            rb.Tag = ItemID
            rb.RenderType = Dramelio.Controls.SelectionBoxRenderType.RoundedRectangle
            rb.TextAlign = ContentAlignment.MiddleCenter
            AddButton(rb)
        ElseIf m_SelectionType = SelectionType.Mutiple Then
            Dim cb As New Controls.gCheckBox
            cb.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.NavyBlueOrange
            cb.Text = ItemName
            cb.Tag = ItemID
            cb.TextAlign = ContentAlignment.MiddleCenter
            cb.RenderType = Dramelio.Controls.SelectionBoxRenderType.RoundedRectangle
            AddButton(cb)
        ElseIf m_SelectionType = SelectionType.Standard Then
            Dim bt As New Controls.gButton
            bt.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.NavyBlueOrange
            bt.Text = ItemName
            bt.Tag = ItemID
            bt.TextAlign = ContentAlignment.MiddleCenter
            bt.RenderType = Dramelio.Controls.ButtonRenderType.RoundedRectangle
            AddButton(bt)
        End If

    End Sub

    Private m_SelectedItemID As Integer

    ''' <summary>
    ''' The ID is stored even when negative so that LoadControls can reapply the same selection
    ''' after a rebuild. Only RadioButton and CheckBox controls can be checked, and the first
    ''' control whose tag matches wins.
    ''' </summary>
    Sub SelectItem(ByVal ItemID As Integer)
        m_SelectedItemID = ItemID
        If m_SelectedItemID < 0 Then Return
        For Each itm As Control In Me.Controls
            If itm.Tag = ItemID Then
                If TypeOf itm Is RadioButton Then
                    CType(itm, RadioButton).Checked = True
                    Exit For
                ElseIf TypeOf itm Is CheckBox Then
                    CType(itm, CheckBox).Checked = True
                    Exit For
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Unchecks the controls but leaves m_SelectedItemID and ItemID unchanged, so a later
    ''' LoadControls reselects the stored ID.
    ''' </summary>
    Sub ClearSelection()
        For Each itm As Control In Me.Controls
            If TypeOf itm Is RadioButton Then
                CType(itm, RadioButton).Checked = False
            ElseIf TypeOf itm Is CheckBox Then
                CType(itm, CheckBox).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects the tags of checked controls in control order. For example, check boxes tagged 3
    ''' and 7 that are checked give {3, 7}. The typed ToArray call needs every collected tag to be
    ''' an Integer, and a checked All button contributes -1.
    ''' </summary>
    Function GetSelected() As Integer()
        Dim tmplst As New ArrayList
        For Each itm As Control In Me.Controls
            If TypeOf itm Is CheckBox Then
                If CType(itm, CheckBox).Checked Then tmplst.Add(itm.Tag)
            ElseIf TypeOf itm Is RadioButton Then
                If CType(itm, RadioButton).Checked Then tmplst.Add(itm.Tag)
            End If
        Next
        Return CType(tmplst.ToArray(GetType(Integer)), Integer())
    End Function

#Region " Invisible Controls "
    Private Sub LoadAdminControl()
        ' No "Add New" button is offered outside admin mode or for the DepositAccount, LineItem
        ' and Tables lists. The caption comes from the enum name, for example "Add New Vendor".
        If Not Me.AdminMode Or Me.Type = SelectionListType.DepositAccount Or Me.Type = SelectionListType.LineItem OrElse Me.Type = SelectionListType.Tables Then Return
        Dim Caption As String = "Add New " & Me.Type.ToString
        If m_SelectionType = SelectionType.One Then
            Dim btn As New Controls.gRadioButton
            btn.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.AdminRadioButton
            btn.Text = Caption
            ' A tag of -1 marks the admin button so that RemoveAdminControl can find it later.
            btn.Tag = -1
            btn.TextAlign = ContentAlignment.MiddleCenter
            btn.RenderType = Dramelio.Controls.SelectionBoxRenderType.RoundedRectangle
            btn.MinimumSize = New Size(0, ht)
            AddHandler btn.Click, AddressOf AddNewItem_Click
            ' SkipHandlers is True, so this click reaches AddNewItem_Click only and never selects
            ' an item.
            AddButton(btn, True)
        Else
            Dim btn As New Controls.gCheckBox
            btn.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.GreenLawn
            btn.Text = Caption
            btn.Tag = -1
            btn.RenderType = Dramelio.Controls.SelectionBoxRenderType.RoundedRectangle
            btn.MinimumSize = New Size(0, ht)
            AddHandler btn.Click, AddressOf AddNewItem_Click
            AddButton(btn, True)
        End If
    End Sub

    ''' <summary>
    ''' Removes the first tag -1 control that is not the All button. Exit For is needed because
    ''' changing the collection while For Each is still enumerating it would break the enumeration.
    ''' </summary>
    Private Sub RemoveAdminControl()
        For Each ctl As Control In Me.Panel1.iControls
            If ctl.Tag = -1 AndAlso ctl IsNot m_AllButton Then
                Me.Panel1.iControls.Remove(ctl)
                Exit For
            End If
        Next
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' Default button height in pixels. AddButton applies it to new buttons, and the ButtonHeight
    ''' setter applies it to existing ones.
    ''' </summary>
    Dim ht As Integer = 40
    ''' <summary>
    ''' The setter resizes the controls in Me.Controls right away.
    ''' </summary>
    Property ButtonHeight() As Integer
        Get
            Return ht
        End Get
        Set(ByVal value As Integer)
            ht = value
            For Each btn As Control In Me.Controls
                btn.Height = value
            Next
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Rebuilds the whole button list from the data source for the current Type. The waitLoading
    ''' flag stops re-entry while a load is running. With an empty connection string it returns
    ''' before the Try block, so loaded stays False and a later HandleCreated tries again.
    ''' </summary>
    Sub LoadControls()

        If waitLoading Then Return

        If Services.ConnectionString = "" Then Return
        Try
            waitLoading = True
            ' The removed buttons are disposed; the All button is kept, as it is added back below.
            Dim oldButtons As New List(Of Control)
            ' The controls to dispose are copied out first, because ClearControls empties the
            ' collection that is being read. The cached All button is kept alive for reuse.
            For Each ctl As Control In Panel1.iControls
                If ctl IsNot m_AllButton Then oldButtons.Add(ctl)
            Next
            Panel1.ClearControls()
            For Each ctl As Control In oldButtons
                ctl.Dispose()
            Next
            ' Hiding the panel and suspending layout stops it from re-laying out and repainting
            ' after each of possibly hundreds of added buttons.
            Panel1.Visible = False
            Panel1.SuspendLayout()

            ' Each case sets the caption, which is passed on to the host form if there is one, and
            ' adds one button per record with the record ID as its tag. The " Or Add New " suffix
            ' appears only in admin mode.
            Select Case Me.Type
                Case SelectionListType.Employee
                    Me.Caption = "Please Select Employee" & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim eml As New EmployeeCollection
                    ' Outside admin mode only active employees are listed; admin mode lists all of
                    ' them so inactive ones can be edited.
                    If Not Me.AdminMode Then
                        eml.Load("Active=1")
                    Else : eml.Load("")
                    End If
                    For Each ee As Employee In eml
                        Me.AddButton(ee.ID, ee.Name)
                    Next
                Case SelectionListType.Vendor
                    Me.Caption = "Please Select Vendor" & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim vdc As New Inventory.Vendors
                    If Not Me.AdminMode Then
                        vdc.Load(" status=" & Dramelio.Common.ObjectStatus.Active)
                        Me.Caption = "Please Select Vendor" & IIf(Me.AdminMode, " Or Add New ", "")
                    Else : vdc.Load("")
                    End If
                    For Each vd As Inventory.Vendor In vdc
                        Me.AddButton(vd.VendorID, vd.Name)
                    Next
                Case SelectionListType.EmployeeRole
                    Me.Caption = "Please Select Employee Role" & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each rl As Security.Role In Security.Roles.GetEmployeeRole(False)
                        Me.AddButton(rl.RoleID, rl.RoleName)
                    Next
                Case SelectionListType.Warehouse
                    Me.Caption = "Please Select Warehouse " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each wr As Inventory.Warehouse In Inventory.Warehouses.GetWarehouses
                        Me.AddButton(wr.WareHouseID, wr.Name)
                    Next
                Case SelectionListType.Category
                    Me.Caption = "Please Select Category " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim cts As New Catalog.CategoriesCollection()
                    cts.Load()
                    For Each cat As Catalog.Category In cts
                        Me.AddButton(cat.CategoryID, cat.Name)
                    Next
                Case SelectionListType.InventoryCategory
                    Me.Caption = "Please Select Category " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim cts As New Catalog.CategoriesCollection()
                    cts.Load(" Type = " & Catalog.CategoryType.Inventory, "Name")
                    For Each cat As Catalog.Category In cts
                        Me.AddButton(cat.CategoryID, cat.Name)
                    Next
                Case SelectionListType.POSCategory
                    Me.Caption = "Please Select Category " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim cts As New Catalog.CategoriesCollection()
                    cts.Load(" Type = " & Catalog.CategoryType.POS, "Name")
                    For Each cat As Catalog.Category In cts
                        Me.AddButton(cat.CategoryID, cat.Name)
                    Next
                Case SelectionListType.Drawer
                    Me.Caption = "Please Select Drawer " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each ac As Dramelio.Financial.Accounts.Account In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Safe
                    Me.Caption = "Please Select SafeBox " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each ac As Dramelio.Financial.Accounts.Account In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Safe)
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Station
                    Me.Caption = "Please Select Station " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim stts As New Catalog.Stations
                    stts.Load()
                    For Each stt As Catalog.Station In stts
                        Me.AddButton(stt.StationID, stt.StationName)
                    Next
                Case SelectionListType.CCMachine
                    Me.Caption = "Please Select Credit Card Machine " & IIf(Me.AdminMode, " Or Add New ", "")

                    For Each ac As Dramelio.Financial.Accounts.Account In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CreditCardMachine)
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.DepositAccount
                    Me.Caption = "Please Select Deposit Account"
                    ' Merges drawers, safes, bank accounts and credit card machines into one list.
                    ' The caption has no "Add New" suffix, which fits LoadAdminControl skipping
                    ' this type.
                    Dim lstAcs As List(Of Interfaces.ISystemAccount) = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
                    lstAcs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Safe))
                    lstAcs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount))
                    lstAcs.AddRange(Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CreditCardMachine))
                    For Each ac As Dramelio.Financial.Accounts.Account In lstAcs
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.BankAccount
                    Me.Caption = "Please Select BankAccount " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each ac As Dramelio.Financial.Accounts.Account In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.BankAccount)
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Payroll
                    Me.Caption = "Please Select Payroll " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each pyl As Dramelio.Financial.Payrolls.Payroll In Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls
                        Me.AddButton(pyl.PayrollID, pyl.Name)
                    Next
                Case SelectionListType.PayrollAgengcy
                    Me.Caption = "Please Select Payroll Agency " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each pyl As Dramelio.Financial.Agency In Dramelio.Financial.Agencies.GetAgency(Dramelio.Financial.AgencyType.Payroll)
                        Me.AddButton(pyl.AgencyID, pyl.AgencyName)
                    Next
                Case SelectionListType.ExpenseTypes
                    Me.Caption = "Please Select Expense Type " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each ac As Dramelio.Financial.Accounts.Account In Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.ExpensAccount)
                        Me.AddButton(ac.AccountID, ac.Name)
                    Next
                Case SelectionListType.Reminder
                    Me.Caption = "Please Select Reminder " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim rmid As New Reminders.ReminderItemCollection
                    rmid.Load(Me.SelectionDate)
                    Dim exists As Boolean
                    ' A reminder whose ID is already a control tag is skipped, so duplicate IDs
                    ' from the collection give a single button. Each reminder is then loaded by ID
                    ' to get its display name.
                    For rt As Integer = 0 To rmid.Count - 1
                        exists = False
                        For ctl As Integer = 0 To Me.Controls.Count - 1
                            If Me.Controls(ctl).Tag = rmid(rt).ReminderID Then
                                exists = True
                            End If
                        Next
                        If Not exists Then
                            Dim rmnd As New Reminders.Reminder(rmid(rt).ReminderID)
                            Me.AddButton(rmid(rt).ReminderID, rmnd.ReminderName)
                        End If
                    Next
                Case SelectionListType.UnitMeasure
                    Me.Caption = "Please Select Unit Measure " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim umeasures As Inventory.UnitMeasures = Inventory.UnitMeasures.GetActiveMeaserUnits
                    For Each unm As Inventory.UnitMeasure In umeasures
                        Me.AddButton(unm.MeasureID, unm.Name)
                    Next
                Case SelectionListType.LineItem
                    Me.Caption = "Please Select Line Item " & IIf(Me.AdminMode, " Or Add New ", "")
                    ' The base item is listed first, followed by its children.
                    Dim baseitem As New Catalog.LineItem(Me.BaseItemID, True)
                    Me.AddButton(baseitem.ID, baseitem.Name)
                    For Each itm As Catalog.LineItem In baseitem.Children
                        Me.AddButton(itm.ID, itm.Name)
                    Next
                Case SelectionListType.CCCharge
                    Me.Caption = "Please Select Credit Card Payment " & IIf(Me.AdminMode, " Or Add New ", "")
                    ' BaseItemID is used as the order ID here. Only card payments get buttons,
                    ' labelled with the payment option name and amount, and the button ID is the
                    ' case payment ID.
                    Dim sale As POSOrder = POSOrderDataSource.Load(Me.BaseItemID, Nothing)
                    For Each cp As Payments.CasePayment In sale.AppliedPayments
                        If cp.IsCard() Then Me.AddButton(cp.CasePaymentID, cp.PaymentOptionName & " " & cp.Amount)
                    Next
                Case SelectionListType.GuestComment
                    Me.Caption = "Please Select Guest Comment " & IIf(Me.AdminMode, " Or Add New ", "")
                    ' Guest comments come from the shared cache, not from a fresh query, and each
                    ' label also shows the comment's type.
                    Dim cache As Order.GuestComment.GuestCommentCollection = CacheStorage.GetItem(Of Order.GuestComment.GuestCommentCollection)(CacheItemStatusType.GuestComment)
                    For Each Cmnt As Order.GuestComment.GuestComment In cache
                        Me.AddButton(Cmnt.GuestCommentID, Cmnt.Title & " (" & Cmnt.Type.ToString & ")")
                    Next

                Case SelectionListType.SubItem
                    Me.Caption = "Please Select Sub Item  " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each itm As Catalog.LineItem In Catalog.ItemsCollection.GetItemsHaveSubItems()
                        Me.AddButton(itm.ID, itm.Name)
                    Next

                Case SelectionListType.Tables
                    Me.Caption = "Please Select Table " & IIf(Me.AdminMode, " Or Add New ", "")
                    For Each tbl As Tables.Table In Tables.Tables.GetTables(ObjectStatus.Active, False)
                        Me.AddButton(tbl.TableID, tbl.Name)
                    Next
                Case SelectionListType.PriceList
                    Me.Caption = "Please Select Price List " & IIf(Me.AdminMode, " Or Add New ", "")
                    Dim Prices As New Pricing.PriceListCollection
                    Prices.Load()
                    For Each price As Pricing.PriceList In Prices
                        Me.AddButton(price.PriceListID, price.Name)
                    Next
                Case SelectionListType.Weekdays
                    ' The button tag is the name's position in the returned array, not the enum
                    ' value, and the None entry is skipped. For example, a name at index 2 gets ID
                    ' 2. This case sets no caption, so the previous one stays.
                    Dim wkdays As String() = CommonPOSTools.GetEnumValues(GetType(Common.Scheduler.WeekDayType))
                    For cnt As Integer = 0 To wkdays.Length - 1
                        If wkdays(cnt) <> Common.Scheduler.WeekDayType.None.ToString Then Me.AddButton(cnt, wkdays(cnt).ToString)
                    Next
            End Select
            ' After a rebuild, the admin button and, if enabled, the All button are put back,
            ' because ClearControls removed them. The earlier selection is then reapplied.
            Me.LoadAdminControl()
            Me.ShowAllButton = Me.ShowAllButton
            Me.SelectItem(m_SelectedItemID)
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            Me.loaded = True
            Panel1.Visible = True
            Panel1.ResumeLayout()
            waitLoading = False
        End Try

    End Sub

    ''' <summary>
    ''' Re-entry guard for LoadControls. It is also set while AddNewItem_Click triggers a reload.
    ''' </summary>
    Dim waitLoading As Boolean
    <System.ComponentModel.DefaultValue(True)> _
    Property ShowAlphaBar() As Boolean
        Get
            Return Panel1.ShowAlphabetBar
        End Get
        Set(ByVal value As Boolean)
            Panel1.ShowAlphabetBar = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(True)> _
    Property ShowButtons() As Boolean
        Get
            Return Panel1.ShowMoveButtons
        End Get
        Set(ByVal value As Boolean)
            Panel1.ShowMoveButtons = value
        End Set
    End Property
    ''' <summary>
    ''' When True, this instance raises neither shared request event, so "Add New" does nothing
    ''' beyond ItemAdding (the result stays None) and clicks raise no edit request.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Property SuspendGlobalEvent() As Boolean
        Get
            Return m_SuspendGlobalEvent
        End Get
        Set(ByVal value As Boolean)
            m_SuspendGlobalEvent = value
        End Set
    End Property

    Private m_SuspendGlobalEvent As Boolean

    ''' <summary>
    ''' The event always carries this instance's Type, whatever is passed in ty.
    ''' </summary>
    Protected Sub RaiseRequistingNewItem(ByRef sender As Object, ByVal ty As SelectionListType, ByRef result As DialogResult, ByRef newItemID As Integer)
        If SuspendGlobalEvent Then Return
        RaiseEvent RequestingNewItem(sender, Me.Type, result, newItemID)
    End Sub
    Protected Sub RaiseRequestingEditItem(ByVal sender As Object, ByVal ty As SelectionListType, ByVal ItemID As Integer)
        If SuspendGlobalEvent Then Return
        RaiseEvent RequestingEditItem(sender, Me.Type, ItemID)
    End Sub

    ''' <summary>
    ''' ItemAdding is raised first. The shared request starts with result None and new ID -1, and
    ''' the global handler overwrites them ByRef. Only an OK result rebuilds the list and raises
    ''' ItemAdded. For example, a handler that sets OK and 42 gives a reload and then ItemAdded(Me,
    ''' 42).
    ''' </summary>
    Private Sub AddNewItem_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        basePOSPreferences.ResetTimer()
        RaiseEvent ItemAdding(Sender, e)
        Dim ret As DialogResult = DialogResult.None
        Dim nwID As Integer = -1
        Me.RaiseRequistingNewItem(Sender, Me.Type, ret, nwID)
        If ret = Windows.Forms.DialogResult.OK Then
            LoadControls()
            RaiseEvent ItemAdded(Me, nwID)
        End If
    End Sub
    Private m_itemID As Integer = -1

    ''' <summary>
    ''' SelectionChanged fires only when the value actually changes, so clicking the same button
    ''' twice raises it once.
    ''' </summary>
    Property ItemID() As Integer
        Get
            Return m_itemID
        End Get
        Set(ByVal value As Integer)
            If value = m_itemID Then Return
            m_itemID = value
            RaiseEvent SelectionChanged(Me, value)
        End Set
    End Property

    ''' <summary>
    ''' The tag is read late-bound from the clicked control. The host's DialogResult is set to OK
    ''' before ItemClick, so Form_Done, which is attached to ItemClick, closes a form that already
    ''' reports success. An edit request follows for every normal button click.
    ''' </summary>
    Sub butn_clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ItemID = sender.tag
        If Not prtForm Is Nothing Then prtForm.DialogResult = Windows.Forms.DialogResult.OK
        RaiseEvent ItemClick(sender, ItemID)
        Me.RaiseRequestingEditItem(sender, Me.Type, ItemID)
    End Sub

    ''' <summary>
    ''' Defers the first data load until the control gets a window handle, for example when its host
    ''' form is shown.
    ''' </summary>
    Private Sub SelectorV3_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated
        If loaded Then Return
        LoadControls()
    End Sub

    ''' <summary>
    ''' The caption is stored as well as forwarded, because LoadControls may set it before any host
    ''' form exists; the Show methods apply it later.
    ''' </summary>
    Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal value As String)
            m_Caption = value
            If Not prtForm Is Nothing Then prtForm.Caption = value
        End Set
    End Property

    ''' <summary>
    ''' Like Type, this marks the list stale; existing buttons keep their kind until the next
    ''' rebuild.
    ''' </summary>
    Property SelType() As SelectionType
        Get
            Return m_SelectionType
        End Get
        Set(ByVal value As SelectionType)
            If value = m_SelectionType Then Return
            m_SelectionType = value

            loaded = False

        End Set
    End Property

    ''' <summary>
    ''' Host form built by ShowInform or ShowInfMDIorm; butn_clicked, Caption and Form_Done act on
    ''' it only when it is set.
    ''' </summary>
    Dim prtForm As frmControl = Nothing
    ''' <summary>
    ''' Builds a new host form on every call and moves this control into it. The height is 75% of
    ''' the screen working area: for example, 1040 pixels gives 780. Modal calls return the dialog
    ''' result; non-modal calls return None at once and report picks through events.
    ''' </summary>
    Public Function ShowInform(Optional ByVal Modal As Boolean = True) As DialogResult
        prtForm = New frmControl
        prtForm.pnlControls.Controls.Clear()
        Me.AutoScroll = True
        prtForm.pnlControls.Controls.Add(Me)
        prtForm.ControlBox = False
        prtForm.Font = New Font("Tahoma", 8.0!, FontStyle.Bold)
        prtForm.Text = ""
        prtForm.ShowInTaskbar = False

        prtForm.Height = My.Computer.Screen.WorkingArea.Height * 75 / 100
        prtForm.ShowFooter = False
        prtForm.FormBorderStyle = FormBorderStyle.None
        If Caption <> "" Then prtForm.Caption = Caption
        Me.Dock = DockStyle.Fill
        ' Remove then Add keeps exactly one Form_Done subscription across repeated calls.
        RemoveHandler ItemClick, AddressOf Form_Done
        AddHandler ItemClick, AddressOf Form_Done
        If Modal Then Return prtForm.ShowDialog()
        Me.prtForm.Show()
        Return DialogResult.None
    End Function

    ''' <summary>
    ''' Reuses an existing host form and shows it through POSForms as an MDI-managed window. It
    ''' always returns None, so callers get the pick from ItemClick or SelectionChanged.
    ''' </summary>
    Public Function ShowInfMDIorm() As DialogResult

        If prtForm Is Nothing Then
            prtForm = New frmControl
            prtForm.pnlControls.Controls.Clear()
            Me.AutoScroll = True
            prtForm.pnlControls.Controls.Add(Me)
            prtForm.ControlBox = False
            prtForm.Font = New Font("Tahoma", 8.0!, FontStyle.Bold)
            prtForm.Text = ""
            prtForm.ShowInTaskbar = False

            prtForm.Height = My.Computer.Screen.WorkingArea.Height * 75 / 100
            prtForm.ShowFooter = False
            prtForm.FormBorderStyle = FormBorderStyle.None
            prtForm.ExcludeFromList = True
        End If
        If Caption <> "" Then prtForm.Caption = Caption
        Me.Dock = DockStyle.Fill
        RemoveHandler ItemClick, AddressOf Form_Done
        AddHandler ItemClick, AddressOf Form_Done
        POSForms.ShowForm(Me.prtForm, True)
        Return DialogResult.None
    End Function

    ''' <summary>
    ''' Shadows the inherited member so callers get the modal host-form behaviour.
    ''' </summary>
    Public Shadows Function ShowDialog() As DialogResult
        Return ShowInform()
    End Function

    ''' <summary>
    ''' The shared global selector is left open by this handler. Otherwise an MDI child host is
    ''' hidden, which keeps it for reuse by ShowInfMDIorm, and any other host is disposed.
    ''' </summary>
    Private Sub Form_Done(ByVal sender As Object, ByVal e As Integer)
        If Me Is CommonPOSTools.m_GlblSelector Then Return
        prtForm.DialogResult = DialogResult.OK
        If prtForm.IsMdiChild Then POSForms.HideForm(prtForm) Else prtForm.Dispose()

    End Sub

    Public Sub New()

        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

End Class
