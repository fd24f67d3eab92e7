<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmpCenterBlk
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmpCenterBlk))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.EmpDetail = New Dramelio.POS.Controls.Admin.EmployeeDetailReportsBlock()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnEditEmployee = New Dramelio.Controls.gButton()
        Me.btnAdjust = New Dramelio.Controls.gButton()
        Me.btnWriteCheck = New Dramelio.Controls.gButton()
        Me.tbEmps = New Dramelio.Controls.Containers.FlatTabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gvclockedin = New Dramelio.POS.UI.POSDataGrid()
        Me.ClockedInEmpsBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gvBalances = New Dramelio.POS.UI.POSDataGrid()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.gvEmps = New Dramelio.POS.UI.POSDataGrid()
        Me.AccountIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BsAllEmps = New System.Windows.Forms.BindingSource(Me.components)
        Me.bLoader = New System.ComponentModel.BackgroundWorker()
        Me.mnuEditList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuEmpRoles = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuEmps = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuGlobalCom = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuPayrollEdit = New Dramelio.POS.UI.POSStripMenuItem()
        Me.TSPAddEditPayroll = New Dramelio.POS.UI.POSStripMenuItem()
        Me.TSpProceedPayroll = New Dramelio.POS.UI.POSStripMenuItem()
        Me.ToolStripMenuItem1 = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuWriteCheck = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuViewActionLog = New Dramelio.POS.UI.POSStripMenuItem()
        Me.mnuViewTimeSheet = New Dramelio.POS.UI.POSStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tbEmps.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.gvclockedin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClockedInEmpsBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.gvBalances, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BsAllEmps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuEditList.SuspendLayout()
        Me.mnuTools.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.EmpDetail, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(451, 466)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'EmpDetail
        '
        Me.EmpDetail.BackColor = System.Drawing.Color.SlateGray
        Me.EmpDetail.dirty = False
        Me.EmpDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.EmpDetail.Employee = Nothing
        Me.EmpDetail.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.EmpDetail.ForeColor = System.Drawing.Color.Black
        Me.EmpDetail.IgnoreBackGround = False
        Me.EmpDetail.IsWaiting = True
        Me.EmpDetail.Location = New System.Drawing.Point(0, 36)
        Me.EmpDetail.Margin = New System.Windows.Forms.Padding(0)
        Me.EmpDetail.Name = "EmpDetail"
        Me.EmpDetail.ShowDelete = False
        Me.EmpDetail.ShowSaveClose = True
        Me.EmpDetail.ShowSaveNew = True
        Me.EmpDetail.Size = New System.Drawing.Size(451, 430)
        Me.EmpDetail.TabIndex = 19
        Me.EmpDetail.ThemeObjectKey = Nothing
        Me.EmpDetail.WaitingText = "Please Select Employee"
        '
        'Panel3
        '
        Me.Panel3.ContextMenuStrip = Me.mnuEditList
        Me.Panel3.Controls.Add(Me.btnEditEmployee)
        Me.Panel3.Controls.Add(Me.btnAdjust)
        Me.Panel3.Controls.Add(Me.btnWriteCheck)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(451, 36)
        Me.Panel3.TabIndex = 20
        '
        'btnEditEmployee
        '
        Me.btnEditEmployee.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnEditEmployee.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEditEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditEmployee.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditEmployee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEditEmployee.Image = CType(resources.GetObject("btnEditEmployee.Image"), System.Drawing.Image)
        Me.btnEditEmployee.Location = New System.Drawing.Point(70, 0)
        Me.btnEditEmployee.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnEditEmployee.Name = "btnEditEmployee"
        Me.btnEditEmployee.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnEditEmployee.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnEditEmployee.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnEditEmployee.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEditEmployee.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical90
        Me.btnEditEmployee.Parameters.FocusColors.BackColors = Nothing
        Me.btnEditEmployee.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEditEmployee.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnEditEmployee.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnEditEmployee.Parameters.UseCompatibletextRendering = True
        Me.btnEditEmployee.Parameters.UseMouseDownEffect = True
        Me.btnEditEmployee.RenderType = Dramelio.Controls.ButtonRenderType.Gradient
        Me.btnEditEmployee.Size = New System.Drawing.Size(126, 36)
        Me.btnEditEmployee.TabIndex = 18
        Me.btnEditEmployee.Text = "Edit Employee"
        Me.btnEditEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnEditEmployee.Visible = False
        '
        'btnAdjust
        '
        Me.btnAdjust.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnAdjust.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAdjust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdjust.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdjust.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdjust.Image = CType(resources.GetObject("btnAdjust.Image"), System.Drawing.Image)
        Me.btnAdjust.Location = New System.Drawing.Point(196, 0)
        Me.btnAdjust.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnAdjust.Name = "btnAdjust"
        Me.btnAdjust.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnAdjust.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnAdjust.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnAdjust.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdjust.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical90
        Me.btnAdjust.Parameters.FocusColors.BackColors = Nothing
        Me.btnAdjust.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAdjust.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAdjust.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnAdjust.Parameters.UseCompatibletextRendering = True
        Me.btnAdjust.Parameters.UseMouseDownEffect = True
        Me.btnAdjust.RenderType = Dramelio.Controls.ButtonRenderType.Gradient
        Me.btnAdjust.Size = New System.Drawing.Size(126, 36)
        Me.btnAdjust.TabIndex = 17
        Me.btnAdjust.Text = "Adjust Balance"
        Me.btnAdjust.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAdjust.Visible = False
        '
        'btnWriteCheck
        '
        Me.btnWriteCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnWriteCheck.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnWriteCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWriteCheck.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteCheck.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnWriteCheck.Image = CType(resources.GetObject("btnWriteCheck.Image"), System.Drawing.Image)
        Me.btnWriteCheck.Location = New System.Drawing.Point(322, 0)
        Me.btnWriteCheck.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnWriteCheck.Name = "btnWriteCheck"
        Me.btnWriteCheck.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnWriteCheck.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnWriteCheck.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnWriteCheck.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnWriteCheck.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical90
        Me.btnWriteCheck.Parameters.FocusColors.BackColors = Nothing
        Me.btnWriteCheck.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnWriteCheck.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnWriteCheck.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnWriteCheck.Parameters.UseCompatibletextRendering = True
        Me.btnWriteCheck.Parameters.UseMouseDownEffect = True
        Me.btnWriteCheck.RenderType = Dramelio.Controls.ButtonRenderType.Gradient
        Me.btnWriteCheck.Size = New System.Drawing.Size(129, 36)
        Me.btnWriteCheck.TabIndex = 16
        Me.btnWriteCheck.Text = "Write Check"
        Me.btnWriteCheck.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnWriteCheck.Visible = False
        '
        'tbEmps
        '
        Me.tbEmps.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tbEmps.Controls.Add(Me.TabPage2)
        Me.tbEmps.Controls.Add(Me.TabPage1)
        Me.tbEmps.Controls.Add(Me.TabPage3)
        Me.tbEmps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbEmps.Location = New System.Drawing.Point(0, 0)
        Me.tbEmps.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.tbEmps.myBackColor = System.Drawing.SystemColors.Control
        Me.tbEmps.Name = "tbEmps"
        Me.tbEmps.Padding = New System.Drawing.Point(6, 5)
        Me.tbEmps.SelectedIndex = 0
        Me.tbEmps.Size = New System.Drawing.Size(227, 466)
        Me.tbEmps.TabIndex = 18
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.gvclockedin)
        Me.TabPage2.Location = New System.Drawing.Point(4, 4)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(219, 433)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = " Clocked In "
        '
        'gvclockedin
        '
        Me.gvclockedin.AllowUserToAddRows = False
        Me.gvclockedin.ContextMenuStrip = Me.mnuTools
        Me.gvclockedin.AllowUserToDeleteRows = False
        Me.gvclockedin.AllowUserToResizeColumns = False
        Me.gvclockedin.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvclockedin.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvclockedin.AutoGenerateColumns = False
        Me.gvclockedin.BackgroundColor = System.Drawing.Color.White
        Me.gvclockedin.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvclockedin.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvclockedin.ColumnHeadersHeight = 30
        Me.gvclockedin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvclockedin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn1, Me.BalanceDataGridViewTextBoxColumn1})
        Me.gvclockedin.DataSource = Me.ClockedInEmpsBs
        Me.gvclockedin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvclockedin.Location = New System.Drawing.Point(0, 0)
        Me.gvclockedin.Margin = New System.Windows.Forms.Padding(0)
        Me.gvclockedin.MultiSelect = False
        Me.gvclockedin.Name = "gvclockedin"
        Me.gvclockedin.PrintingHeader = Nothing
        Me.gvclockedin.ReadOnly = True
        Me.gvclockedin.RowHeadersVisible = False
        Me.gvclockedin.RowTemplate.Height = 28
        Me.gvclockedin.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvclockedin.Size = New System.Drawing.Size(219, 433)
        Me.gvclockedin.TabIndex = 0
        Me.gvclockedin.ThemeObjectKey = Nothing
        Me.gvclockedin.VirtualMode = True
        '
        'ClockedInEmpsBs
        '
        Me.ClockedInEmpsBs.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.gvBalances)
        Me.TabPage1.Location = New System.Drawing.Point(4, 4)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(219, 433)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " Active "
        '
        'gvBalances
        '
        Me.gvBalances.AllowUserToAddRows = False
        Me.gvBalances.ContextMenuStrip = Me.mnuTools
        Me.gvBalances.AllowUserToDeleteRows = False
        Me.gvBalances.AllowUserToResizeColumns = False
        Me.gvBalances.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvBalances.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.gvBalances.AutoGenerateColumns = False
        Me.gvBalances.BackgroundColor = System.Drawing.Color.Ivory
        Me.gvBalances.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvBalances.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvBalances.ColumnHeadersHeight = 30
        Me.gvBalances.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvBalances.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.BalanceDataGridViewTextBoxColumn})
        Me.gvBalances.DataSource = Me.EmployeeBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Ivory
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvBalances.DefaultCellStyle = DataGridViewCellStyle1
        Me.gvBalances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBalances.Location = New System.Drawing.Point(0, 0)
        Me.gvBalances.Margin = New System.Windows.Forms.Padding(0)
        Me.gvBalances.MultiSelect = False
        Me.gvBalances.Name = "gvBalances"
        Me.gvBalances.PrintingHeader = Nothing
        Me.gvBalances.ReadOnly = True
        Me.gvBalances.RowHeadersVisible = False
        Me.gvBalances.RowTemplate.Height = 28
        Me.gvBalances.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvBalances.ShowUpDownArrow = True
        Me.gvBalances.Size = New System.Drawing.Size(219, 433)
        Me.gvBalances.TabIndex = 10
        Me.gvBalances.ThemeObjectKey = Nothing
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.BalanceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        Me.BalanceDataGridViewTextBoxColumn.ReadOnly = True
        Me.BalanceDataGridViewTextBoxColumn.Width = 71
        '
        'EmployeeBindingSource
        '
        Me.EmployeeBindingSource.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(229, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.gvEmps)
        Me.TabPage3.Location = New System.Drawing.Point(4, 4)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(219, 433)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "All"
        '
        'gvEmps
        '
        Me.gvEmps.AllowUserToAddRows = False
        Me.gvEmps.AllowUserToDeleteRows = False
        Me.gvEmps.AllowUserToResizeColumns = False
        Me.gvEmps.AllowUserToResizeRows = False
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmps.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.gvEmps.AutoGenerateColumns = False
        Me.gvEmps.BackgroundColor = System.Drawing.Color.White
        Me.gvEmps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvEmps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvEmps.ColumnHeadersHeight = 30
        Me.gvEmps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvEmps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AccountIDDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn2, Me.BalanceDataGridViewTextBoxColumn2})
        Me.gvEmps.DataSource = Me.BsAllEmps
        Me.gvEmps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvEmps.Location = New System.Drawing.Point(0, 0)
        Me.gvEmps.Margin = New System.Windows.Forms.Padding(0)
        Me.gvEmps.MultiSelect = False
        Me.gvEmps.Name = "gvEmps"
        Me.gvEmps.PrintingHeader = Nothing
        Me.gvEmps.ReadOnly = True
        Me.gvEmps.RowHeadersVisible = False
        Me.gvEmps.RowTemplate.Height = 28
        Me.gvEmps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvEmps.Size = New System.Drawing.Size(219, 433)
        Me.gvEmps.TabIndex = 0
        Me.gvEmps.ThemeObjectKey = Nothing
        '
        'AccountIDDataGridViewTextBoxColumn
        '
        Me.AccountIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountIDDataGridViewTextBoxColumn.DataPropertyName = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn.HeaderText = ""
        Me.AccountIDDataGridViewTextBoxColumn.Name = "AccountIDDataGridViewTextBoxColumn"
        Me.AccountIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.AccountIDDataGridViewTextBoxColumn.Width = 19
        '
        'NameDataGridViewTextBoxColumn2
        '
        Me.NameDataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn2.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn2.Name = "NameDataGridViewTextBoxColumn2"
        Me.NameDataGridViewTextBoxColumn2.ReadOnly = True
        '
        'BalanceDataGridViewTextBoxColumn2
        '
        Me.BalanceDataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BalanceDataGridViewTextBoxColumn2.DataPropertyName = "Balance"
        Me.BalanceDataGridViewTextBoxColumn2.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn2.Name = "BalanceDataGridViewTextBoxColumn2"
        Me.BalanceDataGridViewTextBoxColumn2.ReadOnly = True
        Me.BalanceDataGridViewTextBoxColumn2.Width = 71
        '
        'BsAllEmps
        '
        Me.BsAllEmps.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'mnuEditList
        '
        Me.mnuEditList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEmpRoles, Me.mnuEmps, Me.mnuGlobalCom, Me.mnuPayrollEdit})
        Me.mnuEditList.Name = "mnuTools"
        Me.mnuEditList.Size = New System.Drawing.Size(184, 108)
        '
        'mnuEmpRoles
        '
        Me.mnuEmpRoles.BackColor = System.Drawing.Color.SlateGray
        Me.mnuEmpRoles.ForeColor = System.Drawing.Color.White
        Me.mnuEmpRoles.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuEmpRoles.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuEmpRoles.Name = "mnuEmpRoles"
        Me.mnuEmpRoles.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuEmpRoles.Size = New System.Drawing.Size(185, 26)
        Me.mnuEmpRoles.Text = "Employee Roles"
        '
        'mnuEmps
        '
        Me.mnuEmps.BackColor = System.Drawing.Color.SlateGray
        Me.mnuEmps.ForeColor = System.Drawing.Color.White
        Me.mnuEmps.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuEmps.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuEmps.Name = "mnuEmps"
        Me.mnuEmps.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuEmps.Size = New System.Drawing.Size(185, 26)
        Me.mnuEmps.Text = "Employee"
        '
        'mnuGlobalCom
        '
        Me.mnuGlobalCom.BackColor = System.Drawing.Color.SlateGray
        Me.mnuGlobalCom.ForeColor = System.Drawing.Color.White
        Me.mnuGlobalCom.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuGlobalCom.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuGlobalCom.Name = "mnuGlobalCom"
        Me.mnuGlobalCom.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuGlobalCom.Size = New System.Drawing.Size(185, 26)
        Me.mnuGlobalCom.Text = "Global Commissions"
        '
        'mnuPayrollEdit
        '
        Me.mnuPayrollEdit.BackColor = System.Drawing.Color.SlateGray
        Me.mnuPayrollEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSPAddEditPayroll, Me.TSpProceedPayroll})
        Me.mnuPayrollEdit.ForeColor = System.Drawing.Color.White
        Me.mnuPayrollEdit.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuPayrollEdit.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuPayrollEdit.Name = "mnuPayrollEdit"
        Me.mnuPayrollEdit.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuPayrollEdit.Size = New System.Drawing.Size(185, 26)
        Me.mnuPayrollEdit.Text = "Payroll"
        '
        'TSPAddEditPayroll
        '
        Me.TSPAddEditPayroll.BackColor = System.Drawing.Color.SlateGray
        Me.TSPAddEditPayroll.ForeColor = System.Drawing.Color.White
        Me.TSPAddEditPayroll.HovwerBackColor = System.Drawing.Color.Empty
        Me.TSPAddEditPayroll.HowverForeColor = System.Drawing.Color.Empty
        Me.TSPAddEditPayroll.Name = "TSPAddEditPayroll"
        Me.TSPAddEditPayroll.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.TSPAddEditPayroll.Size = New System.Drawing.Size(162, 26)
        Me.TSPAddEditPayroll.Text = "Add/Edit Payroll"
        '
        'TSpProceedPayroll
        '
        Me.TSpProceedPayroll.BackColor = System.Drawing.Color.SlateGray
        Me.TSpProceedPayroll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.TSpProceedPayroll.ForeColor = System.Drawing.Color.White
        Me.TSpProceedPayroll.HovwerBackColor = System.Drawing.Color.Empty
        Me.TSpProceedPayroll.HowverForeColor = System.Drawing.Color.Empty
        Me.TSpProceedPayroll.Name = "TSpProceedPayroll"
        Me.TSpProceedPayroll.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.TSpProceedPayroll.Size = New System.Drawing.Size(162, 26)
        Me.TSpProceedPayroll.Text = "Proceed Payroll"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.BackColor = System.Drawing.Color.SlateGray
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.HovwerBackColor = System.Drawing.Color.Empty
        Me.ToolStripMenuItem1.HowverForeColor = System.Drawing.Color.Empty
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(185, 26)
        Me.ToolStripMenuItem1.Text = "ToolStripMenuItem1"
        '
        'mnuTools
        '
        Me.mnuTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWriteCheck, Me.mnuViewActionLog, Me.mnuViewTimeSheet})
        Me.mnuTools.Name = "mnuTools"
        Me.mnuTools.Size = New System.Drawing.Size(202, 82)
        '
        'mnuWriteCheck
        '
        Me.mnuWriteCheck.BackColor = System.Drawing.Color.SlateGray
        Me.mnuWriteCheck.ForeColor = System.Drawing.Color.White
        Me.mnuWriteCheck.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuWriteCheck.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuWriteCheck.Name = "mnuWriteCheck"
        Me.mnuWriteCheck.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuWriteCheck.Size = New System.Drawing.Size(203, 26)
        Me.mnuWriteCheck.Text = "Write Check"
        '
        'mnuViewActionLog
        '
        Me.mnuViewActionLog.BackColor = System.Drawing.Color.SlateGray
        Me.mnuViewActionLog.ForeColor = System.Drawing.Color.White
        Me.mnuViewActionLog.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuViewActionLog.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuViewActionLog.Name = "mnuViewActionLog"
        Me.mnuViewActionLog.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuViewActionLog.Size = New System.Drawing.Size(203, 26)
        Me.mnuViewActionLog.Text = "View Action Log"
        '
        'mnuViewTimeSheet
        '
        Me.mnuViewTimeSheet.BackColor = System.Drawing.Color.SlateGray
        Me.mnuViewTimeSheet.ForeColor = System.Drawing.Color.White
        Me.mnuViewTimeSheet.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuViewTimeSheet.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuViewTimeSheet.Name = "mnuViewTimeSheet"
        Me.mnuViewTimeSheet.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuViewTimeSheet.Size = New System.Drawing.Size(203, 26)
        Me.mnuViewTimeSheet.Text = "View Time Sheet Actvity"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tbEmps)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(682, 466)
        Me.SplitContainer1.SplitterDistance = 227
        Me.SplitContainer1.TabIndex = 2
        '
        'NameDataGridViewTextBoxColumn1
        '
        Me.NameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn1.Name = "NameDataGridViewTextBoxColumn1"
        Me.NameDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'BalanceDataGridViewTextBoxColumn1
        '
        Me.BalanceDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BalanceDataGridViewTextBoxColumn1.DataPropertyName = "Balance"
        DataGridViewCellStyle26.Format = "C2"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.BalanceDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle26
        Me.BalanceDataGridViewTextBoxColumn1.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn1.Name = "BalanceDataGridViewTextBoxColumn1"
        Me.BalanceDataGridViewTextBoxColumn1.ReadOnly = True
        Me.BalanceDataGridViewTextBoxColumn1.Width = 71
        '
        'EmpCenterBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EmpCenterBlk"
        Me.Size = New System.Drawing.Size(682, 466)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tbEmps.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.gvclockedin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClockedInEmpsBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gvBalances, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BsAllEmps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuEditList.ResumeLayout(False)
        Me.mnuTools.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gvBalances As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents bLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents EmpDetail As Dramelio.POS.Controls.Admin.EmployeeDetailReportsBlock
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnAdjust As Dramelio.Controls.gButton
    Friend WithEvents btnWriteCheck As Dramelio.Controls.gButton
    Friend WithEvents tbEmps As Dramelio.Controls.Containers.FlatTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents ClockedInEmpsBs As System.Windows.Forms.BindingSource
    Friend WithEvents gvclockedin As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mnuEditList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuEmps As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuPayrollEdit As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuWriteCheck As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuViewActionLog As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuViewTimeSheet As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuGlobalCom As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuEmpRoles As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents TSPAddEditPayroll As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents TSpProceedPayroll As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents gvEmps As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents BsAllEmps As System.Windows.Forms.BindingSource
    Friend WithEvents AccountIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnEditEmployee As Dramelio.Controls.gButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents NameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
