<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminPayroll
    Inherits UI.Forms.frmMaster

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminPayroll))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.tbWizard = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.gvPayrollPreview = New Dramelio.POS.UI.POSDataGrid
        Me.EmployeeName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HourTotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HourRateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AdditionsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DeductionsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ComissionsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ExpenseTotal = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AdjustmentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalAmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EmployeesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PayRollsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.gvPMT = New Dramelio.POS.UI.POSDataGrid
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PaymentAmount = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PaymentMethod = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PayCheckBtnColn = New System.Windows.Forms.DataGridViewButtonColumn
        Me.CachBtnColn = New System.Windows.Forms.DataGridViewButtonColumn
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnRemoveEmployee = New Dramelio.POS.UI.POSAdminButton
        Me.btnSelBank = New Dramelio.POS.UI.POSAdminButton
        Me.btnSelCash = New Dramelio.POS.UI.POSAdminButton
        Me.lblHint = New System.Windows.Forms.Label
        Me.btnBack = New Dramelio.POS.UI.POSAdminButton
        Me.btnNext = New Dramelio.POS.UI.POSAdminButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tbWizard.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.gvPayrollPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PayRollsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.gvPMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tbWizard, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 43)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(926, 470)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'tbWizard
        '
        Me.tbWizard.Controls.Add(Me.TabPage1)
        Me.tbWizard.Controls.Add(Me.TabPage2)
        Me.tbWizard.Controls.Add(Me.TabPage3)
        Me.tbWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbWizard.ItemSize = New System.Drawing.Size(75, 30)
        Me.tbWizard.Location = New System.Drawing.Point(1, 1)
        Me.tbWizard.Margin = New System.Windows.Forms.Padding(1)
        Me.tbWizard.Name = "tbWizard"
        Me.tbWizard.SelectedIndex = 0
        Me.tbWizard.Size = New System.Drawing.Size(924, 414)
        Me.tbWizard.TabIndex = 12
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(916, 376)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Preview"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gvPayrollPreview, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 67.74194!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(910, 370)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'gvPayrollPreview
        '
        Me.gvPayrollPreview.AllowUserToAddRows = False
        Me.gvPayrollPreview.AllowUserToDeleteRows = False
        Me.gvPayrollPreview.AllowUserToResizeColumns = False
        Me.gvPayrollPreview.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvPayrollPreview.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvPayrollPreview.AutoGenerateColumns = False
        Me.gvPayrollPreview.BackgroundColor = System.Drawing.Color.White
        Me.gvPayrollPreview.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvPayrollPreview.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvPayrollPreview.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvPayrollPreview.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gvPayrollPreview.ColumnHeadersHeight = 25
        Me.gvPayrollPreview.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvPayrollPreview.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmployeeName, Me.HourTotalDataGridViewTextBoxColumn, Me.HourRateDataGridViewTextBoxColumn, Me.AdditionsDataGridViewTextBoxColumn, Me.DeductionsDataGridViewTextBoxColumn, Me.ComissionsDataGridViewTextBoxColumn, Me.AmountDataGridViewTextBoxColumn, Me.ExpenseTotal, Me.AdjustmentDataGridViewTextBoxColumn, Me.TotalAmountDataGridViewTextBoxColumn})
        Me.TableLayoutPanel2.SetColumnSpan(Me.gvPayrollPreview, 2)
        Me.gvPayrollPreview.DataSource = Me.EmployeesBindingSource
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvPayrollPreview.DefaultCellStyle = DataGridViewCellStyle3
        Me.gvPayrollPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvPayrollPreview.EnableHeadersVisualStyles = False
        Me.gvPayrollPreview.GridColor = System.Drawing.Color.LightCyan
        Me.gvPayrollPreview.IsLoadingMode = False
        Me.gvPayrollPreview.Location = New System.Drawing.Point(2, 2)
        Me.gvPayrollPreview.Margin = New System.Windows.Forms.Padding(2)
        Me.gvPayrollPreview.MultiSelect = False
        Me.gvPayrollPreview.Name = "gvPayrollPreview"
        Me.gvPayrollPreview.PrintingHeader = Nothing
        Me.gvPayrollPreview.ReadOnly = True
        Me.gvPayrollPreview.RowHeadersVisible = False
        Me.gvPayrollPreview.RowTemplate.Height = 28
        Me.gvPayrollPreview.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gvPayrollPreview.ShowUpDownArrow = False
        Me.gvPayrollPreview.Size = New System.Drawing.Size(906, 366)
        Me.gvPayrollPreview.TabIndex = 9
        Me.gvPayrollPreview.ThemeObjectKey = Nothing
        '
        'EmployeeName
        '
        Me.EmployeeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EmployeeName.DataPropertyName = "EmployeeName"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.EmployeeName.DefaultCellStyle = DataGridViewCellStyle4
        Me.EmployeeName.HeaderText = ""
        Me.EmployeeName.Name = "EmployeeName"
        Me.EmployeeName.ReadOnly = True
        Me.EmployeeName.Width = 18
        '
        'HourTotalDataGridViewTextBoxColumn
        '
        Me.HourTotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.HourTotalDataGridViewTextBoxColumn.DataPropertyName = "HourTotal"
        Me.HourTotalDataGridViewTextBoxColumn.HeaderText = "hrs."
        Me.HourTotalDataGridViewTextBoxColumn.Name = "HourTotalDataGridViewTextBoxColumn"
        Me.HourTotalDataGridViewTextBoxColumn.ReadOnly = True
        Me.HourTotalDataGridViewTextBoxColumn.Width = 55
        '
        'HourRateDataGridViewTextBoxColumn
        '
        Me.HourRateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.HourRateDataGridViewTextBoxColumn.DataPropertyName = "HourRate"
        Me.HourRateDataGridViewTextBoxColumn.HeaderText = "hr/Rate"
        Me.HourRateDataGridViewTextBoxColumn.Name = "HourRateDataGridViewTextBoxColumn"
        Me.HourRateDataGridViewTextBoxColumn.ReadOnly = True
        Me.HourRateDataGridViewTextBoxColumn.Width = 78
        '
        'AdditionsDataGridViewTextBoxColumn
        '
        Me.AdditionsDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AdditionsDataGridViewTextBoxColumn.DataPropertyName = "Additions"
        Me.AdditionsDataGridViewTextBoxColumn.HeaderText = "Add"
        Me.AdditionsDataGridViewTextBoxColumn.Name = "AdditionsDataGridViewTextBoxColumn"
        Me.AdditionsDataGridViewTextBoxColumn.ReadOnly = True
        Me.AdditionsDataGridViewTextBoxColumn.Width = 55
        '
        'DeductionsDataGridViewTextBoxColumn
        '
        Me.DeductionsDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DeductionsDataGridViewTextBoxColumn.DataPropertyName = "Deductions"
        Me.DeductionsDataGridViewTextBoxColumn.HeaderText = "Deduct"
        Me.DeductionsDataGridViewTextBoxColumn.Name = "DeductionsDataGridViewTextBoxColumn"
        Me.DeductionsDataGridViewTextBoxColumn.ReadOnly = True
        Me.DeductionsDataGridViewTextBoxColumn.Width = 75
        '
        'ComissionsDataGridViewTextBoxColumn
        '
        Me.ComissionsDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ComissionsDataGridViewTextBoxColumn.DataPropertyName = "Comissions"
        Me.ComissionsDataGridViewTextBoxColumn.HeaderText = "Com."
        Me.ComissionsDataGridViewTextBoxColumn.Name = "ComissionsDataGridViewTextBoxColumn"
        Me.ComissionsDataGridViewTextBoxColumn.ReadOnly = True
        Me.ComissionsDataGridViewTextBoxColumn.Width = 63
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.AmountDataGridViewTextBoxColumn.Width = 79
        '
        'ExpenseTotal
        '
        Me.ExpenseTotal.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExpenseTotal.DataPropertyName = "ExpenseTotal"
        Me.ExpenseTotal.HeaderText = "ExpenseTotal"
        Me.ExpenseTotal.Name = "ExpenseTotal"
        Me.ExpenseTotal.ReadOnly = True
        Me.ExpenseTotal.Width = 116
        '
        'AdjustmentDataGridViewTextBoxColumn
        '
        Me.AdjustmentDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AdjustmentDataGridViewTextBoxColumn.DataPropertyName = "Adjustment"
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Yellow
        Me.AdjustmentDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.AdjustmentDataGridViewTextBoxColumn.HeaderText = "Adj."
        Me.AdjustmentDataGridViewTextBoxColumn.Name = "AdjustmentDataGridViewTextBoxColumn"
        Me.AdjustmentDataGridViewTextBoxColumn.ReadOnly = True
        Me.AdjustmentDataGridViewTextBoxColumn.Width = 55
        '
        'TotalAmountDataGridViewTextBoxColumn
        '
        Me.TotalAmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalAmountDataGridViewTextBoxColumn.DataPropertyName = "TotalAmount"
        Me.TotalAmountDataGridViewTextBoxColumn.HeaderText = "Total"
        Me.TotalAmountDataGridViewTextBoxColumn.Name = "TotalAmountDataGridViewTextBoxColumn"
        Me.TotalAmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.TotalAmountDataGridViewTextBoxColumn.Width = 62
        '
        'EmployeesBindingSource
        '
        Me.EmployeesBindingSource.DataMember = "Employees"
        Me.EmployeesBindingSource.DataSource = Me.PayRollsBindingSource
        '
        'PayRollsBindingSource
        '
        Me.PayRollsBindingSource.DataSource = GetType(Dramelio.Financial.Payrolls.PayRollCollection)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gvPMT)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(916, 365)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Payment Method"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gvPMT
        '
        Me.gvPMT.AllowUserToAddRows = False
        Me.gvPMT.AllowUserToDeleteRows = False
        Me.gvPMT.AllowUserToResizeColumns = False
        Me.gvPMT.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvPMT.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.gvPMT.AutoGenerateColumns = False
        Me.gvPMT.BackgroundColor = System.Drawing.Color.White
        Me.gvPMT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvPMT.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvPMT.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvPMT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.gvPMT.ColumnHeadersHeight = 25
        Me.gvPMT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvPMT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn9, Me.PaymentAmount, Me.PaymentMethod, Me.PayCheckBtnColn, Me.CachBtnColn})
        Me.gvPMT.DataSource = Me.EmployeesBindingSource
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvPMT.DefaultCellStyle = DataGridViewCellStyle8
        Me.gvPMT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvPMT.EnableHeadersVisualStyles = False
        Me.gvPMT.GridColor = System.Drawing.Color.LightCyan
        Me.gvPMT.IsLoadingMode = False
        Me.gvPMT.Location = New System.Drawing.Point(0, 0)
        Me.gvPMT.Margin = New System.Windows.Forms.Padding(2)
        Me.gvPMT.MultiSelect = False
        Me.gvPMT.Name = "gvPMT"
        Me.gvPMT.PrintingHeader = Nothing
        Me.gvPMT.ReadOnly = True
        Me.gvPMT.RowHeadersVisible = False
        Me.gvPMT.RowTemplate.Height = 28
        Me.gvPMT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gvPMT.ShowUpDownArrow = False
        Me.gvPMT.Size = New System.Drawing.Size(916, 365)
        Me.gvPMT.TabIndex = 10
        Me.gvPMT.ThemeObjectKey = Nothing
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "EmployeeName"
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "TotalAmount"
        Me.DataGridViewTextBoxColumn9.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 62
        '
        'PaymentAmount
        '
        Me.PaymentAmount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PaymentAmount.DataPropertyName = "PaymentAmount"
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Yellow
        Me.PaymentAmount.DefaultCellStyle = DataGridViewCellStyle9
        Me.PaymentAmount.HeaderText = "PaymentAmount"
        Me.PaymentAmount.Name = "PaymentAmount"
        Me.PaymentAmount.ReadOnly = True
        Me.PaymentAmount.Width = 134
        '
        'PaymentMethod
        '
        Me.PaymentMethod.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PaymentMethod.DataPropertyName = "PaymentMethod"
        Me.PaymentMethod.HeaderText = "Payment Method"
        Me.PaymentMethod.Name = "PaymentMethod"
        Me.PaymentMethod.ReadOnly = True
        Me.PaymentMethod.Width = 137
        '
        'PayCheckBtnColn
        '
        Me.PayCheckBtnColn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PayCheckBtnColn.HeaderText = "Create Pay Check"
        Me.PayCheckBtnColn.Name = "PayCheckBtnColn"
        Me.PayCheckBtnColn.ReadOnly = True
        Me.PayCheckBtnColn.Text = "Create Pay Check"
        Me.PayCheckBtnColn.ToolTipText = "Create Pay Check"
        Me.PayCheckBtnColn.Width = 124
        '
        'CachBtnColn
        '
        Me.CachBtnColn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CachBtnColn.HeaderText = "Pay Cash"
        Me.CachBtnColn.Name = "CachBtnColn"
        Me.CachBtnColn.ReadOnly = True
        Me.CachBtnColn.Text = "Pay Cash"
        Me.CachBtnColn.ToolTipText = "Pay Cash"
        Me.CachBtnColn.Width = 71
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(916, 365)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Finish"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.btnRemoveEmployee)
        Me.Panel1.Controls.Add(Me.btnSelBank)
        Me.Panel1.Controls.Add(Me.btnSelCash)
        Me.Panel1.Controls.Add(Me.lblHint)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 416)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(926, 54)
        Me.Panel1.TabIndex = 11
        '
        'btnRemoveEmployee
        '
        Me.btnRemoveEmployee.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRemoveEmployee.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRemoveEmployee.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRemoveEmployee.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnRemoveEmployee.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnRemoveEmployee.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnRemoveEmployee.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnRemoveEmployee.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GelDark
        Me.btnRemoveEmployee.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmployee.FadeApperance.IsFaded = True
        Me.btnRemoveEmployee.FadeApperance.IsRounded = False
        Me.btnRemoveEmployee.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnRemoveEmployee.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemoveEmployee.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmployee.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmployee.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveEmployee.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmployee.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmployee.Image = CType(resources.GetObject("btnRemoveEmployee.Image"), System.Drawing.Image)
        Me.btnRemoveEmployee.Location = New System.Drawing.Point(561, 0)
        Me.btnRemoveEmployee.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnRemoveEmployee.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnRemoveEmployee.Name = "btnRemoveEmployee"
        Me.btnRemoveEmployee.Padding = New System.Windows.Forms.Padding(0)
        Me.btnRemoveEmployee.Size = New System.Drawing.Size(127, 54)
        Me.btnRemoveEmployee.TabIndex = 14
        Me.btnRemoveEmployee.Text = "Remove Selected"
        '
        'btnSelBank
        '
        Me.btnSelBank.BackColor = System.Drawing.Color.LightCyan
        Me.btnSelBank.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSelBank.FadeApperance.BackColor = System.Drawing.Color.LightCyan
        Me.btnSelBank.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnSelBank.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnSelBank.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSelBank.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnSelBank.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GelDark
        Me.btnSelBank.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnSelBank.FadeApperance.IsFaded = True
        Me.btnSelBank.FadeApperance.IsRounded = False
        Me.btnSelBank.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnSelBank.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelBank.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelBank.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnSelBank.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelBank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelBank.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelBank.ForeColor = System.Drawing.Color.Black
        Me.btnSelBank.Image = CType(resources.GetObject("btnSelBank.Image"), System.Drawing.Image)
        Me.btnSelBank.Location = New System.Drawing.Point(483, 0)
        Me.btnSelBank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSelBank.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnSelBank.Name = "btnSelBank"
        Me.btnSelBank.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSelBank.Size = New System.Drawing.Size(119, 54)
        Me.btnSelBank.TabIndex = 13
        Me.btnSelBank.Text = "Bank Acc:"
        '
        'btnSelCash
        '
        Me.btnSelCash.BackColor = System.Drawing.Color.LightCyan
        Me.btnSelCash.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnSelCash.FadeApperance.BackColor = System.Drawing.Color.LightCyan
        Me.btnSelCash.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnSelCash.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnSelCash.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnSelCash.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnSelCash.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GelDark
        Me.btnSelCash.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnSelCash.FadeApperance.IsFaded = True
        Me.btnSelCash.FadeApperance.IsRounded = False
        Me.btnSelCash.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnSelCash.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelCash.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelCash.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnSelCash.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelCash.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelCash.ForeColor = System.Drawing.Color.Black
        Me.btnSelCash.Image = CType(resources.GetObject("btnSelCash.Image"), System.Drawing.Image)
        Me.btnSelCash.Location = New System.Drawing.Point(392, 0)
        Me.btnSelCash.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnSelCash.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnSelCash.Name = "btnSelCash"
        Me.btnSelCash.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSelCash.Size = New System.Drawing.Size(91, 54)
        Me.btnSelCash.TabIndex = 12
        Me.btnSelCash.Text = "Cash Acc:"
        '
        'lblHint
        '
        Me.lblHint.BackColor = System.Drawing.SystemColors.Info
        Me.lblHint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblHint.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblHint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHint.Location = New System.Drawing.Point(0, 0)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(392, 54)
        Me.lblHint.TabIndex = 11
        Me.lblHint.Text = "Label1"
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.AliceBlue
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnBack.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
        Me.btnBack.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnBack.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnBack.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBack.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnBack.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GelDark
        Me.btnBack.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnBack.FadeApperance.IsFaded = True
        Me.btnBack.FadeApperance.IsRounded = False
        Me.btnBack.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnBack.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBack.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnBack.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.Black
        Me.btnBack.Image = CType(resources.GetObject("btnBack.Image"), System.Drawing.Image)
        Me.btnBack.Location = New System.Drawing.Point(688, 0)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnBack.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Padding = New System.Windows.Forms.Padding(0)
        Me.btnBack.Size = New System.Drawing.Size(119, 54)
        Me.btnBack.TabIndex = 10
        Me.btnBack.Text = "Back"
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.AliceBlue
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNext.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
        Me.btnNext.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnNext.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnNext.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnNext.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnNext.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GelDark
        Me.btnNext.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnNext.FadeApperance.IsFaded = True
        Me.btnNext.FadeApperance.IsRounded = False
        Me.btnNext.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnNext.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnNext.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnNext.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.Black
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(807, 0)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnNext.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNext.Size = New System.Drawing.Size(119, 54)
        Me.btnNext.TabIndex = 9
        Me.btnNext.Text = "Next"
        Me.btnNext.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'frmAdminPayroll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(926, 513)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Name = "frmAdminPayroll"
        Me.Text = "Payroll"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tbWizard.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.gvPayrollPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PayRollsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.gvPMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbWizard As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvPayrollPreview As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents PayRollsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents EmployeesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnNext As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnBack As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents gvPMT As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PaymentMethod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayCheckBtnColn As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents CachBtnColn As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents btnSelBank As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents btnSelCash As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents btnRemoveEmployee As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents EmployeeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HourTotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HourRateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdditionsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeductionsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComissionsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpenseTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AdjustmentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalAmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
