<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorDetailSummary
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VendorDetailSummary))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabPageSwitcher1 = New Dramelio.Controls.TabPageSwitcher
        Me.TabStripPage5 = New Dramelio.Controls.TabStripPage
        Me.tbAllTransactions = New Dramelio.Controls.TabStripPage
        Me.gvPayments = New Dramelio.POS.UI.POSDataGrid
        Me.PrintDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CheckNumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MemoDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ChecksBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabStripPage2 = New Dramelio.Controls.TabStripPage
        Me.gvBills = New Dramelio.POS.UI.POSDataGrid
        Me.BillDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BillIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MemoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DueDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DiscountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnPaidAmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DeliveryDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BillsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabStrip1 = New Dramelio.Controls.TabStrip
        Me.tbTransaction = New Dramelio.Controls.Tab
        Me.Tab4 = New Dramelio.Controls.Tab
        Me.Tab3 = New Dramelio.Controls.Tab
        Me.gvInfo = New Dramelio.POS.UI.POSDataGrid
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.theValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.theValue3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemObjectBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReporterOptions1 = New ReporterOptions
        Me.btnEditVendor = New Dramelio.POS.UI.POSAdminButton
        Me.PaymentStatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPageSwitcher1.SuspendLayout()
        Me.tbAllTransactions.SuspendLayout()
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChecksBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStripPage2.SuspendLayout()
        CType(Me.gvBills, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BillsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStrip1.SuspendLayout()
        CType(Me.gvInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 65.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gvInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ReporterOptions1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEditVendor, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 27.19298!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 72.80701!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(810, 456)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.TabPageSwitcher1)
        Me.Panel1.Controls.Add(Me.TabStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 135)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 284)
        Me.Panel1.TabIndex = 15
        '
        'TabPageSwitcher1
        '
        Me.TabPageSwitcher1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPageSwitcher1.Controls.Add(Me.TabStripPage2)
        Me.TabPageSwitcher1.Controls.Add(Me.TabStripPage5)
        Me.TabPageSwitcher1.Controls.Add(Me.tbAllTransactions)
        Me.TabPageSwitcher1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageSwitcher1.Location = New System.Drawing.Point(0, 27)
        Me.TabPageSwitcher1.Name = "TabPageSwitcher1"
        Me.TabPageSwitcher1.SelectedTabStripPage = Me.TabStripPage2
        Me.TabPageSwitcher1.Size = New System.Drawing.Size(804, 257)
        Me.TabPageSwitcher1.TabIndex = 1
        Me.TabPageSwitcher1.TabStrip = Me.TabStrip1
        Me.TabPageSwitcher1.Text = "TabPageSwitcher1"
        '
        'TabStripPage5
        '
        Me.TabStripPage5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabStripPage5.Location = New System.Drawing.Point(2, 2)
        Me.TabStripPage5.Name = "TabStripPage5"
        Me.TabStripPage5.Size = New System.Drawing.Size(800, 253)
        Me.TabStripPage5.TabIndex = 5
        '
        'tbAllTransactions
        '
        Me.tbAllTransactions.Controls.Add(Me.gvPayments)
        Me.tbAllTransactions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAllTransactions.Location = New System.Drawing.Point(2, 2)
        Me.tbAllTransactions.Name = "tbAllTransactions"
        Me.tbAllTransactions.Size = New System.Drawing.Size(800, 253)
        Me.tbAllTransactions.TabIndex = 4
        '
        'gvPayments
        '
        Me.gvPayments.AllowUserToAddRows = False
        Me.gvPayments.AllowUserToDeleteRows = False
        Me.gvPayments.AllowUserToResizeColumns = False
        Me.gvPayments.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvPayments.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvPayments.AutoGenerateColumns = False
        Me.gvPayments.BackgroundColor = System.Drawing.Color.White
        Me.gvPayments.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvPayments.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvPayments.ColumnHeadersHeight = 30
        Me.gvPayments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvPayments.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrintDateDataGridViewTextBoxColumn, Me.CheckNumDataGridViewTextBoxColumn, Me.ValueDataGridViewTextBoxColumn, Me.MemoDataGridViewTextBoxColumn1, Me.TypeDataGridViewTextBoxColumn})
        Me.gvPayments.DataSource = Me.ChecksBindingSource
        Me.gvPayments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvPayments.Location = New System.Drawing.Point(0, 0)
        Me.gvPayments.Margin = New System.Windows.Forms.Padding(0)
        Me.gvPayments.MultiSelect = False
        Me.gvPayments.Name = "gvPayments"
        Me.gvPayments.PrintingHeader = Nothing
        Me.gvPayments.ReadOnly = True
        Me.gvPayments.RowHeadersVisible = False
        Me.gvPayments.RowTemplate.Height = 28
        Me.gvPayments.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvPayments.Size = New System.Drawing.Size(800, 253)
        Me.gvPayments.TabIndex = 20
        Me.gvPayments.ThemeObjectKey = Nothing
        '
        'PrintDateDataGridViewTextBoxColumn
        '
        Me.PrintDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PrintDateDataGridViewTextBoxColumn.DataPropertyName = "PrintDate"
        Me.PrintDateDataGridViewTextBoxColumn.HeaderText = "PrintDate"
        Me.PrintDateDataGridViewTextBoxColumn.Name = "PrintDateDataGridViewTextBoxColumn"
        Me.PrintDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.PrintDateDataGridViewTextBoxColumn.Width = 91
        '
        'CheckNumDataGridViewTextBoxColumn
        '
        Me.CheckNumDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CheckNumDataGridViewTextBoxColumn.DataPropertyName = "CheckNum"
        Me.CheckNumDataGridViewTextBoxColumn.HeaderText = "CheckNum"
        Me.CheckNumDataGridViewTextBoxColumn.Name = "CheckNumDataGridViewTextBoxColumn"
        Me.CheckNumDataGridViewTextBoxColumn.ReadOnly = True
        Me.CheckNumDataGridViewTextBoxColumn.Width = 98
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        Me.ValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        Me.ValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.ValueDataGridViewTextBoxColumn.Width = 67
        '
        'MemoDataGridViewTextBoxColumn1
        '
        Me.MemoDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MemoDataGridViewTextBoxColumn1.DataPropertyName = "Memo"
        Me.MemoDataGridViewTextBoxColumn1.HeaderText = "Memo"
        Me.MemoDataGridViewTextBoxColumn1.Name = "MemoDataGridViewTextBoxColumn1"
        Me.MemoDataGridViewTextBoxColumn1.ReadOnly = True
        Me.MemoDataGridViewTextBoxColumn1.Width = 69
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TypeDataGridViewTextBoxColumn.Width = 62
        '
        'ChecksBindingSource
        '
        Me.ChecksBindingSource.DataSource = GetType(Dramelio.Financial.Checks.CheckCollection)
        '
        'TabStripPage2
        '
        Me.TabStripPage2.Controls.Add(Me.gvBills)
        Me.TabStripPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabStripPage2.Location = New System.Drawing.Point(2, 2)
        Me.TabStripPage2.Name = "TabStripPage2"
        Me.TabStripPage2.Size = New System.Drawing.Size(800, 253)
        Me.TabStripPage2.TabIndex = 3
        '
        'gvBills
        '
        Me.gvBills.AllowUserToAddRows = False
        Me.gvBills.AllowUserToDeleteRows = False
        Me.gvBills.AllowUserToResizeColumns = False
        Me.gvBills.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvBills.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.gvBills.AutoGenerateColumns = False
        Me.gvBills.BackgroundColor = System.Drawing.Color.White
        Me.gvBills.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvBills.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvBills.ColumnHeadersHeight = 30
        Me.gvBills.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvBills.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BillDateDataGridViewTextBoxColumn, Me.BillIDDataGridViewTextBoxColumn, Me.MemoDataGridViewTextBoxColumn, Me.DueDateDataGridViewTextBoxColumn, Me.DiscountDataGridViewTextBoxColumn, Me.TotalDataGridViewTextBoxColumn, Me.UnPaidAmountDataGridViewTextBoxColumn, Me.DeliveryDateDataGridViewTextBoxColumn})
        Me.gvBills.DataSource = Me.BillsBindingSource
        Me.gvBills.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBills.Location = New System.Drawing.Point(0, 0)
        Me.gvBills.Margin = New System.Windows.Forms.Padding(0)
        Me.gvBills.MultiSelect = False
        Me.gvBills.Name = "gvBills"
        Me.gvBills.PrintingHeader = Nothing
        Me.gvBills.ReadOnly = True
        Me.gvBills.RowHeadersVisible = False
        Me.gvBills.RowTemplate.Height = 28
        Me.gvBills.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvBills.Size = New System.Drawing.Size(800, 253)
        Me.gvBills.TabIndex = 21
        Me.gvBills.ThemeObjectKey = Nothing
        '
        'BillDateDataGridViewTextBoxColumn
        '
        Me.BillDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BillDateDataGridViewTextBoxColumn.DataPropertyName = "BillDate"
        Me.BillDateDataGridViewTextBoxColumn.HeaderText = "Bill Date"
        Me.BillDateDataGridViewTextBoxColumn.Name = "BillDateDataGridViewTextBoxColumn"
        Me.BillDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.BillDateDataGridViewTextBoxColumn.Width = 83
        '
        'BillIDDataGridViewTextBoxColumn
        '
        Me.BillIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BillIDDataGridViewTextBoxColumn.DataPropertyName = "BillID"
        Me.BillIDDataGridViewTextBoxColumn.HeaderText = "Bill #"
        Me.BillIDDataGridViewTextBoxColumn.Name = "BillIDDataGridViewTextBoxColumn"
        Me.BillIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.BillIDDataGridViewTextBoxColumn.Width = 63
        '
        'MemoDataGridViewTextBoxColumn
        '
        Me.MemoDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MemoDataGridViewTextBoxColumn.DataPropertyName = "Memo"
        Me.MemoDataGridViewTextBoxColumn.HeaderText = "Memo"
        Me.MemoDataGridViewTextBoxColumn.Name = "MemoDataGridViewTextBoxColumn"
        Me.MemoDataGridViewTextBoxColumn.ReadOnly = True
        Me.MemoDataGridViewTextBoxColumn.Width = 69
        '
        'DueDateDataGridViewTextBoxColumn
        '
        Me.DueDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DueDateDataGridViewTextBoxColumn.DataPropertyName = "DueDate"
        Me.DueDateDataGridViewTextBoxColumn.HeaderText = "Due Date"
        Me.DueDateDataGridViewTextBoxColumn.Name = "DueDateDataGridViewTextBoxColumn"
        Me.DueDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.DueDateDataGridViewTextBoxColumn.Width = 91
        '
        'DiscountDataGridViewTextBoxColumn
        '
        Me.DiscountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DiscountDataGridViewTextBoxColumn.DataPropertyName = "Discount"
        Me.DiscountDataGridViewTextBoxColumn.HeaderText = "Discount"
        Me.DiscountDataGridViewTextBoxColumn.Name = "DiscountDataGridViewTextBoxColumn"
        Me.DiscountDataGridViewTextBoxColumn.ReadOnly = True
        Me.DiscountDataGridViewTextBoxColumn.Width = 86
        '
        'TotalDataGridViewTextBoxColumn
        '
        Me.TotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalDataGridViewTextBoxColumn.DataPropertyName = "NetTotal"
        Me.TotalDataGridViewTextBoxColumn.HeaderText = "Total"
        Me.TotalDataGridViewTextBoxColumn.Name = "TotalDataGridViewTextBoxColumn"
        Me.TotalDataGridViewTextBoxColumn.ReadOnly = True
        Me.TotalDataGridViewTextBoxColumn.Width = 63
        '
        'UnPaidAmountDataGridViewTextBoxColumn
        '
        Me.UnPaidAmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnPaidAmountDataGridViewTextBoxColumn.DataPropertyName = "UnPaidAmount"
        Me.UnPaidAmountDataGridViewTextBoxColumn.HeaderText = "Unpaid Amount"
        Me.UnPaidAmountDataGridViewTextBoxColumn.Name = "UnPaidAmountDataGridViewTextBoxColumn"
        Me.UnPaidAmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.UnPaidAmountDataGridViewTextBoxColumn.Width = 128
        '
        'DeliveryDateDataGridViewTextBoxColumn
        '
        Me.DeliveryDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DeliveryDateDataGridViewTextBoxColumn.DataPropertyName = "DeliveryDate"
        Me.DeliveryDateDataGridViewTextBoxColumn.HeaderText = "Delivery Date"
        Me.DeliveryDateDataGridViewTextBoxColumn.Name = "DeliveryDateDataGridViewTextBoxColumn"
        Me.DeliveryDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.DeliveryDateDataGridViewTextBoxColumn.Width = 116
        '
        'BillsBindingSource
        '
        Me.BillsBindingSource.DataSource = GetType(Dramelio.Inventory.Bills)
        '
        'TabStrip1
        '
        Me.TabStrip1.EndColor = System.Drawing.Color.Empty
        Me.TabStrip1.EndHoverColor = System.Drawing.Color.Empty
        Me.TabStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbTransaction, Me.Tab4, Me.Tab3})
        Me.TabStrip1.Location = New System.Drawing.Point(0, 0)
        Me.TabStrip1.Name = "TabStrip1"
        Me.TabStrip1.SelectedTab = Me.tbTransaction
        Me.TabStrip1.Size = New System.Drawing.Size(804, 27)
        Me.TabStrip1.StartColor = System.Drawing.Color.Empty
        Me.TabStrip1.StartHoverColor = System.Drawing.Color.Empty
        Me.TabStrip1.TabIndex = 0
        Me.TabStrip1.Text = "TabStrip1"
        '
        'tbTransaction
        '
        Me.tbTransaction.Checked = True
        Me.tbTransaction.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tbTransaction.Name = "tbTransaction"
        Me.tbTransaction.Size = New System.Drawing.Size(127, 19)
        Me.tbTransaction.TabStripPage = Me.TabStripPage5
        Me.tbTransaction.Text = "All Transactions"
        '
        'Tab4
        '
        Me.Tab4.Checked = True
        Me.Tab4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Size = New System.Drawing.Size(69, 19)
        Me.Tab4.TabStripPage = Me.TabStripPage2
        Me.Tab4.Text = "Bills"
        '
        'Tab3
        '
        Me.Tab3.Checked = True
        Me.Tab3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tab3.Name = "Tab3"
        Me.Tab3.Size = New System.Drawing.Size(86, 19)
        Me.Tab3.TabStripPage = Me.tbAllTransactions
        Me.Tab3.Text = "Checks"
        '
        'gvInfo
        '
        Me.gvInfo.AllowUserToAddRows = False
        Me.gvInfo.AllowUserToDeleteRows = False
        Me.gvInfo.AllowUserToResizeColumns = False
        Me.gvInfo.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvInfo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvInfo.AutoGenerateColumns = False
        Me.gvInfo.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvInfo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.gvInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvInfo.ColumnHeadersVisible = False
        Me.gvInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn, Me.theValue2, Me.theValue3})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvInfo, 2)
        Me.gvInfo.DataSource = Me.ItemObjectBindingSource
        Me.gvInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvInfo.Location = New System.Drawing.Point(0, 0)
        Me.gvInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.gvInfo.MultiSelect = False
        Me.gvInfo.Name = "gvInfo"
        Me.gvInfo.PrintingHeader = Nothing
        Me.gvInfo.ReadOnly = True
        Me.gvInfo.RowHeadersVisible = False
        Me.gvInfo.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvInfo.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvInfo.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        Me.gvInfo.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.gvInfo.RowTemplate.Height = 30
        Me.gvInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvInfo.Size = New System.Drawing.Size(810, 107)
        Me.gvInfo.TabIndex = 19
        Me.gvInfo.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = "theName"
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn.Width = 5
        '
        'TheValueDataGridViewTextBoxColumn
        '
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        '
        'theValue2
        '
        Me.theValue2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.theValue2.DataPropertyName = "theValue2"
        Me.theValue2.HeaderText = "theValue2"
        Me.theValue2.Name = "theValue2"
        Me.theValue2.ReadOnly = True
        Me.theValue2.Width = 5
        '
        'theValue3
        '
        Me.theValue3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.theValue3.DataPropertyName = "theValue3"
        Me.theValue3.HeaderText = "theValue3"
        Me.theValue3.Name = "theValue3"
        Me.theValue3.ReadOnly = True
        '
        'ItemObjectBindingSource
        '
        Me.ItemObjectBindingSource.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'ReporterOptions1
        '
        Me.ReporterOptions1.BackColor = System.Drawing.Color.Gainsboro
        Me.ReporterOptions1.Chart = Nothing
        Me.ReporterOptions1.ChartProv = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.ReporterOptions1, 2)
        Me.ReporterOptions1.CurrentView = ReporterOptions.ReportView.List
        Me.ReporterOptions1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReporterOptions1.EndDate = New Date(2009, 2, 4, 23, 59, 59, 0)
        Me.ReporterOptions1.Grid = Nothing
        Me.ReporterOptions1.GroupDateType = Dramelio.Reminders.DateFrequentlyType.Daily
        Me.ReporterOptions1.IsDocked = True
        Me.ReporterOptions1.Location = New System.Drawing.Point(3, 110)
        Me.ReporterOptions1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.ReporterOptions1.MaxReturn = 10
        Me.ReporterOptions1.Name = "ReporterOptions1"
        Me.ReporterOptions1.ShowArchiveOption = False
        Me.ReporterOptions1.ShowChart = False
        Me.ReporterOptions1.ShowGrouping = False
        Me.ReporterOptions1.ShowInterval = True
        Me.ReporterOptions1.ShowMaxReturn = False
        Me.ReporterOptions1.ShowTodayOption = False
        Me.ReporterOptions1.Size = New System.Drawing.Size(804, 25)
        Me.ReporterOptions1.StartDate = New Date(2009, 2, 4, 0, 0, 0, 0)
        Me.ReporterOptions1.TabIndex = 20
        Me.ReporterOptions1.TableBaackColor = System.Drawing.Color.WhiteSmoke
        Me.ReporterOptions1.Type = ReporterOptions.OptionType.List
        Me.ReporterOptions1.UseButton = False
        '
        'btnEditVendor
        '
        Me.btnEditVendor.BackColor = System.Drawing.Color.LightGray
        Me.btnEditVendor.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEditVendor.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnEditVendor.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnEditVendor.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnEditVendor.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnEditVendor.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnEditVendor.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditVendor.FadeApperance.IsFaded = True
        Me.btnEditVendor.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnEditVendor.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnEditVendor.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnEditVendor.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEditVendor.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnEditVendor.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnEditVendor.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditVendor.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnEditVendor.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditVendor.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditVendor.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEditVendor.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditVendor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditVendor.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditVendor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEditVendor.Image = CType(resources.GetObject("btnEditVendor.Image"), System.Drawing.Image)
        Me.btnEditVendor.Location = New System.Drawing.Point(645, 422)
        Me.btnEditVendor.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnEditVendor.Name = "btnEditVendor"
        Me.btnEditVendor.Padding = New System.Windows.Forms.Padding(0)
        Me.btnEditVendor.Size = New System.Drawing.Size(162, 34)
        Me.btnEditVendor.TabIndex = 21
        Me.btnEditVendor.Text = "Edit Vendor"
        '
        'PaymentStatusDataGridViewTextBoxColumn
        '
        Me.PaymentStatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PaymentStatusDataGridViewTextBoxColumn.DataPropertyName = "PaymentStatus"
        Me.PaymentStatusDataGridViewTextBoxColumn.HeaderText = "PMT Status"
        Me.PaymentStatusDataGridViewTextBoxColumn.Name = "PaymentStatusDataGridViewTextBoxColumn"
        Me.PaymentStatusDataGridViewTextBoxColumn.ReadOnly = True
        '
        'VendorDetailSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "VendorDetailSummary"
        Me.Size = New System.Drawing.Size(810, 456)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPageSwitcher1.ResumeLayout(False)
        Me.tbAllTransactions.ResumeLayout(False)
        CType(Me.gvPayments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChecksBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStripPage2.ResumeLayout(False)
        CType(Me.gvBills, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BillsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStrip1.ResumeLayout(False)
        Me.TabStrip1.PerformLayout()
        CType(Me.gvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemObjectBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents BillsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ChecksBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvInfo As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents gvPayments As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents PrintDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheckNumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemoDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gvBills As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents BillDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BillIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DueDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnPaidAmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeliveryDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentStatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabPageSwitcher1 As Dramelio.Controls.TabPageSwitcher
    Friend WithEvents TabStripPage5 As Dramelio.Controls.TabStripPage
    Friend WithEvents tbAllTransactions As Dramelio.Controls.TabStripPage
    Friend WithEvents TabStripPage2 As Dramelio.Controls.TabStripPage
    Friend WithEvents TabStrip1 As Dramelio.Controls.TabStrip
    Friend WithEvents Tab4 As Dramelio.Controls.Tab
    Friend WithEvents Tab3 As Dramelio.Controls.Tab
    Friend WithEvents tbTransaction As Dramelio.Controls.Tab
    Friend WithEvents ReporterOptions1 As ReporterOptions
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents theValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents theValue3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnEditVendor As Dramelio.POS.UI.POSAdminButton

End Class
