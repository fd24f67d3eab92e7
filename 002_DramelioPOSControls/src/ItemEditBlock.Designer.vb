<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemEditBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Panel2 As System.Windows.Forms.Panel
        Dim pnlControls As System.Windows.Forms.FlowLayoutPanel
        Dim TabPage1 As System.Windows.Forms.TabPage
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemEditBlock))
        Me.chkForce = New System.Windows.Forms.CheckBox
        Me.chkPrintAble = New System.Windows.Forms.CheckBox
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.cboUM = New Dramelio.Controls.GaComboBox
        Me.BsUms = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel
        Me.gvChildrens = New Dramelio.POS.UI.POSDataGrid
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SortOrderDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CrChildrenBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.CrItemBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAddPreset = New Dramelio.POS.UI.POSButton
        Me.btnAddSubItem = New Dramelio.POS.UI.POSButton
        Me.lblStatTitle = New Dramelio.Controls.gLabel
        Me.txtCode = New Dramelio.POS.Controls.LabelTextBox
        Me.txtName = New Dramelio.POS.Controls.LabelTextBox
        Me.cboCategory = New Dramelio.Controls.GaComboBox
        Me.CategoriesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.flowstations = New Dramelio.POS.Controls.SelectorBLK
        Me.lblCat = New System.Windows.Forms.Label
        Me.txtSortOrder = New Dramelio.POS.Controls.LabelTextBox
        Me.cboCatStatus = New Dramelio.Controls.GaComboBox
        Me.cboType = New Dramelio.Controls.GaComboBox
        Me.lblUmTitle = New System.Windows.Forms.Label
        Me.gvPriceList = New Dramelio.POS.Controls.ItemPriceEditBlock
        Me.txtMarketingText = New Dramelio.POS.Controls.LabelTextBox
        Me.txtMarketingNotes = New Dramelio.POS.Controls.LabelTextBox
        Me.txtDescription = New Dramelio.POS.Controls.LabelTextBox
        Me.ObjectPreview1 = New Dramelio.POS.Controls.ObjectPreview
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbInventoryReciepe = New System.Windows.Forms.TabPage
        Me.InventoryRecieptSelector1 = New Dramelio.POS.Controls.InventoryRecieptSelector
        Me.tbMarketingInfo = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.StationsBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LineItemTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Label2 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        pnlControls = New System.Windows.Forms.FlowLayoutPanel
        TabPage1 = New System.Windows.Forms.TabPage
        Panel2 = New System.Windows.Forms.Panel
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        pnlControls.SuspendLayout()
        TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.BsUms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.gvChildrens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrChildrenBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel2.SuspendLayout()
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel3.SuspendLayout()
        TableLayoutPanel8.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbInventoryReciepe.SuspendLayout()
        Me.tbMarketingInfo.SuspendLayout()
        CType(Me.StationsBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineItemTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 81)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(42, 13)
        Label2.TabIndex = 3
        Label2.Text = "Status:"
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(3, 106)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(35, 13)
        Label3.TabIndex = 5
        Label3.Text = "Type:"
        '
        'pnlControls
        '
        pnlControls.Controls.Add(Me.chkForce)
        pnlControls.Controls.Add(Me.chkPrintAble)
        pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        pnlControls.Location = New System.Drawing.Point(124, 175)
        pnlControls.Margin = New System.Windows.Forms.Padding(0)
        pnlControls.Name = "pnlControls"
        pnlControls.Size = New System.Drawing.Size(273, 39)
        pnlControls.TabIndex = 44
        '
        'chkForce
        '
        Me.chkForce.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkForce.AutoSize = True
        Me.chkForce.Location = New System.Drawing.Point(1, 1)
        Me.chkForce.Margin = New System.Windows.Forms.Padding(1)
        Me.chkForce.Name = "chkForce"
        Me.chkForce.Size = New System.Drawing.Size(99, 17)
        Me.chkForce.TabIndex = 41
        Me.chkForce.Text = "Force Modifiers"
        Me.chkForce.UseVisualStyleBackColor = True
        '
        'chkPrintAble
        '
        Me.chkPrintAble.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkPrintAble.AutoSize = True
        Me.chkPrintAble.Location = New System.Drawing.Point(102, 1)
        Me.chkPrintAble.Margin = New System.Windows.Forms.Padding(1)
        Me.chkPrintAble.Name = "chkPrintAble"
        Me.chkPrintAble.Size = New System.Drawing.Size(97, 17)
        Me.chkPrintAble.TabIndex = 42
        Me.chkPrintAble.Text = "Print On Check"
        Me.chkPrintAble.UseVisualStyleBackColor = True
        '
        'TabPage1
        '
        TabPage1.BackColor = System.Drawing.Color.Transparent
        TabPage1.Controls.Add(Me.TableLayoutPanel2)
        TabPage1.Location = New System.Drawing.Point(4, 34)
        TabPage1.Name = "tbGeneral"
        TabPage1.Padding = New System.Windows.Forms.Padding(3)
        TabPage1.Size = New System.Drawing.Size(960, 425)
        TabPage1.TabIndex = 0
        TabPage1.Text = "General"
        TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.99233!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.00768!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.cboUM, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel6, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblStatTitle, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCode, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboCategory, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(pnlControls, 1, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.flowstations, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblCat, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSortOrder, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Label2, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.cboCatStatus, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Label3, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.cboType, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.lblUmTitle, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.gvPriceList, 0, 8)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 13
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(954, 419)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'cboUM
        '
        Me.cboUM.DataSource = Me.BsUms
        Me.cboUM.DisplayMember = "Name"
        Me.cboUM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboUM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUM.FocussedColor = System.Drawing.Color.Transparent
        Me.cboUM.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboUM.FormattingEnabled = True
        Me.cboUM.Location = New System.Drawing.Point(125, 151)
        Me.cboUM.Margin = New System.Windows.Forms.Padding(1)
        Me.cboUM.Name = "cboUM"
        Me.cboUM.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboUM.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboUM.Size = New System.Drawing.Size(271, 21)
        Me.cboUM.TabIndex = 49
        Me.cboUM.UseFocusColors = True
        Me.cboUM.ValueMember = "MeasureID"
        '
        'BsUms
        '
        Me.BsUms.DataSource = GetType(Dramelio.Inventory.UnitMeasure)
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 3
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 149.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 142.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.gvChildrens, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Panel2, 0, 1)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(398, 101)
        Me.TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 2
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel6, 9)
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(555, 277)
        Me.TableLayoutPanel6.TabIndex = 5
        '
        'gvChildrens
        '
        Me.gvChildrens.AllowUserToAddRows = False
        Me.gvChildrens.AllowUserToDeleteRows = False
        Me.gvChildrens.AllowUserToResizeColumns = False
        Me.gvChildrens.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvChildrens.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvChildrens.AutoGenerateColumns = False
        Me.gvChildrens.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvChildrens.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvChildrens.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvChildrens.ColumnHeadersHeight = 25
        Me.gvChildrens.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvChildrens.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.SortOrderDataGridViewTextBoxColumn})
        Me.TableLayoutPanel6.SetColumnSpan(Me.gvChildrens, 3)
        Me.gvChildrens.DataSource = Me.CrChildrenBs
        Me.gvChildrens.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvChildrens.Location = New System.Drawing.Point(1, 1)
        Me.gvChildrens.Margin = New System.Windows.Forms.Padding(1)
        Me.gvChildrens.MultiSelect = False
        Me.gvChildrens.Name = "gvChildrens"
        Me.gvChildrens.PrintingHeader = Nothing
        Me.gvChildrens.ReadOnly = True
        Me.gvChildrens.RowHeadersVisible = False
        Me.gvChildrens.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvChildrens.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvChildrens.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvChildrens.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvChildrens.RowTemplate.Height = 28
        Me.gvChildrens.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvChildrens.Size = New System.Drawing.Size(553, 229)
        Me.gvChildrens.TabIndex = 0
        Me.gvChildrens.ThemeObjectKey = Nothing
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.NameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SortOrderDataGridViewTextBoxColumn
        '
        Me.SortOrderDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SortOrderDataGridViewTextBoxColumn.DataPropertyName = "SortOrder"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.SortOrderDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.SortOrderDataGridViewTextBoxColumn.HeaderText = "Sort Order"
        Me.SortOrderDataGridViewTextBoxColumn.Name = "SortOrderDataGridViewTextBoxColumn"
        Me.SortOrderDataGridViewTextBoxColumn.ReadOnly = True
        Me.SortOrderDataGridViewTextBoxColumn.Width = 83
        '
        'CrChildrenBs
        '
        Me.CrChildrenBs.DataMember = "Children"
        Me.CrChildrenBs.DataSource = Me.CrItemBS
        '
        'CrItemBS
        '
        Me.CrItemBS.DataSource = GetType(Dramelio.Catalog.LineItem)
        '
        'Panel2
        '
        Me.TableLayoutPanel6.SetColumnSpan(Panel2, 3)
        Panel2.Controls.Add(Me.btnAddPreset)
        Panel2.Controls.Add(Me.btnAddSubItem)
        Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Panel2.Location = New System.Drawing.Point(1, 232)
        Panel2.Margin = New System.Windows.Forms.Padding(1)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(553, 44)
        Panel2.TabIndex = 3
        '
        'btnAddPreset
        '
        Me.btnAddPreset.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddPreset.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddPreset.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddPreset.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddPreset.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddPreset.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddPreset.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddPreset.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddPreset.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddPreset.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddPreset.FadeApperance.IsFaded = True
        Me.btnAddPreset.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddPreset.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddPreset.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddPreset.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddPreset.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddPreset.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddPreset.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPreset.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddPreset.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddPreset.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddPreset.ForeColor = System.Drawing.Color.White
        Me.btnAddPreset.Image = CType(resources.GetObject("btnAddPreset.Image"), System.Drawing.Image)
        Me.btnAddPreset.Location = New System.Drawing.Point(300, 0)
        Me.btnAddPreset.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAddPreset.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddPreset.Name = "btnAddPreset"
        Me.btnAddPreset.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnAddPreset.Size = New System.Drawing.Size(128, 44)
        Me.btnAddPreset.TabIndex = 3
        Me.btnAddPreset.Text = "Add Existing Modifiers"
        Me.btnAddPreset.UseDefaulttemplate = True
        '
        'btnAddSubItem
        '
        Me.btnAddSubItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddSubItem.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddSubItem.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddSubItem.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddSubItem.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddSubItem.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddSubItem.FadeApperance.IsFaded = True
        Me.btnAddSubItem.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddSubItem.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddSubItem.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddSubItem.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSubItem.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddSubItem.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSubItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSubItem.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSubItem.ForeColor = System.Drawing.Color.White
        Me.btnAddSubItem.Image = CType(resources.GetObject("btnAddSubItem.Image"), System.Drawing.Image)
        Me.btnAddSubItem.Location = New System.Drawing.Point(428, 0)
        Me.btnAddSubItem.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAddSubItem.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddSubItem.Name = "btnAddSubItem"
        Me.btnAddSubItem.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnAddSubItem.Size = New System.Drawing.Size(125, 44)
        Me.btnAddSubItem.TabIndex = 1
        Me.btnAddSubItem.Text = "Add New Modifiers"
        Me.btnAddSubItem.UseDefaulttemplate = True
        '
        'lblStatTitle
        '
        Me.lblStatTitle.BackColor = System.Drawing.Color.SlateGray
        Me.lblStatTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStatTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatTitle.Location = New System.Drawing.Point(397, 0)
        Me.lblStatTitle.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStatTitle.Name = "lblStatTitle"
        Me.lblStatTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.lblStatTitle.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.lblStatTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblStatTitle.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatTitle.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vista
        Me.lblStatTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblStatTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblStatTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.lblStatTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblStatTitle.Parameters.UseCompatibletextRendering = True
        Me.lblStatTitle.RenderType = Dramelio.Controls.ButtonRenderType.Skinned
        Me.lblStatTitle.Size = New System.Drawing.Size(554, 25)
        Me.lblStatTitle.TabIndex = 37
        Me.lblStatTitle.Text = "Perperation Stations"
        Me.lblStatTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStatTitle.WaterMarkText = Nothing
        '
        'txtCode
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtCode, 2)
        Me.txtCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Code", True))
        Me.txtCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCode.KeyBoardButtonWidth = 40
        Me.txtCode.Location = New System.Drawing.Point(1, 26)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCode.MaxLength = 50
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OpenKeybaordOnFocus = True
        Me.txtCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.Size = New System.Drawing.Size(395, 23)
        Me.txtCode.TabIndex = 1
        Me.txtCode.Text = "0"
        Me.txtCode.Title = "Code:"
        Me.txtCode.TitleWidth = 124
        Me.txtCode.UseFocusColors = True
        Me.txtCode.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtName
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtName, 2)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.KeyBoardButtonWidth = 40
        Me.txtName.Location = New System.Drawing.Point(1, 1)
        Me.txtName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.OpenKeybaordOnFocus = True
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(395, 23)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = "0"
        Me.txtName.Title = "Name:"
        Me.txtName.TitleWidth = 124
        Me.txtName.UseFocusColors = True
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboCategory
        '
        Me.cboCategory.DataSource = Me.CategoriesBindingSource
        Me.cboCategory.DisplayMember = "Name"
        Me.cboCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.FocussedColor = System.Drawing.Color.Transparent
        Me.cboCategory.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(125, 51)
        Me.cboCategory.Margin = New System.Windows.Forms.Padding(1)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboCategory.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCategory.Size = New System.Drawing.Size(271, 21)
        Me.cboCategory.TabIndex = 3
        Me.cboCategory.UseFocusColors = True
        '
        'CategoriesBindingSource
        '
        Me.CategoriesBindingSource.DataSource = GetType(Dramelio.Catalog.CategoriesCollection)
        '
        'flowstations
        '
        Me.flowstations.AdminMode = False
        Me.flowstations.AutoScroll = True
        Me.flowstations.BackColor = System.Drawing.Color.LightSlateGray
        Me.flowstations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flowstations.ButtonHeight = 40
        Me.flowstations.Caption = Nothing
        Me.flowstations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowstations.ItemID = -1
        Me.flowstations.Location = New System.Drawing.Point(397, 25)
        Me.flowstations.Margin = New System.Windows.Forms.Padding(0)
        Me.flowstations.Name = "flowstations"
        Me.TableLayoutPanel2.SetRowSpan(Me.flowstations, 3)
        Me.flowstations.SelType = Dramelio.POS.UI.SelectionType.Multiselection
        Me.flowstations.ShowAllButton = False
        Me.flowstations.Size = New System.Drawing.Size(557, 75)
        Me.flowstations.TabIndex = 45
        Me.flowstations.Type = Dramelio.POS.UI.SelectionListType.Stations
        '
        'lblCat
        '
        Me.lblCat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCat.AutoSize = True
        Me.lblCat.Location = New System.Drawing.Point(3, 56)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(56, 13)
        Me.lblCat.TabIndex = 7
        Me.lblCat.Text = "Category:"
        '
        'txtSortOrder
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtSortOrder, 2)
        Me.txtSortOrder.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "SortOrder", True))
        Me.txtSortOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSortOrder.KeyBoardButtonWidth = 40
        Me.txtSortOrder.Location = New System.Drawing.Point(1, 126)
        Me.txtSortOrder.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSortOrder.MaxLength = 10
        Me.txtSortOrder.Name = "txtSortOrder"
        Me.txtSortOrder.Numeric = True
        Me.txtSortOrder.OpenKeybaordOnFocus = True
        Me.txtSortOrder.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSortOrder.Size = New System.Drawing.Size(395, 23)
        Me.txtSortOrder.TabIndex = 48
        Me.txtSortOrder.Text = "7"
        Me.txtSortOrder.Title = "Sort Order:"
        Me.txtSortOrder.TitleWidth = 124
        Me.txtSortOrder.UseFocusColors = True
        Me.txtSortOrder.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'cboCatStatus
        '
        Me.cboCatStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Active", True))
        Me.cboCatStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCatStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatStatus.FocussedColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.FormattingEnabled = True
        Me.cboCatStatus.Location = New System.Drawing.Point(125, 76)
        Me.cboCatStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.cboCatStatus.Name = "cboCatStatus"
        Me.cboCatStatus.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.Size = New System.Drawing.Size(271, 21)
        Me.cboCatStatus.TabIndex = 32
        Me.cboCatStatus.UseFocusColors = True
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Type", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FocussedColor = System.Drawing.Color.Transparent
        Me.cboType.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(125, 101)
        Me.cboType.Margin = New System.Windows.Forms.Padding(1)
        Me.cboType.Name = "cboType"
        Me.cboType.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboType.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboType.Size = New System.Drawing.Size(271, 21)
        Me.cboType.TabIndex = 2
        Me.cboType.UseFocusColors = True
        '
        'lblUmTitle
        '
        Me.lblUmTitle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUmTitle.AutoSize = True
        Me.lblUmTitle.Location = New System.Drawing.Point(3, 156)
        Me.lblUmTitle.Name = "lblUmTitle"
        Me.lblUmTitle.Size = New System.Drawing.Size(97, 13)
        Me.lblUmTitle.TabIndex = 7
        Me.lblUmTitle.Text = "Sale Unit Measure:"
        '
        'gvPriceList
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.gvPriceList, 2)
        Me.gvPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvPriceList.ItemID = 0
        Me.gvPriceList.Location = New System.Drawing.Point(1, 215)
        Me.gvPriceList.Margin = New System.Windows.Forms.Padding(1)
        Me.gvPriceList.Name = "gvPriceList"
        Me.TableLayoutPanel2.SetRowSpan(Me.gvPriceList, 7)
        Me.gvPriceList.Size = New System.Drawing.Size(395, 203)
        Me.gvPriceList.TabIndex = 49
        Me.gvPriceList.TitleWidth = 123
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.ColumnCount = 3
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.97168!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 78.02831!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.Controls.Add(Me.txtMarketingText, 0, 9)
        TableLayoutPanel3.Controls.Add(Me.txtMarketingNotes, 0, 10)
        TableLayoutPanel3.Controls.Add(Me.txtDescription, 0, 8)
        TableLayoutPanel3.Controls.Add(Me.ObjectPreview1, 0, 0)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(2, 3)
        TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 12
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(956, 419)
        TableLayoutPanel3.TabIndex = 0
        '
        'txtMarketingText
        '
        TableLayoutPanel3.SetColumnSpan(Me.txtMarketingText, 2)
        Me.txtMarketingText.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "MarketingText", True))
        Me.txtMarketingText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMarketingText.Location = New System.Drawing.Point(1, 322)
        Me.txtMarketingText.Margin = New System.Windows.Forms.Padding(1)
        Me.txtMarketingText.MaxLength = 800
        Me.txtMarketingText.MultiLine = True
        Me.txtMarketingText.Name = "txtMarketingText"
        Me.txtMarketingText.OpenKeybaordOnFocus = True
        Me.txtMarketingText.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMarketingText.Size = New System.Drawing.Size(848, 43)
        Me.txtMarketingText.TabIndex = 22
        Me.txtMarketingText.Text = "0"
        Me.txtMarketingText.Title = "Marketing Text:"
        Me.txtMarketingText.TitleWidth = 120
        Me.txtMarketingText.UseFocusColors = True
        Me.txtMarketingText.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtMarketingNotes
        '
        TableLayoutPanel3.SetColumnSpan(Me.txtMarketingNotes, 2)
        Me.txtMarketingNotes.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "MarketingNotes", True))
        Me.txtMarketingNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMarketingNotes.Location = New System.Drawing.Point(1, 367)
        Me.txtMarketingNotes.Margin = New System.Windows.Forms.Padding(1)
        Me.txtMarketingNotes.MaxLength = 800
        Me.txtMarketingNotes.MultiLine = True
        Me.txtMarketingNotes.Name = "txtMarketingNotes"
        Me.txtMarketingNotes.OpenKeybaordOnFocus = True
        Me.txtMarketingNotes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtMarketingNotes.Size = New System.Drawing.Size(848, 43)
        Me.txtMarketingNotes.TabIndex = 24
        Me.txtMarketingNotes.Text = "0"
        Me.txtMarketingNotes.Title = "Marketing Notes:"
        Me.txtMarketingNotes.TitleWidth = 120
        Me.txtMarketingNotes.UseFocusColors = True
        Me.txtMarketingNotes.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtDescription
        '
        TableLayoutPanel3.SetColumnSpan(Me.txtDescription, 2)
        Me.txtDescription.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Description", True))
        Me.txtDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDescription.Location = New System.Drawing.Point(1, 277)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDescription.MaxLength = 800
        Me.txtDescription.MultiLine = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.OpenKeybaordOnFocus = True
        Me.txtDescription.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDescription.Size = New System.Drawing.Size(848, 43)
        Me.txtDescription.TabIndex = 23
        Me.txtDescription.Text = "0"
        Me.txtDescription.Title = "Description:"
        Me.txtDescription.TitleWidth = 120
        Me.txtDescription.UseFocusColors = True
        Me.txtDescription.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ObjectPreview1
        '
        TableLayoutPanel3.SetColumnSpan(Me.ObjectPreview1, 2)
        Me.ObjectPreview1.CurrentObject = Nothing
        Me.ObjectPreview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObjectPreview1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObjectPreview1.Location = New System.Drawing.Point(1, 1)
        Me.ObjectPreview1.Margin = New System.Windows.Forms.Padding(1)
        Me.ObjectPreview1.Name = "ObjectPreview1"
        Me.ObjectPreview1.OriginalButton = Nothing
        Me.ObjectPreview1.OriginalGButton = Nothing
        Me.ObjectPreview1.OriginalGRadion = Nothing
        Me.ObjectPreview1.OriginalRadion = Nothing
        Me.ObjectPreview1.PreviewTitle = ""
        TableLayoutPanel3.SetRowSpan(Me.ObjectPreview1, 6)
        Me.ObjectPreview1.Size = New System.Drawing.Size(848, 168)
        Me.ObjectPreview1.TabIndex = 0
        '
        'TableLayoutPanel8
        '
        TableLayoutPanel8.BackColor = System.Drawing.Color.SlateGray
        TableLayoutPanel8.ColumnCount = 1
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel8.Controls.Add(Me.TabControl1, 0, 0)
        TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        TableLayoutPanel8.Name = "TableLayoutPanel8"
        TableLayoutPanel8.RowCount = 1
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 465.0!))
        TableLayoutPanel8.Size = New System.Drawing.Size(970, 465)
        TableLayoutPanel8.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(TabPage1)
        Me.TabControl1.Controls.Add(Me.tbInventoryReciepe)
        Me.TabControl1.Controls.Add(Me.tbMarketingInfo)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(61, 30)
        Me.TabControl1.Location = New System.Drawing.Point(1, 1)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(968, 463)
        Me.TabControl1.TabIndex = 0
        '
        'tbInventoryReciepe
        '
        Me.tbInventoryReciepe.Controls.Add(Me.InventoryRecieptSelector1)
        Me.tbInventoryReciepe.Location = New System.Drawing.Point(4, 34)
        Me.tbInventoryReciepe.Name = "tbInventoryReciepe"
        Me.tbInventoryReciepe.Padding = New System.Windows.Forms.Padding(3)
        Me.tbInventoryReciepe.Size = New System.Drawing.Size(960, 425)
        Me.tbInventoryReciepe.TabIndex = 4
        Me.tbInventoryReciepe.Text = "Inventory Reciepe"
        Me.tbInventoryReciepe.UseVisualStyleBackColor = True
        '
        'InventoryRecieptSelector1
        '
        Me.InventoryRecieptSelector1.BackColor = System.Drawing.Color.SlateGray
        Me.InventoryRecieptSelector1.dirty = False
        Me.InventoryRecieptSelector1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InventoryRecieptSelector1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.InventoryRecieptSelector1.ForeColor = System.Drawing.Color.White
        Me.InventoryRecieptSelector1.IgnoreBackGround = True
        Me.InventoryRecieptSelector1.IsModal = True
        Me.InventoryRecieptSelector1.Location = New System.Drawing.Point(3, 3)
        Me.InventoryRecieptSelector1.Margin = New System.Windows.Forms.Padding(0)
        Me.InventoryRecieptSelector1.Name = "InventoryRecieptSelector1"
        Me.InventoryRecieptSelector1.ParentChildEditor = Nothing
        Me.InventoryRecieptSelector1.ParentEditor = Nothing
        Me.InventoryRecieptSelector1.ShowDelete = False
        Me.InventoryRecieptSelector1.ShowSaveClose = True
        Me.InventoryRecieptSelector1.ShowSaveNew = True
        Me.InventoryRecieptSelector1.Size = New System.Drawing.Size(186, 56)
        Me.InventoryRecieptSelector1.TabIndex = 0
        Me.InventoryRecieptSelector1.ThemeObjectKey = Nothing
        '
        'tbMarketingInfo
        '
        Me.tbMarketingInfo.Controls.Add(TableLayoutPanel3)
        Me.tbMarketingInfo.Location = New System.Drawing.Point(4, 34)
        Me.tbMarketingInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbMarketingInfo.Name = "tbMarketingInfo"
        Me.tbMarketingInfo.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbMarketingInfo.Size = New System.Drawing.Size(960, 425)
        Me.tbMarketingInfo.TabIndex = 2
        Me.tbMarketingInfo.Text = "Marketing Info."
        Me.tbMarketingInfo.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'StationsBS
        '
        Me.StationsBS.DataSource = GetType(Dramelio.Catalog.Stations)
        '
        'LineItemTypeBindingSource
        '
        Me.LineItemTypeBindingSource.DataSource = GetType(Dramelio.Catalog.LineItemType)
        '
        'ItemEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel8)
        Me.Name = "ItemEditBlock"
        Me.Size = New System.Drawing.Size(970, 465)
        Me.TitleText = "Menu Item "
        Me.Controls.SetChildIndex(TableLayoutPanel8, 0)
        pnlControls.ResumeLayout(False)
        pnlControls.PerformLayout()
        TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.BsUms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.gvChildrens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrChildrenBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).EndInit()
        Panel2.ResumeLayout(False)
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel8.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbInventoryReciepe.ResumeLayout(False)
        Me.tbMarketingInfo.ResumeLayout(False)
        CType(Me.StationsBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineItemTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtName As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtCode As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents gvChildrens As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents btnAddSubItem As Dramelio.POS.UI.POSButton
    Friend WithEvents CrItemBS As System.Windows.Forms.BindingSource
    Friend WithEvents CrChildrenBs As System.Windows.Forms.BindingSource
    Friend WithEvents cboType As Dramelio.Controls.GaComboBox
    Friend WithEvents cboCategory As Dramelio.Controls.GaComboBox
    Friend WithEvents CategoriesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineItemTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboCatStatus As Dramelio.Controls.GaComboBox
    Friend WithEvents StationsBS As System.Windows.Forms.BindingSource
    Friend WithEvents txtMarketingText As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtMarketingNotes As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtDescription As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents chkForce As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintAble As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddPreset As Dramelio.POS.UI.POSButton
    Friend WithEvents lblStatTitle As Dramelio.Controls.gLabel
    Friend WithEvents flowstations As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents ObjectPreview1 As Dramelio.POS.Controls.ObjectPreview
    Friend WithEvents txtSortOrder As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents tbInventoryReciepe As System.Windows.Forms.TabPage
    Friend WithEvents InventoryRecieptSelector1 As Dramelio.POS.Controls.InventoryRecieptSelector
    Friend WithEvents gvPriceList As Dramelio.POS.Controls.ItemPriceEditBlock
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrderDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboUM As Dramelio.Controls.GaComboBox
    Friend WithEvents lblUmTitle As System.Windows.Forms.Label
    Friend WithEvents BsUms As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbMarketingInfo As System.Windows.Forms.TabPage
End Class
