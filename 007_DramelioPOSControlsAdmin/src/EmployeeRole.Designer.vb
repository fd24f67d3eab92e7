<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeRole
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeRole))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkCCChargeManualy = New System.Windows.Forms.CheckBox()
        Me.chkCCVoidTxn = New System.Windows.Forms.CheckBox()
        Me.ChkEmpViewOtherChecks = New System.Windows.Forms.CheckBox()
        Me.chkCloseTablesCC = New System.Windows.Forms.CheckBox()
        Me.ChkServiceCharge = New System.Windows.Forms.CheckBox()
        Me.chkAssignEmployee = New System.Windows.Forms.CheckBox()
        Me.chkEditOtherEmployeeChecks = New System.Windows.Forms.CheckBox()
        Me.chkOpenDrawer = New System.Windows.Forms.CheckBox()
        Me.chkSplitMerge = New System.Windows.Forms.CheckBox()
        Me.ChkReopenTables = New System.Windows.Forms.CheckBox()
        Me.ChkTaxes = New System.Windows.Forms.CheckBox()
        Me.ChkDiscount = New System.Windows.Forms.CheckBox()
        Me.chkVoidItems = New System.Windows.Forms.CheckBox()
        Me.chkSaveCheck = New System.Windows.Forms.CheckBox()
        Me.ChkCreateNewCheck = New System.Windows.Forms.CheckBox()
        Me.chkViewTables = New System.Windows.Forms.CheckBox()
        Me.chkPrintCheck = New System.Windows.Forms.CheckBox()
        Me.chkCloseTablesCash = New System.Windows.Forms.CheckBox()
        Me.chkAddItems = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.OPEditExpenses = New System.Windows.Forms.CheckBox()
        Me.OPEnterExpense = New System.Windows.Forms.CheckBox()
        Me.OPExitProgram = New System.Windows.Forms.CheckBox()
        Me.OPCloseDays = New System.Windows.Forms.CheckBox()
        Me.OPViewTodayReports = New System.Windows.Forms.CheckBox()
        Me.OPViewArchivedReports = New System.Windows.Forms.CheckBox()
        Me.OPViewAccCenter = New System.Windows.Forms.CheckBox()
        Me.OPChangePref = New System.Windows.Forms.CheckBox()
        Me.OPAdminCenter = New System.Windows.Forms.CheckBox()
        Me.OPChangeSettings = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.EMViewCenter = New System.Windows.Forms.CheckBox()
        Me.XpCaption4 = New Dramelio.Controls.gLabel()
        Me.XpCaption3 = New Dramelio.Controls.gLabel()
        Me.XpCaption2 = New Dramelio.Controls.gLabel()
        Me.INVViewCenter = New System.Windows.Forms.CheckBox()
        Me.EMEmpsRoles = New System.Windows.Forms.CheckBox()
        Me.EMPAdjustBalance = New System.Windows.Forms.CheckBox()
        Me.INVRecieveItems = New System.Windows.Forms.CheckBox()
        Me.INVAdjInvItems = New System.Windows.Forms.CheckBox()
        Me.VENShowVendorsCenter = New System.Windows.Forms.CheckBox()
        Me.VENChangeSettings = New System.Windows.Forms.CheckBox()
        Me.EMPViewReports = New System.Windows.Forms.CheckBox()
        Me.EMPChangeEmployeeSettings = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvEmps = New Dramelio.POS.UI.POSDataGrid()
        Me.EmployeeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RoleObjectBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabelTextBox1 = New Dramelio.POS.Controls.LabelTextBox()
        Me.btnAssignEmployee = New Dramelio.POS.UI.POSButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RoleObjectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.54391!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.98969!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.54124!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.chkCCChargeManualy, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCCVoidTxn, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkEmpViewOtherChecks, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCloseTablesCC, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkServiceCharge, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAssignEmployee, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkEditOtherEmployeeChecks, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.chkOpenDrawer, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkSplitMerge, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkReopenTables, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkTaxes, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkDiscount, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.chkVoidItems, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkSaveCheck, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChkCreateNewCheck, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkViewTables, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkPrintCheck, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chkCloseTablesCash, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkAddItems, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(776, 268)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'chkCCChargeManualy
        '
        Me.chkCCChargeManualy.AutoSize = True
        Me.chkCCChargeManualy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCCChargeManualy.Image = CType(resources.GetObject("chkCCChargeManualy.Image"), System.Drawing.Image)
        Me.chkCCChargeManualy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCCChargeManualy.Location = New System.Drawing.Point(541, 178)
        Me.chkCCChargeManualy.Name = "chkCCChargeManualy"
        Me.chkCCChargeManualy.Size = New System.Drawing.Size(232, 29)
        Me.chkCCChargeManualy.TabIndex = 26
        Me.chkCCChargeManualy.Text = "Charge Credit Card Manualy"
        Me.chkCCChargeManualy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkCCChargeManualy.UseVisualStyleBackColor = True
        '
        'chkCCVoidTxn
        '
        Me.chkCCVoidTxn.AutoSize = True
        Me.chkCCVoidTxn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCCVoidTxn.Image = CType(resources.GetObject("chkCCVoidTxn.Image"), System.Drawing.Image)
        Me.chkCCVoidTxn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCCVoidTxn.Location = New System.Drawing.Point(541, 143)
        Me.chkCCVoidTxn.Name = "chkCCVoidTxn"
        Me.chkCCVoidTxn.Size = New System.Drawing.Size(232, 29)
        Me.chkCCVoidTxn.TabIndex = 25
        Me.chkCCVoidTxn.Text = "Void Credit Card Txn"
        Me.chkCCVoidTxn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkCCVoidTxn.UseVisualStyleBackColor = True
        '
        'ChkEmpViewOtherChecks
        '
        Me.ChkEmpViewOtherChecks.AutoSize = True
        Me.ChkEmpViewOtherChecks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkEmpViewOtherChecks.Image = CType(resources.GetObject("ChkEmpViewOtherChecks.Image"), System.Drawing.Image)
        Me.ChkEmpViewOtherChecks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkEmpViewOtherChecks.Location = New System.Drawing.Point(3, 213)
        Me.ChkEmpViewOtherChecks.Name = "ChkEmpViewOtherChecks"
        Me.ChkEmpViewOtherChecks.Size = New System.Drawing.Size(277, 29)
        Me.ChkEmpViewOtherChecks.TabIndex = 24
        Me.ChkEmpViewOtherChecks.Text = "View Other Employee Checks"
        Me.ChkEmpViewOtherChecks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkEmpViewOtherChecks.UseVisualStyleBackColor = True
        '
        'chkCloseTablesCC
        '
        Me.chkCloseTablesCC.AutoSize = True
        Me.chkCloseTablesCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCloseTablesCC.Image = CType(resources.GetObject("chkCloseTablesCC.Image"), System.Drawing.Image)
        Me.chkCloseTablesCC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCloseTablesCC.Location = New System.Drawing.Point(286, 73)
        Me.chkCloseTablesCC.Name = "chkCloseTablesCC"
        Me.chkCloseTablesCC.Size = New System.Drawing.Size(249, 29)
        Me.chkCloseTablesCC.TabIndex = 23
        Me.chkCloseTablesCC.Text = "Close Tables [Credit Card]"
        Me.chkCloseTablesCC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkCloseTablesCC.UseVisualStyleBackColor = True
        '
        'ChkServiceCharge
        '
        Me.ChkServiceCharge.AutoSize = True
        Me.ChkServiceCharge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkServiceCharge.Image = CType(resources.GetObject("ChkServiceCharge.Image"), System.Drawing.Image)
        Me.ChkServiceCharge.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkServiceCharge.Location = New System.Drawing.Point(286, 143)
        Me.ChkServiceCharge.Name = "ChkServiceCharge"
        Me.ChkServiceCharge.Size = New System.Drawing.Size(249, 29)
        Me.ChkServiceCharge.TabIndex = 22
        Me.ChkServiceCharge.Text = "Change Service Charge"
        Me.ChkServiceCharge.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkServiceCharge.UseVisualStyleBackColor = True
        '
        'chkAssignEmployee
        '
        Me.chkAssignEmployee.AutoSize = True
        Me.chkAssignEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAssignEmployee.Image = CType(resources.GetObject("chkAssignEmployee.Image"), System.Drawing.Image)
        Me.chkAssignEmployee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAssignEmployee.Location = New System.Drawing.Point(286, 178)
        Me.chkAssignEmployee.Name = "chkAssignEmployee"
        Me.chkAssignEmployee.Size = New System.Drawing.Size(249, 29)
        Me.chkAssignEmployee.TabIndex = 19
        Me.chkAssignEmployee.Text = "Change Check Employee"
        Me.chkAssignEmployee.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkAssignEmployee.UseVisualStyleBackColor = True
        '
        'chkEditOtherEmployeeChecks
        '
        Me.chkEditOtherEmployeeChecks.AutoSize = True
        Me.chkEditOtherEmployeeChecks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkEditOtherEmployeeChecks.Image = CType(resources.GetObject("chkEditOtherEmployeeChecks.Image"), System.Drawing.Image)
        Me.chkEditOtherEmployeeChecks.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkEditOtherEmployeeChecks.Location = New System.Drawing.Point(3, 178)
        Me.chkEditOtherEmployeeChecks.Name = "chkEditOtherEmployeeChecks"
        Me.chkEditOtherEmployeeChecks.Size = New System.Drawing.Size(277, 29)
        Me.chkEditOtherEmployeeChecks.TabIndex = 17
        Me.chkEditOtherEmployeeChecks.Text = "Edit Other Employee Checks"
        Me.chkEditOtherEmployeeChecks.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkEditOtherEmployeeChecks.UseVisualStyleBackColor = True
        '
        'chkOpenDrawer
        '
        Me.chkOpenDrawer.AutoSize = True
        Me.chkOpenDrawer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkOpenDrawer.Image = CType(resources.GetObject("chkOpenDrawer.Image"), System.Drawing.Image)
        Me.chkOpenDrawer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkOpenDrawer.Location = New System.Drawing.Point(3, 143)
        Me.chkOpenDrawer.Name = "chkOpenDrawer"
        Me.chkOpenDrawer.Size = New System.Drawing.Size(277, 29)
        Me.chkOpenDrawer.TabIndex = 16
        Me.chkOpenDrawer.Text = "Open Drawer"
        Me.chkOpenDrawer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkOpenDrawer.UseVisualStyleBackColor = True
        '
        'chkSplitMerge
        '
        Me.chkSplitMerge.AutoSize = True
        Me.chkSplitMerge.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSplitMerge.Image = CType(resources.GetObject("chkSplitMerge.Image"), System.Drawing.Image)
        Me.chkSplitMerge.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkSplitMerge.Location = New System.Drawing.Point(3, 108)
        Me.chkSplitMerge.Name = "chkSplitMerge"
        Me.chkSplitMerge.Size = New System.Drawing.Size(277, 29)
        Me.chkSplitMerge.TabIndex = 14
        Me.chkSplitMerge.Text = "Split And Merge Checks"
        Me.chkSplitMerge.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkSplitMerge.UseVisualStyleBackColor = True
        '
        'ChkReopenTables
        '
        Me.ChkReopenTables.AutoSize = True
        Me.ChkReopenTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkReopenTables.Image = CType(resources.GetObject("ChkReopenTables.Image"), System.Drawing.Image)
        Me.ChkReopenTables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkReopenTables.Location = New System.Drawing.Point(541, 108)
        Me.ChkReopenTables.Name = "ChkReopenTables"
        Me.ChkReopenTables.Size = New System.Drawing.Size(232, 29)
        Me.ChkReopenTables.TabIndex = 13
        Me.ChkReopenTables.Text = "Reopen Tables"
        Me.ChkReopenTables.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkReopenTables.UseVisualStyleBackColor = True
        '
        'ChkTaxes
        '
        Me.ChkTaxes.AutoSize = True
        Me.ChkTaxes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkTaxes.Image = CType(resources.GetObject("ChkTaxes.Image"), System.Drawing.Image)
        Me.ChkTaxes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkTaxes.Location = New System.Drawing.Point(541, 73)
        Me.ChkTaxes.Name = "ChkTaxes"
        Me.ChkTaxes.Size = New System.Drawing.Size(232, 29)
        Me.ChkTaxes.TabIndex = 9
        Me.ChkTaxes.Text = "Change Taxes"
        Me.ChkTaxes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkTaxes.UseVisualStyleBackColor = True
        '
        'ChkDiscount
        '
        Me.ChkDiscount.AutoSize = True
        Me.ChkDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkDiscount.Image = CType(resources.GetObject("ChkDiscount.Image"), System.Drawing.Image)
        Me.ChkDiscount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkDiscount.Location = New System.Drawing.Point(286, 108)
        Me.ChkDiscount.Name = "ChkDiscount"
        Me.ChkDiscount.Size = New System.Drawing.Size(249, 29)
        Me.ChkDiscount.TabIndex = 8
        Me.ChkDiscount.Text = "Change Discount"
        Me.ChkDiscount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkDiscount.UseVisualStyleBackColor = True
        '
        'chkVoidItems
        '
        Me.chkVoidItems.AutoSize = True
        Me.chkVoidItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkVoidItems.Image = CType(resources.GetObject("chkVoidItems.Image"), System.Drawing.Image)
        Me.chkVoidItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkVoidItems.Location = New System.Drawing.Point(541, 38)
        Me.chkVoidItems.Name = "chkVoidItems"
        Me.chkVoidItems.Size = New System.Drawing.Size(232, 29)
        Me.chkVoidItems.TabIndex = 7
        Me.chkVoidItems.Text = "Void Items"
        Me.chkVoidItems.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkVoidItems.UseVisualStyleBackColor = True
        '
        'chkSaveCheck
        '
        Me.chkSaveCheck.AutoSize = True
        Me.chkSaveCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSaveCheck.Image = CType(resources.GetObject("chkSaveCheck.Image"), System.Drawing.Image)
        Me.chkSaveCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkSaveCheck.Location = New System.Drawing.Point(3, 73)
        Me.chkSaveCheck.Name = "chkSaveCheck"
        Me.chkSaveCheck.Size = New System.Drawing.Size(277, 29)
        Me.chkSaveCheck.TabIndex = 6
        Me.chkSaveCheck.Text = "Edit Check"
        Me.chkSaveCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkSaveCheck.UseVisualStyleBackColor = True
        '
        'ChkCreateNewCheck
        '
        Me.ChkCreateNewCheck.AutoSize = True
        Me.ChkCreateNewCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkCreateNewCheck.Image = CType(resources.GetObject("ChkCreateNewCheck.Image"), System.Drawing.Image)
        Me.ChkCreateNewCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ChkCreateNewCheck.Location = New System.Drawing.Point(3, 3)
        Me.ChkCreateNewCheck.Name = "ChkCreateNewCheck"
        Me.ChkCreateNewCheck.Size = New System.Drawing.Size(277, 29)
        Me.ChkCreateNewCheck.TabIndex = 5
        Me.ChkCreateNewCheck.Text = "Create New Check"
        Me.ChkCreateNewCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ChkCreateNewCheck.UseVisualStyleBackColor = True
        '
        'chkViewTables
        '
        Me.chkViewTables.AutoSize = True
        Me.chkViewTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkViewTables.Image = CType(resources.GetObject("chkViewTables.Image"), System.Drawing.Image)
        Me.chkViewTables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkViewTables.Location = New System.Drawing.Point(3, 38)
        Me.chkViewTables.Name = "chkViewTables"
        Me.chkViewTables.Size = New System.Drawing.Size(277, 29)
        Me.chkViewTables.TabIndex = 4
        Me.chkViewTables.Text = "View Check"
        Me.chkViewTables.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkViewTables.UseVisualStyleBackColor = True
        '
        'chkPrintCheck
        '
        Me.chkPrintCheck.AutoSize = True
        Me.chkPrintCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPrintCheck.Image = CType(resources.GetObject("chkPrintCheck.Image"), System.Drawing.Image)
        Me.chkPrintCheck.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkPrintCheck.Location = New System.Drawing.Point(541, 3)
        Me.chkPrintCheck.Name = "chkPrintCheck"
        Me.chkPrintCheck.Size = New System.Drawing.Size(232, 29)
        Me.chkPrintCheck.TabIndex = 3
        Me.chkPrintCheck.Text = "Print Check"
        Me.chkPrintCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkPrintCheck.UseVisualStyleBackColor = True
        '
        'chkCloseTablesCash
        '
        Me.chkCloseTablesCash.AutoSize = True
        Me.chkCloseTablesCash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCloseTablesCash.Image = CType(resources.GetObject("chkCloseTablesCash.Image"), System.Drawing.Image)
        Me.chkCloseTablesCash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkCloseTablesCash.Location = New System.Drawing.Point(286, 38)
        Me.chkCloseTablesCash.Name = "chkCloseTablesCash"
        Me.chkCloseTablesCash.Size = New System.Drawing.Size(249, 29)
        Me.chkCloseTablesCash.TabIndex = 2
        Me.chkCloseTablesCash.Text = "Close Tables [Cash]"
        Me.chkCloseTablesCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkCloseTablesCash.UseVisualStyleBackColor = True
        '
        'chkAddItems
        '
        Me.chkAddItems.AutoSize = True
        Me.chkAddItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkAddItems.Image = CType(resources.GetObject("chkAddItems.Image"), System.Drawing.Image)
        Me.chkAddItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAddItems.Location = New System.Drawing.Point(286, 3)
        Me.chkAddItems.Name = "chkAddItems"
        Me.chkAddItems.Size = New System.Drawing.Size(249, 29)
        Me.chkAddItems.TabIndex = 18
        Me.chkAddItems.Text = "Order Items"
        Me.chkAddItems.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkAddItems.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(118, 22)
        Me.TabControl1.Location = New System.Drawing.Point(3, 30)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(790, 304)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(782, 274)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Order Functions"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(782, 274)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Operations Functions"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.02577!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.84536!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.02577!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.36082!))
        Me.TableLayoutPanel2.Controls.Add(Me.OPEditExpenses, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.OPEnterExpense, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OPExitProgram, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.OPCloseDays, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OPViewTodayReports, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.OPViewArchivedReports, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.OPViewAccCenter, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.OPChangePref, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.OPAdminCenter, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.OPChangeSettings, 2, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 11
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(776, 268)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'OPEditExpenses
        '
        Me.OPEditExpenses.AutoSize = True
        Me.OPEditExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OPEditExpenses.Image = CType(resources.GetObject("OPEditExpenses.Image"), System.Drawing.Image)
        Me.OPEditExpenses.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPEditExpenses.Location = New System.Drawing.Point(388, 108)
        Me.OPEditExpenses.Name = "OPEditExpenses"
        Me.OPEditExpenses.Size = New System.Drawing.Size(226, 29)
        Me.OPEditExpenses.TabIndex = 52
        Me.OPEditExpenses.Text = "Edit Expenses"
        Me.OPEditExpenses.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPEditExpenses.UseVisualStyleBackColor = True
        '
        'OPEnterExpense
        '
        Me.OPEnterExpense.AutoSize = True
        Me.OPEnterExpense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OPEnterExpense.Image = CType(resources.GetObject("OPEnterExpense.Image"), System.Drawing.Image)
        Me.OPEnterExpense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPEnterExpense.Location = New System.Drawing.Point(3, 3)
        Me.OPEnterExpense.Name = "OPEnterExpense"
        Me.OPEnterExpense.Size = New System.Drawing.Size(226, 23)
        Me.OPEnterExpense.TabIndex = 49
        Me.OPEnterExpense.Text = "Enter Expense"
        Me.OPEnterExpense.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPEnterExpense.UseVisualStyleBackColor = True
        '
        'OPExitProgram
        '
        Me.OPExitProgram.AutoSize = True
        Me.OPExitProgram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OPExitProgram.Image = CType(resources.GetObject("OPExitProgram.Image"), System.Drawing.Image)
        Me.OPExitProgram.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPExitProgram.Location = New System.Drawing.Point(388, 3)
        Me.OPExitProgram.Name = "OPExitProgram"
        Me.OPExitProgram.Size = New System.Drawing.Size(226, 23)
        Me.OPExitProgram.TabIndex = 48
        Me.OPExitProgram.Text = "Exit Program"
        Me.OPExitProgram.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPExitProgram.UseVisualStyleBackColor = True
        '
        'OPCloseDays
        '
        Me.OPCloseDays.AutoSize = True
        Me.OPCloseDays.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OPCloseDays.Image = CType(resources.GetObject("OPCloseDays.Image"), System.Drawing.Image)
        Me.OPCloseDays.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPCloseDays.Location = New System.Drawing.Point(3, 32)
        Me.OPCloseDays.Name = "OPCloseDays"
        Me.OPCloseDays.Size = New System.Drawing.Size(226, 35)
        Me.OPCloseDays.TabIndex = 29
        Me.OPCloseDays.Text = "Close Days"
        Me.OPCloseDays.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPCloseDays.UseVisualStyleBackColor = True
        '
        'OPViewTodayReports
        '
        Me.OPViewTodayReports.AutoSize = True
        Me.OPViewTodayReports.Image = CType(resources.GetObject("OPViewTodayReports.Image"), System.Drawing.Image)
        Me.OPViewTodayReports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPViewTodayReports.Location = New System.Drawing.Point(3, 73)
        Me.OPViewTodayReports.Name = "OPViewTodayReports"
        Me.OPViewTodayReports.Size = New System.Drawing.Size(182, 24)
        Me.OPViewTodayReports.TabIndex = 51
        Me.OPViewTodayReports.Text = "View Today Reports"
        Me.OPViewTodayReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPViewTodayReports.UseVisualStyleBackColor = True
        '
        'OPViewArchivedReports
        '
        Me.OPViewArchivedReports.AutoSize = True
        Me.OPViewArchivedReports.Image = CType(resources.GetObject("OPViewArchivedReports.Image"), System.Drawing.Image)
        Me.OPViewArchivedReports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPViewArchivedReports.Location = New System.Drawing.Point(3, 108)
        Me.OPViewArchivedReports.Name = "OPViewArchivedReports"
        Me.OPViewArchivedReports.Size = New System.Drawing.Size(192, 24)
        Me.OPViewArchivedReports.TabIndex = 44
        Me.OPViewArchivedReports.Text = "View Archive Reports"
        Me.OPViewArchivedReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPViewArchivedReports.UseVisualStyleBackColor = True
        '
        'OPViewAccCenter
        '
        Me.OPViewAccCenter.AutoSize = True
        Me.OPViewAccCenter.Image = CType(resources.GetObject("OPViewAccCenter.Image"), System.Drawing.Image)
        Me.OPViewAccCenter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPViewAccCenter.Location = New System.Drawing.Point(3, 143)
        Me.OPViewAccCenter.Name = "OPViewAccCenter"
        Me.OPViewAccCenter.Size = New System.Drawing.Size(207, 24)
        Me.OPViewAccCenter.TabIndex = 45
        Me.OPViewAccCenter.Text = "View Accounting Center"
        Me.OPViewAccCenter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPViewAccCenter.UseVisualStyleBackColor = True
        '
        'OPChangePref
        '
        Me.OPChangePref.AutoSize = True
        Me.OPChangePref.Image = CType(resources.GetObject("OPChangePref.Image"), System.Drawing.Image)
        Me.OPChangePref.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPChangePref.Location = New System.Drawing.Point(3, 178)
        Me.OPChangePref.Name = "OPChangePref"
        Me.OPChangePref.Size = New System.Drawing.Size(176, 24)
        Me.OPChangePref.TabIndex = 50
        Me.OPChangePref.Text = "Change Prefernece"
        Me.OPChangePref.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPChangePref.UseVisualStyleBackColor = True
        '
        'OPAdminCenter
        '
        Me.OPAdminCenter.AutoSize = True
        Me.OPAdminCenter.Image = CType(resources.GetObject("OPAdminCenter.Image"), System.Drawing.Image)
        Me.OPAdminCenter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPAdminCenter.Location = New System.Drawing.Point(388, 32)
        Me.OPAdminCenter.Name = "OPAdminCenter"
        Me.OPAdminCenter.Size = New System.Drawing.Size(176, 24)
        Me.OPAdminCenter.TabIndex = 42
        Me.OPAdminCenter.Text = "View Admin Center"
        Me.OPAdminCenter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPAdminCenter.UseVisualStyleBackColor = True
        '
        'OPChangeSettings
        '
        Me.OPChangeSettings.AutoSize = True
        Me.OPChangeSettings.Image = CType(resources.GetObject("OPChangeSettings.Image"), System.Drawing.Image)
        Me.OPChangeSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.OPChangeSettings.Location = New System.Drawing.Point(388, 73)
        Me.OPChangeSettings.Name = "OPChangeSettings"
        Me.OPChangeSettings.Size = New System.Drawing.Size(204, 24)
        Me.OPChangeSettings.TabIndex = 27
        Me.OPChangeSettings.Text = "Change Tables Settings"
        Me.OPChangeSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.OPChangeSettings.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(782, 274)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Adminstration "
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.EMViewCenter, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.XpCaption4, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.XpCaption3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.XpCaption2, 0, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.INVViewCenter, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.EMEmpsRoles, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.EMPAdjustBalance, 2, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.INVRecieveItems, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.INVAdjInvItems, 0, 6)
        Me.TableLayoutPanel3.Controls.Add(Me.VENShowVendorsCenter, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.VENChangeSettings, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.EMPViewReports, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.EMPChangeEmployeeSettings, 2, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 9
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(776, 268)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'EMViewCenter
        '
        Me.EMViewCenter.AutoSize = True
        Me.EMViewCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EMViewCenter.Image = CType(resources.GetObject("EMViewCenter.Image"), System.Drawing.Image)
        Me.EMViewCenter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EMViewCenter.Location = New System.Drawing.Point(261, 38)
        Me.EMViewCenter.Name = "EMViewCenter"
        Me.EMViewCenter.Size = New System.Drawing.Size(252, 29)
        Me.EMViewCenter.TabIndex = 58
        Me.EMViewCenter.Text = "View Employee Center"
        Me.EMViewCenter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EMViewCenter.UseVisualStyleBackColor = True
        '
        'XpCaption4
        '
        Me.XpCaption4.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel3.SetColumnSpan(Me.XpCaption4, 3)
        Me.XpCaption4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption4.ForeColor = System.Drawing.Color.White
        Me.XpCaption4.Location = New System.Drawing.Point(4, 108)
        Me.XpCaption4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.XpCaption4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.XpCaption4.Name = "XpCaption4"
        Me.XpCaption4.Padding = New System.Windows.Forms.Padding(0)
        Me.XpCaption4.Size = New System.Drawing.Size(768, 29)
        Me.XpCaption4.TabIndex = 54
        Me.XpCaption4.Text = "Vendors"
        Me.XpCaption4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpCaption4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'XpCaption3
        '
        Me.XpCaption3.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel3.SetColumnSpan(Me.XpCaption3, 3)
        Me.XpCaption3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption3.ForeColor = System.Drawing.Color.White
        Me.XpCaption3.Location = New System.Drawing.Point(4, 3)
        Me.XpCaption3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.XpCaption3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.XpCaption3.Name = "XpCaption3"
        Me.XpCaption3.Padding = New System.Windows.Forms.Padding(0)
        Me.XpCaption3.Size = New System.Drawing.Size(768, 29)
        Me.XpCaption3.TabIndex = 53
        Me.XpCaption3.Text = "Employees"
        Me.XpCaption3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpCaption3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'XpCaption2
        '
        Me.XpCaption2.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel3.SetColumnSpan(Me.XpCaption2, 3)
        Me.XpCaption2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption2.ForeColor = System.Drawing.Color.White
        Me.XpCaption2.Location = New System.Drawing.Point(4, 178)
        Me.XpCaption2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.XpCaption2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.XpCaption2.Name = "XpCaption2"
        Me.XpCaption2.Padding = New System.Windows.Forms.Padding(0)
        Me.XpCaption2.Size = New System.Drawing.Size(768, 29)
        Me.XpCaption2.TabIndex = 52
        Me.XpCaption2.Text = "Inventory"
        Me.XpCaption2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpCaption2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'INVViewCenter
        '
        Me.INVViewCenter.AutoSize = True
        Me.INVViewCenter.Image = CType(resources.GetObject("INVViewCenter.Image"), System.Drawing.Image)
        Me.INVViewCenter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.INVViewCenter.Location = New System.Drawing.Point(3, 213)
        Me.INVViewCenter.Name = "INVViewCenter"
        Me.INVViewCenter.Size = New System.Drawing.Size(200, 24)
        Me.INVViewCenter.TabIndex = 57
        Me.INVViewCenter.Text = "View Inventory Center"
        Me.INVViewCenter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.INVViewCenter.UseVisualStyleBackColor = True
        '
        'EMEmpsRoles
        '
        Me.EMEmpsRoles.AutoSize = True
        Me.EMEmpsRoles.Image = CType(resources.GetObject("EMEmpsRoles.Image"), System.Drawing.Image)
        Me.EMEmpsRoles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EMEmpsRoles.Location = New System.Drawing.Point(3, 38)
        Me.EMEmpsRoles.Name = "EMEmpsRoles"
        Me.EMEmpsRoles.Size = New System.Drawing.Size(214, 24)
        Me.EMEmpsRoles.TabIndex = 56
        Me.EMEmpsRoles.Text = "Change Employees Roles"
        Me.EMEmpsRoles.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EMEmpsRoles.UseVisualStyleBackColor = True
        '
        'EMPAdjustBalance
        '
        Me.EMPAdjustBalance.AutoSize = True
        Me.EMPAdjustBalance.Image = CType(resources.GetObject("EMPAdjustBalance.Image"), System.Drawing.Image)
        Me.EMPAdjustBalance.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EMPAdjustBalance.Location = New System.Drawing.Point(519, 143)
        Me.EMPAdjustBalance.Name = "EMPAdjustBalance"
        Me.EMPAdjustBalance.Size = New System.Drawing.Size(223, 24)
        Me.EMPAdjustBalance.TabIndex = 49
        Me.EMPAdjustBalance.Text = "Adjust Employees Balance"
        Me.EMPAdjustBalance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EMPAdjustBalance.UseVisualStyleBackColor = True
        '
        'INVRecieveItems
        '
        Me.INVRecieveItems.AutoSize = True
        Me.INVRecieveItems.Image = CType(resources.GetObject("INVRecieveItems.Image"), System.Drawing.Image)
        Me.INVRecieveItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.INVRecieveItems.Location = New System.Drawing.Point(261, 213)
        Me.INVRecieveItems.Name = "INVRecieveItems"
        Me.INVRecieveItems.Size = New System.Drawing.Size(213, 24)
        Me.INVRecieveItems.TabIndex = 48
        Me.INVRecieveItems.Text = "Recieve Inventory Items"
        Me.INVRecieveItems.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.INVRecieveItems.UseVisualStyleBackColor = True
        '
        'INVAdjInvItems
        '
        Me.INVAdjInvItems.AutoSize = True
        Me.INVAdjInvItems.Image = CType(resources.GetObject("INVAdjInvItems.Image"), System.Drawing.Image)
        Me.INVAdjInvItems.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.INVAdjInvItems.Location = New System.Drawing.Point(519, 213)
        Me.INVAdjInvItems.Name = "INVAdjInvItems"
        Me.INVAdjInvItems.Size = New System.Drawing.Size(203, 24)
        Me.INVAdjInvItems.TabIndex = 55
        Me.INVAdjInvItems.Text = "Adjust Inventory Items"
        Me.INVAdjInvItems.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.INVAdjInvItems.UseVisualStyleBackColor = True
        '
        'VENShowVendorsCenter
        '
        Me.VENShowVendorsCenter.AutoSize = True
        Me.VENShowVendorsCenter.Image = CType(resources.GetObject("VENShowVendorsCenter.Image"), System.Drawing.Image)
        Me.VENShowVendorsCenter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VENShowVendorsCenter.Location = New System.Drawing.Point(3, 143)
        Me.VENShowVendorsCenter.Name = "VENShowVendorsCenter"
        Me.VENShowVendorsCenter.Size = New System.Drawing.Size(189, 24)
        Me.VENShowVendorsCenter.TabIndex = 51
        Me.VENShowVendorsCenter.Text = "View Vendors Center"
        Me.VENShowVendorsCenter.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.VENShowVendorsCenter.UseVisualStyleBackColor = True
        '
        'VENChangeSettings
        '
        Me.VENChangeSettings.AutoSize = True
        Me.VENChangeSettings.Image = CType(resources.GetObject("VENChangeSettings.Image"), System.Drawing.Image)
        Me.VENChangeSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.VENChangeSettings.Location = New System.Drawing.Point(261, 143)
        Me.VENChangeSettings.Name = "VENChangeSettings"
        Me.VENChangeSettings.Size = New System.Drawing.Size(208, 24)
        Me.VENChangeSettings.TabIndex = 50
        Me.VENChangeSettings.Text = "Change Vendor Settings"
        Me.VENChangeSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.VENChangeSettings.UseVisualStyleBackColor = True
        '
        'EMPViewReports
        '
        Me.EMPViewReports.AutoSize = True
        Me.EMPViewReports.Image = CType(resources.GetObject("EMPViewReports.Image"), System.Drawing.Image)
        Me.EMPViewReports.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EMPViewReports.Location = New System.Drawing.Point(3, 73)
        Me.EMPViewReports.Name = "EMPViewReports"
        Me.EMPViewReports.Size = New System.Drawing.Size(213, 24)
        Me.EMPViewReports.TabIndex = 59
        Me.EMPViewReports.Text = "View Employees Reports"
        Me.EMPViewReports.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EMPViewReports.UseVisualStyleBackColor = True
        '
        'EMPChangeEmployeeSettings
        '
        Me.EMPChangeEmployeeSettings.AutoSize = True
        Me.EMPChangeEmployeeSettings.Image = CType(resources.GetObject("EMPChangeEmployeeSettings.Image"), System.Drawing.Image)
        Me.EMPChangeEmployeeSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.EMPChangeEmployeeSettings.Location = New System.Drawing.Point(519, 38)
        Me.EMPChangeEmployeeSettings.Name = "EMPChangeEmployeeSettings"
        Me.EMPChangeEmployeeSettings.Size = New System.Drawing.Size(232, 24)
        Me.EMPChangeEmployeeSettings.TabIndex = 60
        Me.EMPChangeEmployeeSettings.Text = "Change Employees Settings"
        Me.EMPChangeEmployeeSettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.EMPChangeEmployeeSettings.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.45024!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.54976!))
        Me.TableLayoutPanel4.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.gvEmps, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelTextBox1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnAssignEmployee, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1055, 337)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'gvEmps
        '
        Me.gvEmps.AllowUserToAddRows = False
        Me.gvEmps.AllowUserToDeleteRows = False
        Me.gvEmps.AllowUserToResizeColumns = False
        Me.gvEmps.AllowUserToResizeRows = False
        Me.gvEmps.AutoGenerateColumns = False
        Me.gvEmps.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvEmps.ColumnHeadersHeight = 25
        Me.gvEmps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvEmps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmployeeNameDataGridViewTextBoxColumn})
        Me.gvEmps.DataSource = Me.RoleObjectBindingSource
        Me.gvEmps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvEmps.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.BlueTheme
        Me.gvEmps.Location = New System.Drawing.Point(797, 28)
        Me.gvEmps.Margin = New System.Windows.Forms.Padding(1)
        Me.gvEmps.MultiSelect = False
        Me.gvEmps.Name = "gvEmps"
        Me.gvEmps.PrintingHeader = Nothing
        Me.gvEmps.ReadOnly = True
        Me.gvEmps.RowHeadersVisible = False
        Me.gvEmps.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmps.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvEmps.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvEmps.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvEmps.RowTemplate.Height = 28
        Me.gvEmps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvEmps.Size = New System.Drawing.Size(257, 308)
        Me.gvEmps.TabIndex = 2
        Me.gvEmps.ThemeObjectKey = Nothing
        '
        'EmployeeNameDataGridViewTextBoxColumn
        '
        Me.EmployeeNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EmployeeNameDataGridViewTextBoxColumn.DataPropertyName = "EmployeeName"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.EmployeeNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.EmployeeNameDataGridViewTextBoxColumn.HeaderText = "Assigned Employees"
        Me.EmployeeNameDataGridViewTextBoxColumn.Name = "EmployeeNameDataGridViewTextBoxColumn"
        Me.EmployeeNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RoleObjectBindingSource
        '
        Me.RoleObjectBindingSource.DataSource = GetType(Dramelio.Security.RoleObject)
        '
        'LabelTextBox1
        '
        Me.LabelTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTextBox1.Location = New System.Drawing.Point(1, 1)
        Me.LabelTextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.LabelTextBox1.MaxLength = 32767
        Me.LabelTextBox1.Name = "LabelTextBox1"
        Me.LabelTextBox1.OpenKeybaordOnFocus = True
        Me.LabelTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LabelTextBox1.ShowKeyBoardButton = True
        Me.LabelTextBox1.Size = New System.Drawing.Size(794, 25)
        Me.LabelTextBox1.TabIndex = 3
        Me.LabelTextBox1.Title = "Role Name:"
        Me.LabelTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'btnAssignEmployee
        '
        Me.btnAssignEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAssignEmployee.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAssignEmployee.Name = "btnAssignEmployee"
        Me.btnAssignEmployee.Text = "Assign Employee"
        '
        'EmployeeRole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EmployeeRole"
        Me.Size = New System.Drawing.Size(1055, 337)
        Me.TitleText = "Employees Role"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel4, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RoleObjectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkEditOtherEmployeeChecks As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenDrawer As System.Windows.Forms.CheckBox
    Friend WithEvents chkSplitMerge As System.Windows.Forms.CheckBox
    Friend WithEvents ChkReopenTables As System.Windows.Forms.CheckBox
    Friend WithEvents ChkTaxes As System.Windows.Forms.CheckBox
    Friend WithEvents ChkDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoidItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkSaveCheck As System.Windows.Forms.CheckBox
    Friend WithEvents ChkCreateNewCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewTables As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintCheck As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloseTablesCash As System.Windows.Forms.CheckBox
    Friend WithEvents chkAddItems As System.Windows.Forms.CheckBox
    Friend WithEvents chkAssignEmployee As System.Windows.Forms.CheckBox
    Friend WithEvents ChkServiceCharge As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OPCloseDays As System.Windows.Forms.CheckBox
    Friend WithEvents OPChangeSettings As System.Windows.Forms.CheckBox
    Friend WithEvents OPViewAccCenter As System.Windows.Forms.CheckBox
    Friend WithEvents OPViewArchivedReports As System.Windows.Forms.CheckBox
    Friend WithEvents OPAdminCenter As System.Windows.Forms.CheckBox
    Friend WithEvents OPExitProgram As System.Windows.Forms.CheckBox
    Friend WithEvents OPEnterExpense As System.Windows.Forms.CheckBox
    Friend WithEvents OPChangePref As System.Windows.Forms.CheckBox
    Friend WithEvents OPViewTodayReports As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents EMViewCenter As System.Windows.Forms.CheckBox
    Friend WithEvents XpCaption4 As Dramelio.Controls.gLabel
    Friend WithEvents XpCaption3 As Dramelio.Controls.gLabel
    Friend WithEvents XpCaption2 As Dramelio.Controls.gLabel
    Friend WithEvents INVViewCenter As System.Windows.Forms.CheckBox
    Friend WithEvents EMEmpsRoles As System.Windows.Forms.CheckBox
    Friend WithEvents EMPAdjustBalance As System.Windows.Forms.CheckBox
    Friend WithEvents INVRecieveItems As System.Windows.Forms.CheckBox
    Friend WithEvents INVAdjInvItems As System.Windows.Forms.CheckBox
    Friend WithEvents VENShowVendorsCenter As System.Windows.Forms.CheckBox
    Friend WithEvents VENChangeSettings As System.Windows.Forms.CheckBox
    Friend WithEvents EMPViewReports As System.Windows.Forms.CheckBox
    Friend WithEvents EMPChangeEmployeeSettings As System.Windows.Forms.CheckBox
    Friend WithEvents OPEditExpenses As System.Windows.Forms.CheckBox
    Friend WithEvents chkCloseTablesCC As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEmpViewOtherChecks As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvEmps As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RoleObjectBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LabelTextBox1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents btnAssignEmployee As Dramelio.POS.UI.POSButton
    Friend WithEvents chkCCChargeManualy As System.Windows.Forms.CheckBox
    Friend WithEvents chkCCVoidTxn As System.Windows.Forms.CheckBox

End Class
