<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WarehouseDetail
    Inherits BaseAdminControl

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WarehouseDetail))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvInfo = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.infoBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnEdit = New Dramelio.POS.UI.POSAdminButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabPageSwitcher1 = New Dramelio.Controls.TabPageSwitcher()
        Me.TabStripPage2 = New Dramelio.Controls.TabStripPage()
        Me.gvItems = New Dramelio.POS.UI.POSDataGrid()
        Me.TabStripPage1 = New Dramelio.Controls.TabStripPage()
        Me.gvSales = New Dramelio.POS.UI.POSDataGrid()
        Me.ItemNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesQtyDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsSalesBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage2 = New Dramelio.Controls.TabStripPage()
        Me.gvImports = New Dramelio.POS.UI.POSDataGrid()
        Me.ItemNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportedQtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsImportBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabStripPage3 = New Dramelio.Controls.TabStripPage()
        Me.gvAnalisis = New Dramelio.POS.UI.POSDataGrid()
        Me.TabStrip1 = New Dramelio.Controls.TabStrip()
        Me.Tab4 = New Dramelio.Controls.Tab()
        Me.Tab1 = New Dramelio.Controls.Tab()
        Me.Tab2 = New Dramelio.Controls.Tab()
        Me.ItemStatusBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.infoBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabPageSwitcher1.SuspendLayout()
        Me.TabStripPage2.SuspendLayout()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStripPage1.SuspendLayout()
        CType(Me.gvSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsSalesBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.gvImports, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsImportBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStripPage3.SuspendLayout()
        CType(Me.gvAnalisis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabStrip1.SuspendLayout()
        CType(Me.ItemStatusBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 99.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnEdit, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(763, 365)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'gvInfo
        '
        Me.gvInfo.AllowUserToAddRows = False
        Me.gvInfo.AllowUserToDeleteRows = False
        Me.gvInfo.AllowUserToResizeColumns = False
        Me.gvInfo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvInfo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvInfo.AutoGenerateColumns = False
        Me.gvInfo.BackgroundColor = System.Drawing.Color.White
        Me.gvInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvInfo.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.gvInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvInfo.ColumnHeadersVisible = False
        Me.gvInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn})
        Me.gvInfo.DataSource = Me.infoBS
        Me.gvInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvInfo.IsLoadingMode = False
        Me.gvInfo.Location = New System.Drawing.Point(2, 3)
        Me.gvInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvInfo.MultiSelect = False
        Me.gvInfo.Name = "gvInfo"
        Me.gvInfo.PrintingHeader = Nothing
        Me.gvInfo.ReadOnly = True
        Me.gvInfo.RowHeadersVisible = False
        Me.gvInfo.RowTemplate.Height = 33
        Me.gvInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvInfo.ShowUpDownArrow = False
        Me.gvInfo.Size = New System.Drawing.Size(3, 327)
        Me.gvInfo.TabIndex = 18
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
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn.Width = 5
        '
        'infoBS
        '
        Me.infoBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.LightGray
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnEdit.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnEdit.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnEdit.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnEdit.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnEdit.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnEdit.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.ThreeColor
        Me.btnEdit.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnEdit.FadeApperance.IsFaded = True
        Me.btnEdit.FadeApperance.IsRounded = False
        Me.btnEdit.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnEdit.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnEdit.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ForeColor = System.Drawing.Color.Black
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(604, 333)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnEdit.MinimumSize = New System.Drawing.Size(56, 0)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Padding = New System.Windows.Forms.Padding(0)
        Me.btnEdit.Size = New System.Drawing.Size(157, 32)
        Me.btnEdit.TabIndex = 17
        Me.btnEdit.Text = "Edit Warehouse"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabPageSwitcher1)
        Me.Panel1.Controls.Add(Me.TabStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(9, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(752, 327)
        Me.Panel1.TabIndex = 15
        '
        'TabPageSwitcher1
        '
        Me.TabPageSwitcher1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TabPageSwitcher1.Controls.Add(Me.TabStripPage2)
        Me.TabPageSwitcher1.Controls.Add(Me.TabStripPage1)
        Me.TabPageSwitcher1.Controls.Add(Me.TabPage2)
        Me.TabPageSwitcher1.Controls.Add(Me.TabStripPage3)
        Me.TabPageSwitcher1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPageSwitcher1.Location = New System.Drawing.Point(0, 27)
        Me.TabPageSwitcher1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPageSwitcher1.Name = "TabPageSwitcher1"
        Me.TabPageSwitcher1.SelectedTabStripPage = Me.TabStripPage2
        Me.TabPageSwitcher1.Size = New System.Drawing.Size(752, 300)
        Me.TabPageSwitcher1.TabIndex = 1
        Me.TabPageSwitcher1.TabStrip = Me.TabStrip1
        Me.TabPageSwitcher1.Text = "TabPageSwitcher1"
        '
        'TabStripPage2
        '
        Me.TabStripPage2.Controls.Add(Me.gvItems)
        Me.TabStripPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabStripPage2.Location = New System.Drawing.Point(2, 2)
        Me.TabStripPage2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabStripPage2.Name = "TabStripPage2"
        Me.TabStripPage2.Size = New System.Drawing.Size(748, 296)
        Me.TabStripPage2.TabIndex = 3
        '
        'gvItems
        '
        Me.gvItems.AllowUserToAddRows = False
        Me.gvItems.AllowUserToDeleteRows = False
        Me.gvItems.AllowUserToResizeColumns = False
        Me.gvItems.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.gvItems.BackgroundColor = System.Drawing.Color.White
        Me.gvItems.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvItems.ColumnHeadersHeight = 30
        Me.gvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[DisableResizing]
        Me.gvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvItems.IsLoadingMode = False
        Me.gvItems.Location = New System.Drawing.Point(0, 0)
        Me.gvItems.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvItems.MultiSelect = False
        Me.gvItems.Name = "gvItems"
        Me.gvItems.PrintingHeader = Nothing
        Me.gvItems.ReadOnly = True
        Me.gvItems.RowHeadersVisible = False
        Me.gvItems.RowTemplate.Height = 28
        Me.gvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvItems.ShowUpDownArrow = False
        Me.gvItems.Size = New System.Drawing.Size(748, 296)
        Me.gvItems.TabIndex = 0
        Me.gvItems.ThemeObjectKey = Nothing
        '
        'TabStripPage1
        '
        Me.TabStripPage1.Controls.Add(Me.gvSales)
        Me.TabStripPage1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabStripPage1.Location = New System.Drawing.Point(2, 2)
        Me.TabStripPage1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabStripPage1.Name = "TabStripPage1"
        Me.TabStripPage1.Size = New System.Drawing.Size(748, 296)
        Me.TabStripPage1.TabIndex = 0
        '
        'gvSales
        '
        Me.gvSales.AllowUserToAddRows = False
        Me.gvSales.AllowUserToDeleteRows = False
        Me.gvSales.AllowUserToResizeColumns = False
        Me.gvSales.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvSales.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvSales.AutoGenerateColumns = False
        Me.gvSales.BackgroundColor = System.Drawing.Color.White
        Me.gvSales.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvSales.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvSales.ColumnHeadersHeight = 30
        Me.gvSales.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[DisableResizing]
        Me.gvSales.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNameDataGridViewTextBoxColumn1, Me.SalesQtyDataGridViewTextBoxColumn1})
        Me.gvSales.DataSource = Me.ItemsSalesBS
        Me.gvSales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvSales.IsLoadingMode = False
        Me.gvSales.Location = New System.Drawing.Point(0, 0)
        Me.gvSales.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvSales.MultiSelect = False
        Me.gvSales.Name = "gvSales"
        Me.gvSales.PrintingHeader = Nothing
        Me.gvSales.ReadOnly = True
        Me.gvSales.RowHeadersVisible = False
        Me.gvSales.RowTemplate.Height = 28
        Me.gvSales.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvSales.ShowUpDownArrow = False
        Me.gvSales.Size = New System.Drawing.Size(748, 296)
        Me.gvSales.TabIndex = 12
        Me.gvSales.ThemeObjectKey = Nothing
        '
        'ItemNameDataGridViewTextBoxColumn1
        '
        Me.ItemNameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemNameDataGridViewTextBoxColumn1.DataPropertyName = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn1.HeaderText = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn1.Name = "ItemNameDataGridViewTextBoxColumn1"
        Me.ItemNameDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'SalesQtyDataGridViewTextBoxColumn1
        '
        Me.SalesQtyDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SalesQtyDataGridViewTextBoxColumn1.DataPropertyName = "SalesQty"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalesQtyDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.SalesQtyDataGridViewTextBoxColumn1.HeaderText = "SalesQty"
        Me.SalesQtyDataGridViewTextBoxColumn1.Name = "SalesQtyDataGridViewTextBoxColumn1"
        Me.SalesQtyDataGridViewTextBoxColumn1.ReadOnly = True
        Me.SalesQtyDataGridViewTextBoxColumn1.Width = 74
        '
        'ItemsSalesBS
        '
        Me.ItemsSalesBS.DataSource = GetType(Dramelio.Reports.ItemAnalysisItem)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gvImports)
        Me.TabPage2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPage2.Location = New System.Drawing.Point(2, 2)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(748, 296)
        Me.TabPage2.TabIndex = 1
        '
        'gvImports
        '
        Me.gvImports.AllowUserToAddRows = False
        Me.gvImports.AllowUserToDeleteRows = False
        Me.gvImports.AllowUserToResizeColumns = False
        Me.gvImports.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvImports.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.gvImports.AutoGenerateColumns = False
        Me.gvImports.BackgroundColor = System.Drawing.Color.White
        Me.gvImports.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvImports.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvImports.ColumnHeadersHeight = 30
        Me.gvImports.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.[DisableResizing]
        Me.gvImports.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemNameDataGridViewTextBoxColumn, Me.ImportedQtyDataGridViewTextBoxColumn})
        Me.gvImports.DataSource = Me.ItemsImportBS
        Me.gvImports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvImports.IsLoadingMode = False
        Me.gvImports.Location = New System.Drawing.Point(0, 0)
        Me.gvImports.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvImports.MultiSelect = False
        Me.gvImports.Name = "gvImports"
        Me.gvImports.PrintingHeader = Nothing
        Me.gvImports.ReadOnly = True
        Me.gvImports.RowHeadersVisible = False
        Me.gvImports.RowTemplate.Height = 28
        Me.gvImports.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvImports.ShowUpDownArrow = False
        Me.gvImports.Size = New System.Drawing.Size(748, 296)
        Me.gvImports.TabIndex = 13
        Me.gvImports.ThemeObjectKey = Nothing
        '
        'ItemNameDataGridViewTextBoxColumn
        '
        Me.ItemNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ItemNameDataGridViewTextBoxColumn.DataPropertyName = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn.HeaderText = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn.Name = "ItemNameDataGridViewTextBoxColumn"
        Me.ItemNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ImportedQtyDataGridViewTextBoxColumn
        '
        Me.ImportedQtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImportedQtyDataGridViewTextBoxColumn.DataPropertyName = "ImportedQty"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ImportedQtyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.ImportedQtyDataGridViewTextBoxColumn.HeaderText = "ImportedQty"
        Me.ImportedQtyDataGridViewTextBoxColumn.Name = "ImportedQtyDataGridViewTextBoxColumn"
        Me.ImportedQtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.ImportedQtyDataGridViewTextBoxColumn.Width = 89
        '
        'ItemsImportBS
        '
        Me.ItemsImportBS.DataSource = GetType(Dramelio.Reports.ItemAnalysisItem)
        '
        'TabStripPage3
        '
        Me.TabStripPage3.Controls.Add(Me.gvAnalisis)
        Me.TabStripPage3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabStripPage3.Location = New System.Drawing.Point(2, 2)
        Me.TabStripPage3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TabStripPage3.Name = "TabStripPage3"
        Me.TabStripPage3.Size = New System.Drawing.Size(748, 296)
        Me.TabStripPage3.TabIndex = 2
        '
        'gvAnalisis
        '
        Me.gvAnalisis.AllowUserToAddRows = False
        Me.gvAnalisis.AllowUserToDeleteRows = False
        Me.gvAnalisis.AllowUserToResizeColumns = False
        Me.gvAnalisis.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvAnalisis.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.gvAnalisis.BackgroundColor = System.Drawing.Color.White
        Me.gvAnalisis.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvAnalisis.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvAnalisis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvAnalisis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAnalisis.IsLoadingMode = False
        Me.gvAnalisis.Location = New System.Drawing.Point(0, 0)
        Me.gvAnalisis.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvAnalisis.MultiSelect = False
        Me.gvAnalisis.Name = "gvAnalisis"
        Me.gvAnalisis.PrintingHeader = Nothing
        Me.gvAnalisis.ReadOnly = True
        Me.gvAnalisis.RowHeadersVisible = False
        Me.gvAnalisis.RowTemplate.Height = 28
        Me.gvAnalisis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvAnalisis.ShowUpDownArrow = False
        Me.gvAnalisis.Size = New System.Drawing.Size(748, 296)
        Me.gvAnalisis.TabIndex = 13
        Me.gvAnalisis.ThemeObjectKey = Nothing
        '
        'TabStrip1
        '
        Me.TabStrip1.EndColor = System.Drawing.Color.Empty
        Me.TabStrip1.EndHoverColor = System.Drawing.Color.Empty
        Me.TabStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tab4, Me.Tab1, Me.Tab2})
        Me.TabStrip1.Location = New System.Drawing.Point(0, 0)
        Me.TabStrip1.Name = "TabStrip1"
        Me.TabStrip1.SelectedTab = Me.Tab4
        Me.TabStrip1.Size = New System.Drawing.Size(752, 27)
        Me.TabStrip1.StartColor = System.Drawing.Color.Empty
        Me.TabStrip1.StartHoverColor = System.Drawing.Color.Empty
        Me.TabStrip1.TabIndex = 0
        Me.TabStrip1.Text = "TabStrip1"
        '
        'Tab4
        '
        Me.Tab4.Checked = True
        Me.Tab4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tab4.Name = "Tab4"
        Me.Tab4.Size = New System.Drawing.Size(171, 19)
        Me.Tab4.TabStripPage = Me.TabStripPage2
        Me.Tab4.Text = "Warehouse Items Status"
        '
        'Tab1
        '
        Me.Tab1.Checked = True
        Me.Tab1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Size = New System.Drawing.Size(176, 19)
        Me.Tab1.TabStripPage = Me.TabStripPage1
        Me.Tab1.Text = "Warehous Sales Summary"
        '
        'Tab2
        '
        Me.Tab2.Checked = True
        Me.Tab2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tab2.Name = "Tab2"
        Me.Tab2.Size = New System.Drawing.Size(203, 19)
        Me.Tab2.TabStripPage = Me.TabPage2
        Me.Tab2.Text = "Warehouse Importing Summary"
        '
        'ItemStatusBs
        '
        Me.ItemStatusBs.DataSource = GetType(Dramelio.Reports.ItemAnalysisItem)
        '
        'WarehouseDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "WarehouseDetail"
        Me.Size = New System.Drawing.Size(763, 405)
        Me.TitleText = "Warehouse Transactions"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.infoBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPageSwitcher1.ResumeLayout(False)
        Me.TabStripPage2.ResumeLayout(False)
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStripPage1.ResumeLayout(False)
        CType(Me.gvSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsSalesBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.gvImports, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsImportBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStripPage3.ResumeLayout(False)
        CType(Me.gvAnalisis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabStrip1.ResumeLayout(False)
        Me.TabStrip1.PerformLayout()
        CType(Me.ItemStatusBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabPageSwitcher1 As Dramelio.Controls.TabPageSwitcher
    Friend WithEvents TabStripPage1 As Dramelio.Controls.TabStripPage
    Friend WithEvents gvSales As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TabStripPage2 As Dramelio.Controls.TabStripPage
    Friend WithEvents gvItems As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TabPage2 As Dramelio.Controls.TabStripPage
    Friend WithEvents gvImports As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TabStripPage3 As Dramelio.Controls.TabStripPage
    Friend WithEvents gvAnalisis As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TabStrip1 As Dramelio.Controls.TabStrip
    Friend WithEvents Tab1 As Dramelio.Controls.Tab
    Friend WithEvents Tab2 As Dramelio.Controls.Tab
    Friend WithEvents Tab4 As Dramelio.Controls.Tab
    Friend WithEvents btnEdit As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents gvInfo As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents infoBS As System.Windows.Forms.BindingSource
    Friend WithEvents ItemStatusBs As System.Windows.Forms.BindingSource
    Friend WithEvents ItemsSalesBS As System.Windows.Forms.BindingSource
    Friend WithEvents ItemsImportBS As System.Windows.Forms.BindingSource
    Friend WithEvents ItemNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportedQtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalesQtyDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
