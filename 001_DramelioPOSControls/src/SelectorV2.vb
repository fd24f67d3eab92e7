' Presents a scrollable panel of radio buttons or check boxes, one per record of the chosen list
' type, each tagged with the record's ID. Setting Type or SelType marks the list unloaded, and the
' next Invalidated event (which VisibleChanged also raises) runs LoadControls. LoadControls
' rebuilds the buttons, appends the optional Add New and All buttons, and re-checks the item
' stored by SelectItem. Clicking a data button or the All button goes through butn_clicked, which
' sets ItemID (raising SelectionChanged on a change) and raises ItemClick. Clicking Add New raises
' the shared RequestingNewItem event and reloads when a handler reports OK. ShowInform hosts the
' panel in a maximized, borderless frmControl that closes on the first ItemClick.
Imports Dramelio.Common
Imports Dramelio.Catalog
Imports Dramelio.Financial
Imports Dramelio.Financial.Accounts
Imports Dramelio.Financial.Payrolls
Imports Dramelio.Interfaces
Imports Dramelio.Inventory
Imports Dramelio.Model.Employees
Imports Dramelio.Payments
Imports Dramelio.Order.GuestComment
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reminders
Imports Dramelio.Security
Imports Dramelio.POS.Configurations

Public Class SelectorV2
    Inherits ScrollPanel

    ''' <summary>
    ''' Read only by the Reminder list, which loads the reminders for this date.
    ''' </summary>
    Public SelectionDate As Date
    ''' <summary>
    ''' Used as the parent line item's ID for the LineItems list and as the order ID for the
    ''' CreditCardPayments list.
    ''' </summary>
    Public BaseItemID As Integer = 0
    Public ActiveOnly As Boolean

    ''' <summary>
    ''' Chooses the button kind used when buttons are built: RadioBox gives POSRadioButton, any
    ''' other value gives GACheckBox.
    ''' </summary>
    Private m_SelectionType As SelectionType = UI.SelectionType.RadioBox

    ''' <summary>
    ''' False until LoadControls finishes. The Invalidated handler reloads while it is False, and
    ''' changing Type or SelType sets it back to False.
    ''' </summary>
    Private loaded As Boolean = False
    Private m_adminMode As Boolean = False
    Private m_ShowButtonAll As Boolean = False
    Private m_ListType As UI.SelectionListType
    ''' <summary>
    ''' Re-entrancy guard held for the whole of LoadControls, so an Invalidated event raised while
    ''' controls are cleared or added cannot start a nested load.
    ''' </summary>
    Private waitLoading As Boolean


    Private m_Caption As String

    ''' <summary>
    ''' Created lazily by AllButton and kept across reloads instead of being disposed with the other
    ''' buttons.
    ''' </summary>
    Private m_AllButton As POSRadioButton

    Public Event ItemClick(ByVal sender As Object, ByVal ItemID As Integer)

    Public Event SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event ItemAdded(ByVal sender As Object, ByVal ItemID As Integer)
    Public Shared Event RequestingControls(ByRef CtlCol As ControlCollection, ByVal ty As UI.SelectionType)
    ''' <summary>
    ''' Shared, so handlers attached through any instance receive it. A handler reports success by
    ''' setting result to OK and returns the new record's ID in newItemID.
    ''' </summary>
    Public Shared Event RequestingNewItem(ByRef sender As Object, ByVal ty As UI.SelectionListType, ByRef result As System.Windows.Forms.DialogResult, ByRef newItemID As Integer)

    ''' <summary>
    ''' Set only by ShowInform. While it is Nothing, clicks and caption changes do not touch any
    ''' form.
    ''' </summary>
    Dim parentForm As Dramelio.POS.UI.Forms.frmControl
    ''' <summary>
    ''' Last ID chosen by a click, or -1 before the first click.
    ''' </summary>
    Private m_itemID As Integer = -1

    Public ReadOnly Property AllButton As Dramelio.POS.UI.POSRadioButton
        Get
            ' Returns Nothing while ShowAllButton is False, so the button is only ever created
            ' once that flag is on.
            If Not m_ShowButtonAll Then Return Nothing
            If m_AllButton Is Nothing Then
                m_AllButton = New Dramelio.POS.UI.POSRadioButton
                m_AllButton.Text = "All"
                ' Tagged -1, the same tag as the Add New button. RemoveAdminControl skips it and
                ' removes the first other control tagged -1.
                m_AllButton.Tag = -1
                m_AllButton.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.StyleWhite
                m_AllButton.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.None
                m_AllButton.FadeApperance.IsFaded = True
                m_AllButton.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Aqua
                ' AddButton sets ForeColor to White when this button is added to the panel, which
                ' replaces this Maroon.
                m_AllButton.ForeColor = System.Drawing.Color.Maroon

                m_AllButton.TextAlign = ContentAlignment.MiddleCenter

            End If

            Return m_AllButton
        End Get

    End Property

    ''' <summary>
    ''' Get/Set display all button
    ''' </summary>
    Public Property ShowAllButton As Boolean
        Get
            Return m_ShowButtonAll
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtonAll = value
            ' Setting False does not remove a button already shown. LoadControls clears it and
            ' adds it back only while this flag is True.
            If value Then AddButton(AllButton)
        End Set
    End Property

    ''' <summary>
    ''' Get/Set the Selection List Type
    ''' </summary>
    Public Property Type As UI.SelectionListType
        Get
            Return m_ListType
        End Get
        Set(ByVal value As UI.SelectionListType)
            ' Reloading is deferred: clearing loaded makes the next Invalidated event rebuild the
            ' list for the new type.
            If m_ListType = value Then Exit Property
            m_ListType = value
            loaded = False
        End Set
    End Property

    Public Property AdminMode As Boolean
        Get
            Return m_adminMode
        End Get
        Set(ByVal value As Boolean)
            ' Only a real change adds or removes the Add New button, so setting True twice does
            ' not add two. LoadAdminControl applies its own type checks, so True adds nothing for
            ' DepositAccount, LineItems or Table.
            If m_adminMode = value Then Exit Property
            m_adminMode = value
            If value Then
                LoadAdminControl()
            Else
                RemoveAdminControl()
            End If
        End Set
    End Property

    Private Sub AddButton(ByVal Button As Control)
        ' A control already on the panel is left as it is, so setting ShowAllButton to True twice
        ' neither restyles nor duplicates the All button.
        If Controls.Contains(Button) Then Exit Sub
        With Button
            .MinimumSize = New Size(0, ht)
            .Invalidate()
            .ForeColor = Color.White
            .AutoSize = False
            .Margin = New Padding(1)
            .Padding = New Padding(1)
            .Height = ht
        End With
        ' Removing before adding keeps a single butn_clicked subscription when the same control,
        ' such as the reused All button, comes through here on every reload.
        Try
            RemoveHandler Button.Click, AddressOf butn_clicked
        Catch ex As Exception

        End Try
        AddHandler Button.Click, AddressOf butn_clicked

        Controls.Add(Button)
    End Sub

    Private Sub AddButton(ByVal ItemID As Integer, ByVal ItemName As String)

        ' The item's ID goes into Tag. SelectItem, GetSelected, butn_clicked and
        ' RemoveAdminControl all read it back from there.
        If m_SelectionType = SelectionType.RadioBox Then
            Dim rdo As New POSRadioButton
            rdo.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Style1
            rdo.Text = ItemName
            rdo.Tag = ItemID
            rdo.FadeApperance.IsFaded = True

            rdo.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Aqua
            rdo.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor
            rdo.TextAlign = ContentAlignment.MiddleCenter
            AddButton(rdo)
        Else
            Dim rdo As New Dramelio.Controls.GACheckBox
            rdo.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Style2
            rdo.Text = ItemName
            rdo.Tag = ItemID

            rdo.FadeApperance.CornerSize = 2
            rdo.TextAlign = ContentAlignment.MiddleCenter
            rdo.FadeApperance.IsFaded = True

            rdo.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Aqua
            rdo.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor
            AddButton(rdo)
        End If
    End Sub

    Public Sub SelectItem(ByVal ItemID As Integer)
        ' Stored before the check, so LoadControls reapplies it after every rebuild. A negative ID
        ' is stored but checks nothing.
        m_SelectedItemID = ItemID
        If m_SelectedItemID < 0 Then Return
        For Each ctl As Control In Controls
            ' Tag is compared late-bound with the integer ID. The first RadioButton or CheckBox
            ' whose tag matches is checked and the search stops. Setting Checked does not raise
            ' Click, so ItemID and SelectionChanged are not affected.
            If ctl.Tag = ItemID Then
                If TypeOf ctl Is RadioButton Then
                    DirectCast(ctl, RadioButton).Checked = True
                    Return

                ElseIf TypeOf ctl Is CheckBox Then
                    DirectCast(ctl, CheckBox).Checked = True
                    Return
                End If
            End If

        Next
    End Sub

    ''' <summary>
    ''' Only unchecks the buttons. The ID stored by SelectItem and the ItemID value stay, so the
    ''' next reload checks the stored item again.
    ''' </summary>
    Public Sub ClearSelection()
        For Each ctl As Control In Controls
            If TypeOf ctl Is RadioButton Then
                DirectCast(ctl, RadioButton).Checked = False
            ElseIf TypeOf ctl Is CheckBox Then
                DirectCast(ctl, CheckBox).Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Get the Selected Items for MultiSelection
    ''' </summary>
    Public Function GetSelected() As Integer()
        ' Collects the Tags of every checked box or radio button in panel order, including -1 from
        ' a checked All or Add New button. With nothing checked, the result is an empty array.
        Dim arr As New ArrayList
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Windows.Forms.CheckBox Then
                If DirectCast(ctl, Windows.Forms.CheckBox).Checked Then arr.Add(ctl.Tag)
            ElseIf TypeOf ctl Is Windows.Forms.RadioButton Then
                If DirectCast(ctl, Windows.Forms.RadioButton).Checked Then arr.Add(ctl.Tag)
            End If

        Next
        Return CType(arr.ToArray(GetType(Integer)), Integer())
    End Function

    Private Sub LoadAdminControl()
        ' Evaluates to 1 only when AdminMode is True and Type is none of DepositAccount, LineItems
        ' or Table. Example: AdminMode True with Vendor gives Not(True) = False, and the type is
        ' not Table, so the value is 1 and the button is added. With Table, the OrElse gives 0.
        Dim showlink As Integer = If(Not (AdminMode And Me.Type <> SelectionListType.DepositAccount And Me.Type <> SelectionListType.LineItems) OrElse Me.Type = SelectionListType.Table, 0, 1)
        If showlink Then
            ' The label uses the enum name, for example "Add New Vendor".
            Dim s As String = "Add New " & Type.ToString
            If m_SelectionType = SelectionType.RadioBox Then
                Dim rdo As New POSRadioButton
                rdo.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Style3
                rdo.Text = s
                ' Tagged -1 so RemoveAdminControl can find it. It is wired to AddNewItem_Click
                ' instead of butn_clicked, so clicking it never changes ItemID.
                rdo.Tag = -1
                rdo.FadeApperance.TextAlign = ContentAlignment.MiddleCenter
                rdo.FadeApperance.IsFaded = True

                rdo.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Aqua

                rdo.MinimumSize = New Size(0, ht)
                rdo.Invalidate()
                rdo.AutoSize = False
                rdo.Margin = New Padding(1)
                rdo.Padding = New Padding(1)

                rdo.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor
                rdo.Height = ht
                AddHandler rdo.Click, AddressOf AddNewItem_Click

                ' Added straight to Controls rather than through AddButton, so it gets no
                ' butn_clicked handler and keeps its default ForeColor.
                Me.Controls.Add(rdo)
            Else

                Dim rdo As New Dramelio.Controls.GACheckBox
                rdo.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.StyleWhite
                rdo.Text = s
                rdo.Tag = -1

                rdo.FadeApperance.CornerSize = 2
                rdo.FadeApperance.IsFaded = True
                rdo.FadeApperance.TextAlign = ContentAlignment.MiddleCenter
                rdo.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Aqua
                rdo.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor

                rdo.MinimumSize = New Size(0, ht)
                rdo.Invalidate()
                rdo.AutoSize = False
                rdo.Margin = New Padding(1)
                rdo.Padding = New Padding(1)

                rdo.Height = ht
                AddHandler rdo.Click, AddressOf AddNewItem_Click
                Me.Controls.Add(rdo)
            End If
        End If
    End Sub

    Private Sub RemoveAdminControl()
        For Each cntrl As Control In Me.Controls
            ' Skips the All button, which shares the -1 tag, and removes only the first other
            ' control tagged -1.
            If cntrl.Tag = -1 AndAlso cntrl IsNot m_AllButton Then
                Me.Controls.Remove(cntrl)
                ' Leaving right after the removal stops the For Each from continuing over a
                ' collection that has just changed.
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Height in pixels for every button. AddButton and LoadAdminControl read it when they build a
    ''' button.
    ''' </summary>
    Dim ht As Integer = 40

    ''' <summary>
    ''' Get/Set Button Heigt
    ''' </summary>
    Public Property ButtonHeight() As Integer
        Get
            Return ht
        End Get
        Set(ByVal value As Integer)
            ht = value
            ' Applied to every control already on the panel, so a new height takes effect without
            ' a reload.
            For Each c As Control In Me.Controls
                c.MinimumSize = New Size(0, value)
                c.Height = value
            Next

        End Set
    End Property

    Public Sub LoadControls()
        ' Skips nested calls while a rebuild is running.
        If waitLoading Then Exit Sub
        ' With no connection string nothing is loaded and loaded stays False, so the next
        ' Invalidated event tries again.
        If ConnectionString = "" Then Exit Sub
        Try
            waitLoading = True
            Dim oldControls As New List(Of Control)
            For Each oc As Control In Me.Controls
                ' The All button is left out of the dispose list so the same instance can be added
                ' back at the end. Clear still takes it off the panel.
                If oc IsNot m_AllButton Then oldControls.Add(oc)
            Next
            ' Clearing before disposing matters because disposing a child control removes it from
            ' its parent, which would change Me.Controls during the loop above.
            Me.Controls.Clear()
            For Each oc As Control In oldControls
                oc.Dispose()
            Next
            ' A type with no matching Case adds no data buttons and leaves Caption unchanged.
            Select Case CType(Type, Integer)

                Case SelectionListType.Employee
                    Caption = "Please Select Employee" & IIf(AdminMode, " Or Add New ", "")
                    Dim ems As New EmployeeCollection
                    ' Outside admin mode only active employees are listed. Admin mode lists all of
                    ' them, inactive ones included.
                    If Not AdminMode Then
                        ems.Load("Active=1")
                    Else
                        ems.Load("")
                    End If

                    For Each em As Employee In ems
                        AddButton(em.ID, em.Name)
                    Next

                Case SelectionListType.Vendor
                    Caption = "Please Select Vendor" & IIf(AdminMode, " Or Add New ", "")
                    Dim vds As New Vendors
                    ' Same rule as for employees: outside admin mode only vendors whose status
                    ' equals ObjectStatus.Active are listed.
                    If Not AdminMode Then
                        vds.Load(" status=" & CType(ObjectStatus.Active, Integer))
                        Caption = "Please Select Vendor" & IIf(AdminMode, " Or Add New ", "")


                    Else
                        vds.Load("")
                    End If

                    For Each vd As Vendor In vds
                        AddButton(vd.VendorID, vd.Name)
                    Next
                Case SelectionListType.EmployeeRole
                    Caption = "Please Select Employee Role" & IIf(AdminMode, " Or Add New ", "")
                    Dim rols As Roles = Roles.GetEmployeeRole(False)
                    For Each rol As Role In rols
                        AddButton(rol.RoleID, rol.RoleName)
                    Next

                Case SelectionListType.WareHouse
                    Caption = "Please Select Warehouse " & IIf(AdminMode, " Or Add New ", "")

                    For Each wr As Warehouse In Warehouses.GetWarehouses
                        AddButton(wr.WareHouseID, wr.Name)
                    Next

                Case SelectionListType.Drawer
                    Caption = "Please Select Drawer " & IIf(AdminMode, " Or Add New ", "")


                    For Each dl As Account In Accountant.GetSysAccounts(DefaultAccountType.GeneralDrawer)
                        AddButton(dl.AccountID, dl.Name)
                    Next


                Case SelectionListType.SafeBox
                    Caption = "Please Select SafeBox " & IIf(AdminMode, " Or Add New ", "")
                    For Each sf As Account In Accountant.GetSysAccounts(DefaultAccountType.SafeBox)
                        AddButton(sf.AccountID, sf.Name)
                    Next

                Case SelectionListType.Station
                    Caption = "Please Select Station " & IIf(AdminMode, " Or Add New ", "")
                    Dim sts As New Stations
                    sts.Load()

                    For Each st As Station In sts
                        AddButton(st.StationID, st.StationName)
                    Next
                Case SelectionListType.CreditCardMachine
                    Caption = "Please Select Credit Card Machine " & IIf(AdminMode, " Or Add New ", "")
                    For Each cc As Account In Accountant.GetSysAccounts(DefaultAccountType.MerchantService)
                        AddButton(cc.AccountID, cc.Name)
                    Next

                Case SelectionListType.DepositAccount
                    ' No "Or Add New" suffix here, because LoadAdminControl never adds the Add New
                    ' button for this type.
                    Caption = "Please Select Deposit Account"
                    ' Buttons appear grouped in this order: drawers, safe boxes, bank accounts,
                    ' then merchant service accounts.
                    Dim lst As List(Of ISystemAccount) = Accountant.GetSysAccounts(DefaultAccountType.GeneralDrawer)
                    lst.AddRange(Accountant.GetSysAccounts(DefaultAccountType.SafeBox))
                    lst.AddRange(Accountant.GetSysAccounts(DefaultAccountType.BankAccount))
                    lst.AddRange(Accountant.GetSysAccounts(DefaultAccountType.MerchantService))
                    For Each d As Account In lst
                        AddButton(d.AccountID, d.Name)
                    Next

                Case SelectionListType.BankAccount
                    Caption = "Please Select BankAccount " & IIf(AdminMode, " Or Add New ", "")
                    For Each bk As Account In Accountant.GetSysAccounts(DefaultAccountType.BankAccount)
                        AddButton(bk.AccountID, bk.Name)
                    Next

                Case SelectionListType.Payroll
                    Caption = "Please Select Payroll " & IIf(AdminMode, " Or Add New ", "")

                    For Each pr As Payroll In PayRollCollection.GetPayrolls
                        AddButton(pr.PayrollID, pr.Name)
                    Next
                Case SelectionListType.PayrollAgency
                    Caption = "Please Select Payroll Agency " & IIf(AdminMode, " Or Add New ", "")

                    For Each ag As Dramelio.Financial.Agency In Dramelio.Financial.Agencies.GetAgency(AgencyType.PayrollAgency)
                        AddButton(ag.AgencyID, ag.AgencyName)
                    Next

                Case SelectionListType.Exptype
                    Caption = "Please Select Expense Type " & IIf(AdminMode, " Or Add New ", "")

                    For Each ex As Account In Accountant.GetSysAccounts(DefaultAccountType.ExpensesAccount)
                        AddButton(ex.AccountID, ex.Name)
                    Next

                Case SelectionListType.Reminder
                    Caption = "Please Select Reminder " & IIf(AdminMode, " Or Add New ", "")

                    Dim its As New ReminderItemCollection
                    its.Load(Me.SelectionDate)
                    For i As Integer = 0 To its.Count - 1
                        Dim exist As Boolean = False

                        ' Scans the buttons already added, so a reminder ID that appears more than
                        ' once in the collection gets a single button.
                        For j As Integer = 0 To Controls.Count - 1
                            If Me.Controls(j).Tag = its(i).ReminderID Then exist = True

                        Next

                        If Not exist Then
                            ' The label comes from a Reminder object built for each ID, not from
                            ' the collection item.
                            Dim re As New Reminder(its(i).ReminderID)
                            AddButton(its(i).ReminderID, re.ReminderName)

                        End If

                    Next

                Case SelectionListType.MeasureUnit
                    Caption = "Please Select Unit Measure " & IIf(AdminMode, " Or Add New ", "")

                    Dim units As UnitMeasures = UnitMeasures.GetActiveMeaserUnits
                    For Each unit As UnitMeasure In units
                        AddButton(unit.MeasureID, unit.Name)
                    Next

                Case SelectionListType.LineItems
                    Caption = "Please Select Line Item " & IIf(AdminMode, " Or Add New ", "")
                    ' The item with BaseItemID comes first, followed by each of its children.
                    Dim it As New LineItem(BaseItemID, True)
                    AddButton(it.ID, it.Name)
                    For Each l As LineItem In it.Children
                        AddButton(l.ID, l.Name)
                    Next
                Case SelectionListType.CreditCardPayments
                    Caption = "Please Select Credit Card Payment " & IIf(AdminMode, " Or Add New ", "")
                    ' BaseItemID is used as the order ID here. Only payments flagged IsCard get a
                    ' button, labelled with the payment option name and the amount.
                    Dim ord As POSOrder = POSOrderDataSource.Load(BaseItemID, Nothing)
                    For Each cpm As CasePayment In ord.AppliedPayments
                        If cpm.IsCard Then
                            AddButton(cpm.CasePaymentID, cpm.PaymentOptionName & " " & cpm.Amount)
                        End If
                    Next


                Case SelectionListType.GuestComments
                    Caption = "Please Select Guest Comment " & IIf(AdminMode, " Or Add New ", "")
                    ' Read from the cache, not loaded here. Each label shows the title with the
                    ' comment type in parentheses.
                    Dim coms As GuestCommentCollection = Caching.CacheStorage.GetItem(Of GuestCommentCollection)(Caching.CacheItemStatusType.GuestComment)
                    For Each cp As Dramelio.Order.GuestComment.GuestComment In coms
                        AddButton(cp.GuestCommentID, cp.Title & " (" & cp.Type.ToString & ")")
                    Next

                Case SelectionListType.ItemSubItems
                    Caption = "Please Select Sub Item  " & IIf(AdminMode, " Or Add New ", "")

                    For Each cp As LineItem In ItemsCollection.GetItemsHaveSubItems
                        AddButton(cp.ID, cp.Name)
                    Next

                Case SelectionListType.Table
                    Caption = "Please Select Table " & IIf(AdminMode, " Or Add New ", "")

                    ' Only active tables are listed, and no Add New button is offered for this
                    ' type.
                    For Each tb As Table In Tables.Tables.GetTables(ObjectStatus.Active, False)
                        AddButton(tb.TableID, tb.Name)
                    Next

                Case SelectionListType.PriceList
                    Caption = "Please Select Price List " & IIf(AdminMode, " Or Add New ", "")

                    Dim pls As New Pricing.PriceListCollection
                    pls.Load()
                    For Each pl As Pricing.PriceList In pls
                        AddButton(pl.PriceListID, pl.Name)
                    Next

                ' No Caption is set for this type, so the previous caption stays.
                Case SelectionListType.DayOfWeek

                    Dim selctions As String() = CommonPOSTools.GetEnumValues(GetType(Dramelio.Common.Scheduler.WeekDayType))
                    For d As Integer = 0 To selctions.Length - 1
                        If selctions(d) = Common.Scheduler.WeekDayType.NotSpecified.ToString Then Continue For

                        ' The ID is the position in the name array, not the enum value. The
                        ' NotSpecified entry is skipped but still takes up its index, so if it
                        ' comes first the IDs start at 1.
                        AddButton(d, selctions(d).ToString)
                    Next

            End Select
            ' Adds Add New after the data buttons when the admin rules allow it.
            LoadAdminControl()
            ' Re-runs the setter because Clear took the All button off the panel. While the flag
            ' is True, the button is added back as the last control.
            ShowAllButton = ShowAllButton

            ' Re-checks the item last passed to SelectItem, since the rebuild created fresh
            ' unchecked buttons.
            SelectItem(m_SelectedItemID)

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown.
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Set even after a failure, so a failed load is not retried on Invalidated until Type
            ' or SelType changes or LoadControls is called directly.
            loaded = True
            waitLoading = False
        End Try

    End Sub

    Private Sub AddNewItem_Click(ByVal Sender As Object, ByVal e As EventArgs)
        basePOSPreferences.ResetTimer()
        Dim ret As DialogResult = Windows.Forms.DialogResult.None

        Dim itemID As Integer = -1
        ' Sender is the Add New button, not this selector. With no handler attached, ret stays
        ' None and nothing further happens.
        RaiseEvent RequestingNewItem(Sender, Type, ret, itemID)

        ' Only OK rebuilds the list so the new record gets a button; ItemAdded then passes on the
        ' ID the handler returned.
        If ret = Windows.Forms.DialogResult.OK Then
            LoadControls()
            RaiseEvent ItemAdded(Me, itemID)
        End If

    End Sub


    Public Property ItemID() As Integer
        Get
            Return m_itemID
        End Get
        Set(ByVal value As Integer)
            ' Repeating the current ID raises nothing, so clicking the selected item again fires
            ' ItemClick but not SelectionChanged.
            If value = m_itemID Then Exit Property
            m_itemID = value

            RaiseEvent SelectionChanged(Me, value)

        End Set
    End Property

    Public Sub butn_clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The clicked button's Tag becomes the new ItemID; the All button yields -1.
        ItemID = sender.tag
        If Not parentForm Is Nothing Then
            ' Marks the hosting form's result OK, which closes it when it was shown modally.
            parentForm.DialogResult = Windows.Forms.DialogResult.OK
        End If
        ' ShowInform subscribes Form_Done to this event, so the hosting form is closed and
        ' disposed on the first click.
        RaiseEvent ItemClick(sender, ItemID)
    End Sub


    Private Sub SelectorBLK_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        If ConnectionString = "" Then Exit Sub
        ' Lazy loading: the list is built on the first repaint request after a type change.
        If Not loaded Then LoadControls()

    End Sub

    ''' <summary>
    ''' Item requested by SelectItem, kept apart from ItemID so it survives reloads and
    ''' ClearSelection.
    ''' </summary>
    Private m_SelectedItemID As Integer


    Private Sub SelectorBLK_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Invalidate raises Invalidated, so showing or hiding the control triggers the lazy load.
        Invalidate()
    End Sub

    Property Caption() As String
        Get
            Return m_Caption
        End Get
        Set(ByVal Value As String)

            m_Caption = Value
            ' Pushed to the hosting form when one exists; ShowInform also copies it when it opens
            ' the form.
            If Not parentForm Is Nothing Then parentForm.Caption = Value

        End Set
    End Property
    Public Property SelType() As SelectionType
        Get
            Return m_SelectionType
        End Get
        Set(ByVal Value As SelectionType)
            If Value = m_SelectionType Then Exit Property
            m_SelectionType = Value
            ' Existing buttons keep their old kind until the next reload rebuilds them.
            loaded = False

        End Set
    End Property
    Public Function ShowInform(Optional ByVal Modal As Boolean = True) As System.Windows.Forms.DialogResult
        ' Each call creates a new form and replaces the reference kept in parentForm.
        parentForm = New Forms.frmControl
        parentForm.pnlControls.Controls.Clear()
        AutoScroll = True


        parentForm.pnlControls.Controls.Add(Me)
        With parentForm
            .ControlBox = False

            .Font = New Font("Tahoma", 8, FontStyle.Bold)
            .Text = ""
            .ShowInTaskbar = False
            .WindowState = FormWindowState.Maximized
            .ShowFooter = False
            .FormBorderStyle = System.Windows.Forms.FormBorderStyle.None

        End With

        ' Copied only when set. A caption set later, such as the one LoadControls assigns, reaches
        ' the form through the Caption setter.
        If Caption <> "" Then parentForm.Caption = Caption

        Me.Dock = DockStyle.Fill
        ' Removing first keeps a single Form_Done subscription when ShowInform is called more than
        ' once.
        RemoveHandler ItemClick, AddressOf Form_Done
        AddHandler ItemClick, AddressOf Form_Done

        If Modal Then
            Return parentForm.ShowDialog()
        Else
            ' This path falls through and returns the default DialogResult, None.
            parentForm.Show()
        End If

    End Function
    Public Shadows Function ShowDialog() As System.Windows.Forms.DialogResult


        ' Hides the base ShowDialog so callers get the hosted, maximized modal form.
        Return ShowInform(True)
    End Function
    Private Sub Form_Done(ByVal sender As Object, ByVal e As Integer)
        parentForm.DialogResult = Windows.Forms.DialogResult.OK
        ' Disposing the form also disposes the controls it hosts, this selector among them.
        parentForm.Dispose()
    End Sub


End Class
