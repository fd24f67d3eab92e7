' Builds and shows an administrator's list of point-of-sale settings as ItemObject rows, and opens
' the matching editor when the third column of a row is clicked. Four flags choose which sections
' ReLoad rebuilds into the private list its, which then becomes the binding source's data. The
' sections come in a fixed order: machine accounts and the receipt printer, case charges, payment
' methods, then the QuickBooks file and mail host. Each row's theType routes CellClick, and
' theValue3 carries the record id the editor should open. After an editor reports OK, ReLoad
' rebuilds the list from storage so the rows show what was saved; the first load happens when the
' grid becomes visible with no rows.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Inventory

''' <summary>
''' A settings list bound to ItemObject rows. Each row's theType picks the editor that CellClick
''' opens: -1 is a section header (its Add New opens the editor for a new one), 0 drawer, 1 safe,
''' 2 receipt printer, 3 service charge, 4 sales tax, 5 delivery, 6 discount, 7 card machine, and
''' 8 and up payment methods.
''' </summary>
Public Class GASettings
    Inherits UI.POSDataGrid

    ''' <summary>
    ''' Sets up the grid's look, the three bound text columns and the binding to ItemObject; only
    ''' the name and value columns are added here, and ReLoad later puts in all three. Columns are
    ''' built by hand and AutoGenerateColumns is off, so the bound object's other properties never
    ''' appear as columns.
    ''' </summary>
    Private Sub Init()
        ' Creates Cell Style Objects
        Dim dataGridViewCellStyle1 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle2 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle3 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle6 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle7 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle8 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle5 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle9 As New System.Windows.Forms.DataGridViewCellStyle
        Dim linkStyle As New System.Windows.Forms.DataGridViewCellStyle
        Dim deleteStyle As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle4 As New System.Windows.Forms.DataGridViewCellStyle
        Dim dataGridViewCellStyle10 As New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminAccountent))
        Dim promotionStyle As New System.Windows.Forms.DataGridViewCellStyle
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        ' Users cannot add, delete or resize anything, and with ReadOnly set below, every change
        ' goes through the editors that CellClick opens.
        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToResizeColumns = False
        Me.AllowUserToResizeRows = False
        dataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1
        Me.AutoGenerateColumns = False
        Me.BackgroundColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        dataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle2
        Me.ColumnHeadersHeight = 25
        Me.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        ' Headers are styled but hidden, so the rows show only the name, the value and the link
        ' text.
        Me.ColumnHeadersVisible = False
        dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        dataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AutoGenerateColumns = False
        ' AllCells sizing fits the name column to its longest label, so the Width of 5 only holds
        ' until sizing runs.
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        dataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TheNameDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle6
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = "theName"
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn.Width = 5
        ' Fill gives the value column whatever width the name and link columns leave.
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        ' theValue2 holds the right-aligned italic prompt such as Click Here To Change; it becomes
        ' column index 2, the only column CellClick reacts to.
        Me.theValue2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.theValue2.DataPropertyName = "theValue2"
        dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        dataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        dataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.theValue2.DefaultCellStyle = dataGridViewCellStyle7
        Me.theValue2.HeaderText = "theValue2"
        Me.theValue2.Name = "theValue2"
        Me.theValue2.ReadOnly = True
        Me.theValue2.Width = 5
        Me.DefaultCellStyle = dataGridViewCellStyle3
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EnableHeadersVisualStyles = False
        Me.GridColor = System.Drawing.Color.LightCyan
        Me.Location = New System.Drawing.Point(6, 6)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "gvBsItems"
        Me.ReadOnly = True
        Me.RowHeadersVisible = False
        Me.RowTemplate.Height = 30
        Me.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Size = New System.Drawing.Size(491, 346)
        Me.TabIndex = 7
        ' Binding to the ItemObject type lets the grid know the bound properties before any list
        ' exists; ReLoad replaces it with the real list.
        Me.SettingsBs.DataSource = GetType(Dramelio.Templates.ItemObject)
        Me.DataSource = Me.SettingsBs
        Me.Columns.Clear()

        Me.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn})

    End Sub


    ''' <summary>
    ''' Init runs after InitializeComponent and sets the layout and binding over it; no data is
    ''' loaded until VisibleChanged or a ReLoad call.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        Init()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' When True, ReLoad adds the machine section; like the other three flags it is read only by
    ''' ReLoad, so set it before the grid first becomes visible or call ReLoad after changing it.
    ''' </summary>
    Private _loadMachineSettings As Boolean
    Property loadMachineSettings() As Boolean
        Get
            Return _loadMachineSettings
        End Get
        Set(ByVal value As Boolean)
            _loadMachineSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Rows of the current load; ReLoad replaces it with a new list each time, and LoadChargesList
    ''' searches it to skip charges already shown.
    ''' </summary>
    Private its As New List(Of Templates.ItemObject)

    ''' <summary>
    ''' Adds the charges header, then fixed rows for service charge, sales tax, delivery and
    ''' discount, then every other stored charge. A missing expense leaves its row reading Not Set
    ''' with id 0 in theValue3, which CellClick reads as a request to create a new expense of that
    ''' kind.
    ''' </summary>
    Private Sub LoadChargesList()

        its.Add(New Templates.ItemObject("", "Charges Settings", "Add New Charge", -1))

        Dim dailyExpense As New Order.Expenses.CaseExpenseType
        Dim sTax As String = Nothing
        ' Assigning Nothing to an Integer gives 0, the id that CellClick treats as no expense
        ' stored yet.
        Dim expenseID As Integer = Nothing

        dailyExpense = Order.Expenses.CaseExpenseTypeCollection.GetExpense(Catalog.CaseExpenseItemType.ServiceChanrge)
        If Not dailyExpense Is Nothing Then
            ' Factor is formatted with ##.00, so 12.5 shows as 12.50 and 0.5 as .50; a Factor
            ' calculation adds a percent sign and the base it is taken from, while other
            ' calculation types add only a space.
            sTax = dailyExpense.Factor.ToString("##.00") & IIf(dailyExpense.ExpenseCalcType = Inventory.CalculationType.Factor, " %  From " & dailyExpense.ExpenseCalcFrom.ToString, " ").ToString
            expenseID = dailyExpense.CaseExpenseTypeID
        Else
            sTax = "Not Set"
        End If
        ' Service charge rows carry type 3, the expense id in theValue3, and the link prompt in
        ' theValue2.
        its.Add(New Templates.ItemObject("Service Charge:", sTax, "Click Here To Change ", expenseID, 3))

        ' Resetting both before the next lookup keeps the service charge id from carrying over to
        ' the sales tax row when no sales tax is stored, since the Not Set branch does not assign
        ' an id.
        sTax = Nothing
        expenseID = Nothing

        dailyExpense = dramelio.Order.Expenses.CaseExpenseTypeCollection.GetExpense(Catalog.CaseExpenseItemType.SalesTax)
        If Not dailyExpense Is Nothing Then
            expenseID = dailyExpense.CaseExpenseTypeID
            sTax = dailyExpense.Factor.ToString("##.00") & IIf(dailyExpense.ExpenseCalcType = Inventory.CalculationType.Factor, " %  From " & dailyExpense.ExpenseCalcFrom.ToString, " ").ToString
        Else
            sTax = "Not Set"
        End If
        its.Add(New Templates.ItemObject("Sales Tax:", sTax, "Click Here To Change ", expenseID, 4))

        sTax = Nothing
        expenseID = Nothing

        '' LOADING DELIERY Charges -----------------------------------------

        dailyExpense = dramelio.Order.Expenses.CaseExpenseTypeCollection.GetExpense(Catalog.CaseExpenseItemType.Delivery)
        If Not dailyExpense Is Nothing Then
            expenseID = dailyExpense.CaseExpenseTypeID
            sTax = dailyExpense.Factor.ToString("##.00") & IIf(dailyExpense.ExpenseCalcType = Inventory.CalculationType.Factor, " %  From " & dailyExpense.ExpenseCalcFrom.ToString, " ").ToString
        Else
            sTax = "Not Set"
        End If
        its.Add(New Templates.ItemObject("Delivery Charge:", sTax, "Click Here To Change ", expenseID, 5))
        expenseID = Nothing

        '' LOADING DISCOUNT Settings -----------------------------------------

        dailyExpense = dramelio.Order.Expenses.CaseExpenseTypeCollection.GetExpense(Catalog.CaseExpenseItemType.DiscountFrom)
        If Not dailyExpense Is Nothing Then
            expenseID = dailyExpense.CaseExpenseTypeID
            ' The discount row shows only the base the discount is calculated from, since clicking
            ' it toggles that base rather than opening an editor.
            sTax = dailyExpense.ExpenseCalcFrom.ToString
        Else
            sTax = "Not Set"
        End If
        its.Add(New Templates.ItemObject("Calc. Discount From:", sTax, "Click Here To Toggle ", expenseID, 6))

        ' The other charges (a tax of type Tax, one added through Add New Charge) follow, each
        ' opened by its id; the check's Sub Total and Net Total lines are no charges.
        Dim charges As New Order.Expenses.CaseExpenseTypeCollection
        ' Loads every stored charge, so the loop below can list the ones that the four fixed rows
        ' do not cover.
        charges.Load()
        For Each other As Order.Expenses.CaseExpenseType In charges
            ' Skips subtotal and net total lines and any charge whose id already sits in a row's
            ' theValue3; for example, a sales tax with id 12 is already the Sales Tax row and is
            ' not listed twice.
            If other.ItemType = Catalog.CaseExpenseItemType.SubTotal OrElse other.ItemType = Catalog.CaseExpenseItemType.NetTotal OrElse its.Exists(Function(i) Equals(i.theValue3, other.CaseExpenseTypeID)) Then Continue For
            sTax = other.Factor.ToString("##.00") & IIf(other.ExpenseCalcType = Inventory.CalculationType.Factor, " %  From " & other.ExpenseCalcFrom.ToString, " ").ToString
            ' Extra charges reuse type 3, so CellClick opens them by their non-zero id in the
            ' charge editor.
            its.Add(New Templates.ItemObject(other.Title & ":", sTax, "Click Here To Change ", other.CaseExpenseTypeID, 3))
        Next

    End Sub

    ''' <summary>
    ''' Adds the payment methods header and one row per available payment option, with the option's
    ''' name after PMT: and its payment type as the value.
    ''' </summary>
    Private Sub LoadPaymentsList()

        its.Add(New Templates.ItemObject("", "Payment Methods", "Add New Method", -1))

        Dim paymentTypes As Payments.PaymentOptionType() = Payments.PaymentOptionCollection.GetAvaPaymentOptions
        ' theType is 8 plus the index, so three options get 8, 9 and 10; CellClick only checks
        ' that it exceeds 7 and opens the option by the PaymentOptionID kept in theValue3. An
        ' empty array leaves only the header.
        For i As Integer = 0 To paymentTypes.Length - 1
            Dim paymentOption As Payments.PaymentOption
            paymentOption = Payments.PaymentOptionCollection.GetPaymentOption(paymentTypes(i))
            its.Add(New Templates.ItemObject("PMT:" & paymentOption.Name, paymentOption.PaymentType, _
                                             "Click Here To Change ", paymentOption.PaymentOptionID, 8 + i))
        Next

    End Sub

    ''' <summary>
    ''' Adds the machine section: the drawer, safe box and card machine accounts, each shown as id
    ''' then name, and the receipt printer path. Types 0, 1, 7 and 2 route CellClick to the matching
    ''' selection dialog.
    ''' </summary>
    Private Sub LoadMainSettings()
        its.Add(New Templates.ItemObject("", "Machine Settings", -1))
        Dim s As String = common.thisMachineSettings.DrawerAccountName
        ' VB string comparison treats Nothing as empty, so a null or empty name both give Not Set;
        ' otherwise id 101 with name Front Drawer shows as 101 Front Drawer.
        If s <> "" And Not s Is Nothing Then
            s = common.thisMachineSettings.DrawerAccountid & " " & s
        Else
            s = "Not Set"
        End If
        its.Add(New Templates.ItemObject("Drawer:", s, "Click Here To Change ", 0))

        s = common.thisMachineSettings.SafeBoxAccountName
        If s <> "" And Not s Is Nothing Then
            s = common.thisMachineSettings.SafeAccountID & " " & s
        Else
            s = "Not Set"
        End If
        its.Add(New Templates.ItemObject("Safe Box:", s, "Click Here To Change ", 1))

        s = common.thisMachineSettings.CCMachineAccountName
        If s <> "" And Not s Is Nothing Then
            s = common.thisMachineSettings.CCMachineAccountID & " " & s
        Else
            s = "Not Set"
        End If
        its.Add(New Templates.ItemObject("CC. Machine:", s, "Click Here To Change ", 7))

        ' The printer row is added first with no value, so if reading the station's printer path
        ' throws, the row still appears with a blank value and the load goes on.
        its.Add(New Templates.ItemObject("Reciept Printer:", Nothing, "Click Here To Change ", 2))
        Try
            ' its.Count - 1 is the row just added.
            its(its.Count - 1).theValue = common.thisMachineSettings.RecieptStation.PrinterPath
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the QuickBooks company file path and mail host rows, both read fresh from storage;
    ''' their negative types send clicks to the Else branch of CellClick.
    ''' </summary>
    Private Sub LoadQBSettings()
        ' -3 makes CellClick open the file picker; 0 is the drawer's row.
        its.Add(New Templates.ItemObject("Quick Books File Path :", common.QbServices.GetCompanyFilePath(), _
                                         -3))
        ' The host the sync's error mail is sent through; -2 makes CellClick ask for it.
        its.Add(New Templates.ItemObject("Mail Host :", common.Services.GetMailHost(), "Click Here To Change ", -2))
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the enabled sections in a fixed order (machine, charges, payments,
    ''' QuickBooks), then binds it and puts back all three columns.
    ''' </summary>
    Public Sub ReLoad()

        its = New List(Of Templates.ItemObject)
        ' Without a connection string nothing is read, and the method returns before rebinding, so
        ' the grid keeps whatever SettingsBs held before.
        If common.Services.GetConnectionString = "" Then
            Exit Sub
        End If
 
        If loadMachineSettings Then
            LoadMainSettings()
        End If

        '' Load Charges Settings
        '' Service Charge 
        '' Tax Charge
        If loadCharges Then
            LoadChargesList()
        End If

        '' Load Payment Opitons Settings
        '' Cash 
        '' Check Account
        '' Credit Card Account
        If loadPayment Then
            LoadPaymentsList()
        End If

        If LoadQB Then
            Me.LoadQBSettings()
        End If
        ' ResetBindings(False) tells the grid that the items changed but the schema did not, so it
        ' redraws every row from the new list.
        Me.SettingsBs.DataSource = its
        Me.SettingsBs.ResetBindings(False)
        ' Columns are cleared and added again so the link column theValue2, absent after Init, is
        ' present as index 2 for CellClick.
        Me.Columns.Clear()
        Me.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn, Me.theValue2})


        ' Init shaded alternate rows WhiteSmoke, the same colour RowPrePaint gives header rows.
        ' Clearing it (to a blank style: Mono's grid, unlike Windows, keeps Nothing and fails
        ' painting row 2) leaves only headers shaded.
        Me.AlternatingRowsDefaultCellStyle = New DataGridViewCellStyle
    End Sub

    ''' <summary>
    ''' Paints section header rows (type -1) WhiteSmoke in both the normal and selected states, so
    ''' selecting a header shows no highlight; other rows keep the grid defaults.
    ''' </summary>
    Private Sub gvBsItems_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles Me.RowPrePaint

        ' The null check below guards rows that have no bound item.
        Dim rowItem As Templates.ItemObject = Me.Rows(e.RowIndex).DataBoundItem
        If Not rowItem Is Nothing Then
            If rowItem.theType = -1 Then
                Me.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
                Me.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            End If
        End If


    End Sub

    ''' <summary>
    ''' Routes a click on the link column to the editor picked by the row's theType; each editor
    ''' that returns OK is followed by ReLoad, so the row shows the saved value.
    ''' </summary>
    Private Sub gvBsItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellClick


        ' Only index 2, the theValue2 column, acts; clicks on the name or value columns do
        ' nothing.
        If e.ColumnIndex = 2 Then
            Dim rowItem As Templates.ItemObject = Me.Rows(e.RowIndex).DataBoundItem
            Dim rowCode As Integer = rowItem.theType
            If rowCode = 0 Then
                Dim f As New frmSelect
                f.AdminMode = True
                f.SelectionType = UI.SelectionListType.DrawerAccount
                ' The ShowDialog result is compared with MsgBoxResult.Ok, which has the same
                ' value, 1, as DialogResult.OK.
                If f.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                    ' Only the account id is stored; ReLoad then reads the machine settings again
                    ' for the id and name it shows.
                    common.thisMachineSettings.DrawerAccountid = f.ItemID
                    Me.ReLoad()
                End If
            ElseIf rowCode = 1 Then
                Dim f As New frmSelect
                f.AdminMode = True
                f.SelectionType = UI.SelectionListType.SafeAccount
                If f.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                    common.thisMachineSettings.SafeAccountid = f.ItemID
                    Me.ReLoad()
                End If
            ElseIf rowCode = 7 Then
                Dim f As New frmSelect
                f.AdminMode = True
                f.SelectionType = UI.SelectionListType.CCMachine
                If f.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                    common.thisMachineSettings.CCMachineAccountid = f.ItemID
                    Me.ReLoad()
                End If
            ElseIf rowCode = 2 Then
                Dim f As New frmSelect
                f.AdminMode = True
                f.SelectionType = UI.SelectionListType.PrinterLayout
                If f.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok Then
                    ' The chosen layout id is turned into a Station and its StationID stored, so
                    ' after ReLoad the printer row shows that station's path.
                    Dim s As New dramelio.Catalog.Station(f.ItemID)
                    common.thisMachineSettings.RecieptStationID = s.StationID
                    Me.ReLoad()
                End If

            ElseIf rowCode = 3 Then
                Dim ctrl As CaseExpenseTypeBLK
                ' A row with no expense (its value reads "Not Set", its id 0) opens the editor for a
                ' new expense of this kind. Otherwise the stored id in theValue3 is edited.
                If CInt(rowItem.theValue3) = 0 Then
                    ctrl = New CaseExpenseTypeBLK(Catalog.CaseExpenseItemType.ServiceChanrge)
                Else
                    ctrl = New CaseExpenseTypeBLK(CInt(rowItem.theValue3))
                End If

                If ctrl.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If

            ElseIf rowCode = 4 Then
                Dim ctrl As CaseExpenseTypeBLK
                ' Same rule as the service charge: id 0 opens the editor for a new sales tax,
                ' otherwise the stored one is edited.
                If CInt(rowItem.theValue3) = 0 Then
                    ctrl = New CaseExpenseTypeBLK(Catalog.CaseExpenseItemType.SalesTax)
                Else
                    ctrl = New CaseExpenseTypeBLK(CInt(rowItem.theValue3))
                End If

                If ctrl.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If
            ElseIf rowCode = 5 Then
                Dim ctrl As CaseExpenseTypeBLK
                ' Id 0 opens the editor for a new delivery charge, otherwise the stored delivery
                ' charge is edited.
                If CInt(rowItem.theValue3) = 0 Then
                    ctrl = New CaseExpenseTypeBLK(Catalog.CaseExpenseItemType.Delivery)
                Else
                    ctrl = New CaseExpenseTypeBLK(CInt(rowItem.theValue3))
                End If

                If ctrl.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If
            ElseIf rowCode = 6 Then
                '' DISCOUNT RULE
                '' WORK AROUND If theValue3 is 0 Then threat it as "Discount Item Not Created"

                If CInt(rowItem.theValue3) = 0 Then
                    ' The first click on a missing discount creates and saves a manual,
                    ' amount-based discount for all table types, so later clicks find its id and
                    ' toggle it instead.
                    Dim disc As New Order.Expenses.CaseExpenseType
                    disc.Title = "Discount"
                    disc.ExpenseCalcFrom = Inventory.CalculationFromType.Manually
                    disc.ExpenseCalcType = dramelio.Inventory.CalculationType.Amount
                    disc.ItemType = dramelio.Catalog.CaseExpenseItemType.DiscountFrom
                    disc.TableTypes = Order.Expenses.ApplyTableType.All
                    disc.Save()
                    Me.ReLoad()
                Else
                    Dim discount As New Order.Expenses.CaseExpenseType(rowItem.theValue3)
                    ' Each click flips the base between Manually and SpecificamountAxis and saves
                    ' at once; any base other than Manually becomes Manually.
                    discount.ExpenseCalcFrom = IIf(discount.ExpenseCalcFrom = dramelio.Inventory.CalculationFromType.Manually, Inventory.CalculationFromType.SpecificamountAxis, Inventory.CalculationFromType.Manually)
                    discount.Save()
                    Me.ReLoad()
                End If
            ElseIf rowCode = -1 AndAlso CStr(rowItem.theValue2) = "Add New Charge" Then
                ' Built with no argument, the editor starts a new charge of any kind; after OK,
                ' ReLoad lists it among the extra charges.
                Dim ctrl As New CaseExpenseTypeBLK
                If ctrl.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If
            ElseIf rowCode = -1 AndAlso CStr(rowItem.theValue2) = "Add New Method" Then
                Dim sp As New POS.Controls.Admin.PaymentOptionBLK
                If sp.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If
            ElseIf rowCode > 7 Then
                '' PAYMENT CONFIG
                Dim sp As New POS.Controls.Admin.PaymentOptionBLK(CInt(rowItem.theValue3))
                ' OK from the payment option editor reloads the list so the row shows the option's
                ' updated name and type.
                If sp.ShowControlInForm("", True) = DialogResult.OK Then
                    Me.ReLoad()
                End If
            Else
                ' Errors from the file picker, the preference save or the mail host update are
                ' shown in a message box and do not leave the click handler.
                Try
                    If e.ColumnIndex > 0 Then
                        rowItem = Me.Rows(e.RowIndex).DataBoundItem
                        Dim type As Integer = rowItem.theType
                        If type = -3 Then
                            ' QuickBooks
                            Dim op As New OpenFileDialog
                            ' Only .QBW company files can be picked; the chosen path is saved as a
                            ' preference for the current company.
                            op.Filter = "QuickBooks File|*.QBW"
                            If op.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                Data.Common.PrefItem.saveValue(dramelio.Data.Common.PrefItem.PrefItemType.QuickBooksFileName, op.FileName, Common.Services.CurrentCompanyID)
                                Me.LoadQBSettings()
                            End If
                        ElseIf type = -2 Then
                            ' The keyboard entry form opens filled in with the row's label and the
                            ' current host.
                            Dim f As New UI.Forms.frmKeyboardEntry
                            f.PosLabel1.Text = rowItem.theName
                            f.PosTextBox1.Text = rowItem.theValue
                            If f.ShowDialog() = DialogResult.OK Then
                                ' The new host is passed as a SqlParameter and is not joined into
                                ' the SQL text.
                                Data.Tools.DbTools.ExecuteNonQuery("Update Pref Set MailHost=@MailHost", Common.Services.GetConnectionString, {New SqlClient.SqlParameter("MailHost", f.PosTextBox1.Text)})
                                Me.ReLoad()
                            End If
                        End If
                    End If
                Catch ex As Exception
                    UI.Forms.GAMsgBox.ShowMsgbox(ex)
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' When True, ReLoad adds the charges section.
    ''' </summary>
    Private _loadCharges As Boolean
    Property loadCharges() As Boolean
        Get
            Return _loadCharges
        End Get
        Set(ByVal value As Boolean)
            _loadCharges = value
        End Set
    End Property
    ''' <summary>
    ''' When True, ReLoad adds the payment methods section.
    ''' </summary>
    Private _loadPayment As Boolean
    Property loadPayment() As Boolean
        Get
            Return _loadPayment
        End Get
        Set(ByVal value As Boolean)
            _loadPayment = value
        End Set
    End Property
     

    ''' <summary>
    ''' When True, ReLoad adds the QuickBooks file path and mail host rows.
    ''' </summary>
    Private _LoadQB As Boolean
    Public Property LoadQB() As Boolean
        Get
            Return _LoadQB
        End Get
        Set(ByVal value As Boolean)
            _LoadQB = value
        End Set
    End Property

    ''' <summary>
    ''' Loads the first time the grid turns visible with no rows; later visibility changes leave
    ''' existing rows alone, but a load that produced no rows is tried again on each change.
    ''' </summary>
    Private Sub GASettings_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Rows.Count = 0 Then
            Me.ReLoad()
        End If
    End Sub
End Class
