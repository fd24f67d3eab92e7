Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDISwitcher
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDISwitcher))
        Me.tbAllControls = New System.Windows.Forms.TableLayoutPanel
        Me.btnExitAll = New Dramelio.POS.UI.POSButton
        Me.CalculatorBox1 = New Dramelio.Controls.CalculatorBox
        Me.btnDownArrow = New Dramelio.Controls.ComboButton(Me.components)
        Me.MdiSwitcherPanel1 = New Dramelio.POS.Controls.MDISwitcherPanel
        Me.btnExit = New Dramelio.POS.UI.POSButton
        Me.menuMore = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AdminReportTSP = New Dramelio.POS.UI.POSStripMenuItem
        Me.tspReports = New Dramelio.POS.UI.POSStripMenuItem
        Me.EmployeesToolStripMenuItem = New Dramelio.POS.UI.POSStripMenuItem
        Me.InventoryToolStripMenuItem = New Dramelio.POS.UI.POSStripMenuItem
        Me.VendorsToolStripMenuItem = New Dramelio.POS.UI.POSStripMenuItem
        Me.mnuAcc = New Dramelio.POS.UI.POSStripMenuItem
        Me.mnuAcc_Center = New Dramelio.POS.UI.POSStripMenuItem
        Me.mnuAcc_CCTxnLog = New Dramelio.POS.UI.POSStripMenuItem
        Me.remindersTSP = New Dramelio.POS.UI.POSStripMenuItem
        Me.MenuToolStripMenuItem = New Dramelio.POS.UI.POSStripMenuItem
        Me.PricelistManagerTSMITEM = New Dramelio.POS.UI.POSStripMenuItem
        Me.StationsToolStripMenuItem = New Dramelio.POS.UI.POSStripMenuItem
        Me.tableLayoutTSP = New Dramelio.POS.UI.POSStripMenuItem
        Me.GiftCardCenter = New Dramelio.POS.UI.POSStripMenuItem
        Me.AddressBookTSP = New Dramelio.POS.UI.POSStripMenuItem
        Me.CompanyPreferences = New Dramelio.POS.UI.POSStripMenuItem
        Me.tbAllControls.SuspendLayout()
        Me.CalculatorBox1.SuspendLayout()
        Me.menuMore.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbAllControls
        '
        Me.tbAllControls.ColumnCount = 4
        Me.tbAllControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tbAllControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAllControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tbAllControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tbAllControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tbAllControls.Controls.Add(Me.btnExitAll, 3, 0)
        Me.tbAllControls.Controls.Add(Me.CalculatorBox1, 0, 0)
        Me.tbAllControls.Controls.Add(Me.MdiSwitcherPanel1, 1, 0)
        Me.tbAllControls.Controls.Add(Me.btnExit, 2, 0)
        Me.tbAllControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAllControls.Location = New System.Drawing.Point(0, 0)
        Me.tbAllControls.Margin = New System.Windows.Forms.Padding(0)
        Me.tbAllControls.Name = "tbAllControls"
        Me.tbAllControls.RowCount = 1
        Me.tbAllControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAllControls.Size = New System.Drawing.Size(571, 37)
        Me.tbAllControls.TabIndex = 1
        '
        'btnExitAll
        '
        Me.btnExitAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExitAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExitAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExitAll.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExitAll.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnExitAll.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExitAll.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnExitAll.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnExitAll.FadeApperance.FillColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExitAll.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnExitAll.FadeApperance.IsFaded = True
        Me.btnExitAll.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnExitAll.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExitAll.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExitAll.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExitAll.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnExitAll.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExitAll.FadeApperance.RoundSize = 60
        Me.btnExitAll.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExitAll.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExitAll.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnExitAll.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnExitAll.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnExitAll.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnExitAll.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExitAll.Focusable = True
        Me.btnExitAll.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExitAll.ForeColor = System.Drawing.Color.White
        Me.btnExitAll.Location = New System.Drawing.Point(527, 0)
        Me.btnExitAll.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnExitAll.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnExitAll.Name = "btnExitAll"
        Me.btnExitAll.Padding = New System.Windows.Forms.Padding(0)
        Me.btnExitAll.Size = New System.Drawing.Size(43, 36)
        Me.btnExitAll.TabIndex = 12
        '
        'CalculatorBox1
        '
        Me.CalculatorBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CalculatorBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CalculatorBox1.Controls.Add(Me.btnDownArrow)
        Me.CalculatorBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CalculatorBox1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.CalculatorBox1.FunctionColor = System.Drawing.Color.Maroon
        Me.CalculatorBox1.FunctionForeColor = System.Drawing.Color.White
        Me.CalculatorBox1.Location = New System.Drawing.Point(1, 0)
        Me.CalculatorBox1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.CalculatorBox1.Name = "CalculatorBox1"
        Me.CalculatorBox1.PreferedHeight = 250
        Me.CalculatorBox1.PreferedWidth = 250
        Me.CalculatorBox1.ResetColor = System.Drawing.Color.LightSteelBlue
        Me.CalculatorBox1.ResetForeColor = System.Drawing.Color.Empty
        Me.CalculatorBox1.ResultBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.CalculatorBox1.ResultFont = New System.Drawing.Font("Arial Narrow", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculatorBox1.ResultForeColor = System.Drawing.Color.White
        Me.CalculatorBox1.ShowOnClick = True
        Me.CalculatorBox1.Size = New System.Drawing.Size(36, 36)
        Me.CalculatorBox1.TabIndex = 11
        Me.CalculatorBox1.Value = 0
        '
        'btnDownArrow
        '
        Me.btnDownArrow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDownArrow.BackgroundImage = CType(resources.GetObject("btnDownArrow.BackgroundImage"), System.Drawing.Image)
        Me.btnDownArrow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownArrow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDownArrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownArrow.ForeColor = System.Drawing.Color.White
        Me.btnDownArrow.Location = New System.Drawing.Point(0, 0)
        Me.btnDownArrow.MaximumSize = New System.Drawing.Size(62, 0)
        Me.btnDownArrow.Name = "btnDownArrow"
        Me.btnDownArrow.Size = New System.Drawing.Size(34, 34)
        Me.btnDownArrow.TabIndex = 1
        Me.btnDownArrow.UseVisualStyleBackColor = False
        '
        'MdiSwitcherPanel1
        '
        Me.MdiSwitcherPanel1.AutoSize = True
        Me.MdiSwitcherPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.MdiSwitcherPanel1.ButtonSize = New System.Drawing.Size(100, 0)
        Me.MdiSwitcherPanel1.Color1 = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MdiSwitcherPanel1.Color2 = System.Drawing.Color.FromArgb(CType(CType(178, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MdiSwitcherPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MdiSwitcherPanel1.GradStyle = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.MdiSwitcherPanel1.IsGradiant = True
        Me.MdiSwitcherPanel1.Location = New System.Drawing.Point(38, 0)
        Me.MdiSwitcherPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.MdiSwitcherPanel1.Name = "MdiSwitcherPanel1"
        Me.MdiSwitcherPanel1.Size = New System.Drawing.Size(443, 37)
        Me.MdiSwitcherPanel1.TabIndex = 0
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExit.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExit.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnExit.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExit.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnExit.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnExit.FadeApperance.FillColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExit.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnExit.FadeApperance.IsFaded = True
        Me.btnExit.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnExit.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExit.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnExit.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExit.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnExit.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnExit.FadeApperance.RoundSize = 60
        Me.btnExit.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnExit.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnExit.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnExit.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnExit.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Focusable = True
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(482, 0)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.btnExit.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Padding = New System.Windows.Forms.Padding(0)
        Me.btnExit.Size = New System.Drawing.Size(43, 36)
        Me.btnExit.TabIndex = 3
        '
        'menuMore
        '
        Me.menuMore.AllowMerge = False
        Me.menuMore.BackColor = System.Drawing.Color.LightSlateGray
        Me.menuMore.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.menuMore.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.menuMore.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdminReportTSP, Me.tspReports, Me.EmployeesToolStripMenuItem, Me.InventoryToolStripMenuItem, Me.VendorsToolStripMenuItem, Me.mnuAcc, Me.remindersTSP, Me.MenuToolStripMenuItem, Me.PricelistManagerTSMITEM, Me.StationsToolStripMenuItem, Me.tableLayoutTSP, Me.GiftCardCenter, Me.AddressBookTSP, Me.CompanyPreferences})
        Me.menuMore.Margin = New System.Windows.Forms.Padding(33, 0, 0, 0)
        Me.menuMore.Name = "WantToFunctions"
        Me.menuMore.Size = New System.Drawing.Size(237, 592)
        '
        'AdminReportTSP
        '
        Me.AdminReportTSP.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.AdminReportTSP.ForeColor = System.Drawing.Color.White
        Me.AdminReportTSP.HovwerBackColor = System.Drawing.Color.Empty
        Me.AdminReportTSP.HowverForeColor = System.Drawing.Color.Empty
        Me.AdminReportTSP.Image = CType(resources.GetObject("AdminReportTSP.Image"), System.Drawing.Image)
        Me.AdminReportTSP.Name = "AdminReportTSP"
        Me.AdminReportTSP.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.AdminReportTSP.Size = New System.Drawing.Size(238, 42)
        Me.AdminReportTSP.Text = "Reports Center"
        '
        'tspReports
        '
        Me.tspReports.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tspReports.ForeColor = System.Drawing.Color.White
        Me.tspReports.HovwerBackColor = System.Drawing.Color.Empty
        Me.tspReports.HowverForeColor = System.Drawing.Color.Empty
        Me.tspReports.Image = CType(resources.GetObject("tspReports.Image"), System.Drawing.Image)
        Me.tspReports.Name = "tspReports"
        Me.tspReports.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.tspReports.Size = New System.Drawing.Size(238, 42)
        Me.tspReports.Text = "Report Generator"
        '
        'EmployeesToolStripMenuItem
        '
        Me.EmployeesToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.EmployeesToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.EmployeesToolStripMenuItem.HovwerBackColor = System.Drawing.Color.Empty
        Me.EmployeesToolStripMenuItem.HowverForeColor = System.Drawing.Color.Empty
        Me.EmployeesToolStripMenuItem.Image = CType(resources.GetObject("EmployeesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EmployeesToolStripMenuItem.Name = "EmployeesToolStripMenuItem"
        Me.EmployeesToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.EmployeesToolStripMenuItem.Size = New System.Drawing.Size(238, 42)
        Me.EmployeesToolStripMenuItem.Text = "Employees"
        '
        'InventoryToolStripMenuItem
        '
        Me.InventoryToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.InventoryToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.InventoryToolStripMenuItem.HovwerBackColor = System.Drawing.Color.Empty
        Me.InventoryToolStripMenuItem.HowverForeColor = System.Drawing.Color.Empty
        Me.InventoryToolStripMenuItem.Image = CType(resources.GetObject("InventoryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.InventoryToolStripMenuItem.Size = New System.Drawing.Size(238, 42)
        Me.InventoryToolStripMenuItem.Text = "Inventory"
        '
        'VendorsToolStripMenuItem
        '
        Me.VendorsToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.VendorsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.VendorsToolStripMenuItem.HovwerBackColor = System.Drawing.Color.Empty
        Me.VendorsToolStripMenuItem.HowverForeColor = System.Drawing.Color.Empty
        Me.VendorsToolStripMenuItem.Image = CType(resources.GetObject("VendorsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VendorsToolStripMenuItem.Name = "VendorsToolStripMenuItem"
        Me.VendorsToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.VendorsToolStripMenuItem.Size = New System.Drawing.Size(238, 42)
        Me.VendorsToolStripMenuItem.Text = "Vendors"
        '
        'mnuAcc
        '
        Me.mnuAcc.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.mnuAcc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAcc_Center, Me.mnuAcc_CCTxnLog})
        Me.mnuAcc.ForeColor = System.Drawing.Color.White
        Me.mnuAcc.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuAcc.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuAcc.Image = CType(resources.GetObject("mnuAcc.Image"), System.Drawing.Image)
        Me.mnuAcc.Name = "mnuAcc"
        Me.mnuAcc.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuAcc.Size = New System.Drawing.Size(238, 42)
        Me.mnuAcc.Text = "Accounting"
        '
        'mnuAcc_Center
        '
        Me.mnuAcc_Center.BackColor = System.Drawing.Color.LightSlateGray
        Me.mnuAcc_Center.ForeColor = System.Drawing.Color.White
        Me.mnuAcc_Center.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuAcc_Center.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuAcc_Center.Name = "mnuAcc_Center"
        Me.mnuAcc_Center.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuAcc_Center.Size = New System.Drawing.Size(231, 30)
        Me.mnuAcc_Center.Text = "Accounting Center"
        '
        'mnuAcc_CCTxnLog
        '
        Me.mnuAcc_CCTxnLog.BackColor = System.Drawing.Color.LightSlateGray
        Me.mnuAcc_CCTxnLog.ForeColor = System.Drawing.Color.White
        Me.mnuAcc_CCTxnLog.HovwerBackColor = System.Drawing.Color.Empty
        Me.mnuAcc_CCTxnLog.HowverForeColor = System.Drawing.Color.Empty
        Me.mnuAcc_CCTxnLog.Name = "mnuAcc_CCTxnLog"
        Me.mnuAcc_CCTxnLog.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.mnuAcc_CCTxnLog.Size = New System.Drawing.Size(231, 30)
        Me.mnuAcc_CCTxnLog.Text = "Credit Card Txn Log"
        '
        'remindersTSP
        '
        Me.remindersTSP.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.remindersTSP.ForeColor = System.Drawing.Color.White
        Me.remindersTSP.HovwerBackColor = System.Drawing.Color.Empty
        Me.remindersTSP.HowverForeColor = System.Drawing.Color.Empty
        Me.remindersTSP.Image = CType(resources.GetObject("remindersTSP.Image"), System.Drawing.Image)
        Me.remindersTSP.Name = "remindersTSP"
        Me.remindersTSP.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.remindersTSP.Size = New System.Drawing.Size(238, 42)
        Me.remindersTSP.Text = "Reminders"
        '
        'MenuToolStripMenuItem
        '
        Me.MenuToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.MenuToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.MenuToolStripMenuItem.HovwerBackColor = System.Drawing.Color.Empty
        Me.MenuToolStripMenuItem.HowverForeColor = System.Drawing.Color.Empty
        Me.MenuToolStripMenuItem.Image = CType(resources.GetObject("MenuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MenuToolStripMenuItem.Name = "MenuToolStripMenuItem"
        Me.MenuToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.MenuToolStripMenuItem.Size = New System.Drawing.Size(238, 42)
        Me.MenuToolStripMenuItem.Text = "Menu Catalog"
        '
        'PricelistManagerTSMITEM
        '
        Me.PricelistManagerTSMITEM.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.PricelistManagerTSMITEM.ForeColor = System.Drawing.Color.White
        Me.PricelistManagerTSMITEM.HovwerBackColor = System.Drawing.Color.Empty
        Me.PricelistManagerTSMITEM.HowverForeColor = System.Drawing.Color.Empty
        Me.PricelistManagerTSMITEM.Image = CType(resources.GetObject("PricelistManagerTSMITEM.Image"), System.Drawing.Image)
        Me.PricelistManagerTSMITEM.Name = "PricelistManagerTSMITEM"
        Me.PricelistManagerTSMITEM.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.PricelistManagerTSMITEM.Size = New System.Drawing.Size(238, 42)
        Me.PricelistManagerTSMITEM.Text = "Price List Manager"
        '
        'StationsToolStripMenuItem
        '
        Me.StationsToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.StationsToolStripMenuItem.ForeColor = System.Drawing.Color.White
        Me.StationsToolStripMenuItem.HovwerBackColor = System.Drawing.Color.Empty
        Me.StationsToolStripMenuItem.HowverForeColor = System.Drawing.Color.Empty
        Me.StationsToolStripMenuItem.Image = CType(resources.GetObject("StationsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StationsToolStripMenuItem.Name = "StationsToolStripMenuItem"
        Me.StationsToolStripMenuItem.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.StationsToolStripMenuItem.Size = New System.Drawing.Size(238, 42)
        Me.StationsToolStripMenuItem.Text = "Stations"
        '
        'tableLayoutTSP
        '
        Me.tableLayoutTSP.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tableLayoutTSP.ForeColor = System.Drawing.Color.White
        Me.tableLayoutTSP.HovwerBackColor = System.Drawing.Color.Empty
        Me.tableLayoutTSP.HowverForeColor = System.Drawing.Color.Empty
        Me.tableLayoutTSP.Image = CType(resources.GetObject("tableLayoutTSP.Image"), System.Drawing.Image)
        Me.tableLayoutTSP.Name = "tableLayoutTSP"
        Me.tableLayoutTSP.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.tableLayoutTSP.Size = New System.Drawing.Size(238, 42)
        Me.tableLayoutTSP.Text = "Table Layout"
        '
        'GiftCardCenter
        '
        Me.GiftCardCenter.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GiftCardCenter.ForeColor = System.Drawing.Color.White
        Me.GiftCardCenter.HovwerBackColor = System.Drawing.Color.Empty
        Me.GiftCardCenter.HowverForeColor = System.Drawing.Color.Empty
        Me.GiftCardCenter.Image = CType(resources.GetObject("GiftCardCenter.Image"), System.Drawing.Image)
        Me.GiftCardCenter.Name = "GiftCardCenter"
        Me.GiftCardCenter.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.GiftCardCenter.Size = New System.Drawing.Size(238, 42)
        Me.GiftCardCenter.Text = "Gift Card"
        '
        'AddressBookTSP
        '
        Me.AddressBookTSP.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.AddressBookTSP.ForeColor = System.Drawing.Color.White
        Me.AddressBookTSP.HovwerBackColor = System.Drawing.Color.Empty
        Me.AddressBookTSP.HowverForeColor = System.Drawing.Color.Empty
        Me.AddressBookTSP.Image = CType(resources.GetObject("AddressBookTSP.Image"), System.Drawing.Image)
        Me.AddressBookTSP.Name = "AddressBookTSP"
        Me.AddressBookTSP.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.AddressBookTSP.Size = New System.Drawing.Size(238, 42)
        Me.AddressBookTSP.Text = "Address Book"
        '
        'CompanyPreferences
        '
        Me.CompanyPreferences.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.CompanyPreferences.ForeColor = System.Drawing.Color.White
        Me.CompanyPreferences.HovwerBackColor = System.Drawing.Color.Empty
        Me.CompanyPreferences.HowverForeColor = System.Drawing.Color.Empty
        Me.CompanyPreferences.Name = "CompanyPreferences"
        Me.CompanyPreferences.Padding = New System.Windows.Forms.Padding(1, 5, 1, 1)
        Me.CompanyPreferences.Size = New System.Drawing.Size(238, 42)
        Me.CompanyPreferences.Text = "Preference"
        '
        'MDISwitcher
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(75, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.Controls.Add(Me.tbAllControls)
        Me.Name = "MDISwitcher"
        Me.Size = New System.Drawing.Size(571, 37)
        Me.tbAllControls.ResumeLayout(False)
        Me.tbAllControls.PerformLayout()
        Me.CalculatorBox1.ResumeLayout(False)
        Me.CalculatorBox1.PerformLayout()
        Me.menuMore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MdiSwitcherPanel1 As Dramelio.POS.Controls.MDISwitcherPanel
    Friend WithEvents tbAllControls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnExit As Dramelio.POS.UI.POSButton
    Friend WithEvents CalculatorBox1 As Dramelio.Controls.CalculatorBox
    Friend WithEvents btnDownArrow As Dramelio.Controls.ComboButton
    Public WithEvents menuMore As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AdminReportTSP As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents tspReports As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents EmployeesToolStripMenuItem As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents VendorsToolStripMenuItem As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuAcc As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuAcc_Center As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents mnuAcc_CCTxnLog As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents remindersTSP As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents MenuToolStripMenuItem As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents PricelistManagerTSMITEM As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents StationsToolStripMenuItem As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents tableLayoutTSP As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents GiftCardCenter As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents AddressBookTSP As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents CompanyPreferences As Dramelio.POS.UI.POSStripMenuItem
    Friend WithEvents btnExitAll As Dramelio.POS.UI.POSButton

End Class
