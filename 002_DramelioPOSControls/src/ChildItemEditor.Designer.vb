<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChildItemEditor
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkPrintAble = New System.Windows.Forms.CheckBox
        Me.tbGeneral = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.gvModiferOptions = New Dramelio.POS.UI.POSDataGrid
        Me.NameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Price = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SortOrder = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.chkDefulatColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ClnRemoveItem = New System.Windows.Forms.DataGridViewImageColumn
        Me.SubItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CrItemBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.glabel1 = New Dramelio.Controls.gLabel
        Me.btnAddNewModfOption = New Dramelio.POS.UI.POSButton
        Me.lblStatTitle = New Dramelio.Controls.gLabel
        Me.txtCode = New LabelTextBox
        Me.txtName = New LabelTextBox
        Me.cboType = New Dramelio.Controls.GaComboBox
        Me.cboCatStatus = New Dramelio.Controls.GaComboBox
        Me.flowstations = New SelectorBLK
        Me.txtSortOrder = New LabelTextBox
        Me.gvPList = New ItemPriceEditBlock
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.CategoriesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PriceListsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tbInventoryReciepe = New System.Windows.Forms.TabPage
        Me.InventoryRecieptSelector1 = New InventoryRecieptSelector
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.StationsBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LineItemTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.MarketingTextDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarketingNotesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SortOrderDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountFullDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CurrentCreditDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CurrentDebitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountIDDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PriceDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.MarketingTextDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarketingNotesDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SortOrderDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ListIDDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountFullDescDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BalanceDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CurrentCreditDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CurrentDebitDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tbGeneral.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.gvModiferOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SubItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PriceListsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbInventoryReciepe.SuspendLayout()
        CType(Me.StationsBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LineItemTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(258, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Status:"
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(258, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Type:"
        '
        'chkPrintAble
        '
        Me.chkPrintAble.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkPrintAble.AutoSize = True
        Me.chkPrintAble.Location = New System.Drawing.Point(344, 54)
        Me.chkPrintAble.Margin = New System.Windows.Forms.Padding(1)
        Me.chkPrintAble.Name = "chkPrintAble"
        Me.chkPrintAble.Size = New System.Drawing.Size(97, 17)
        Me.chkPrintAble.TabIndex = 42
        Me.chkPrintAble.Text = "Print On Check"
        Me.chkPrintAble.UseVisualStyleBackColor = True
        '
        'tbGeneral
        '
        Me.tbGeneral.BackColor = System.Drawing.Color.Transparent
        Me.tbGeneral.Controls.Add(Me.TableLayoutPanel2)
        Me.tbGeneral.Location = New System.Drawing.Point(4, 34)
        Me.tbGeneral.Name = "tbGeneral"
        Me.tbGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGeneral.Size = New System.Drawing.Size(912, 337)
        Me.tbGeneral.TabIndex = 0
        Me.tbGeneral.Text = "General"
        Me.tbGeneral.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.ColumnCount = 5
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.9892!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.9892!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.0216!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 4, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.chkPrintAble, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblStatTitle, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCode, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtName, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cboType, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cboCatStatus, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.flowstations, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtSortOrder, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.gvPList, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 13.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(906, 331)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.glabel1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btnAddNewModfOption, 1, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.gvModiferOptions, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(513, 78)
        Me.TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel2.SetRowSpan(Me.TableLayoutPanel7, 4)
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(391, 250)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'gvModiferOptions
        '
        Me.gvModiferOptions.AllowUserToAddRows = False
        Me.gvModiferOptions.AllowUserToDeleteRows = False
        Me.gvModiferOptions.AllowUserToResizeColumns = False
        Me.gvModiferOptions.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvModiferOptions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvModiferOptions.AutoGenerateColumns = False
        Me.gvModiferOptions.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvModiferOptions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvModiferOptions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvModiferOptions.ColumnHeadersHeight = 25
        Me.gvModiferOptions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvModiferOptions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn2, Me.Price, Me.SortOrder, Me.chkDefulatColumn, Me.ClnRemoveItem})
        Me.TableLayoutPanel7.SetColumnSpan(Me.gvModiferOptions, 2)
        Me.gvModiferOptions.DataSource = Me.SubItemBindingSource
        Me.gvModiferOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvModiferOptions.Location = New System.Drawing.Point(1, 26)
        Me.gvModiferOptions.Margin = New System.Windows.Forms.Padding(1)
        Me.gvModiferOptions.MultiSelect = False
        Me.gvModiferOptions.Name = "gvModiferOptions"
        Me.gvModiferOptions.PrintingHeader = Nothing
        Me.gvModiferOptions.ReadOnly = True
        Me.gvModiferOptions.RowHeadersVisible = False
        Me.gvModiferOptions.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvModiferOptions.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvModiferOptions.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvModiferOptions.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvModiferOptions.RowTemplate.Height = 30
        Me.gvModiferOptions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvModiferOptions.Size = New System.Drawing.Size(389, 177)
        Me.gvModiferOptions.TabIndex = 0
        Me.gvModiferOptions.ThemeObjectKey = Nothing
        '
        'NameDataGridViewTextBoxColumn2
        '
        Me.NameDataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn2.DataPropertyName = "Name"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.NameDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle2
        Me.NameDataGridViewTextBoxColumn2.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn2.Name = "NameDataGridViewTextBoxColumn2"
        Me.NameDataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Price
        '
        Me.Price.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Price.DataPropertyName = "Price"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.Price.DefaultCellStyle = DataGridViewCellStyle3
        Me.Price.HeaderText = "Price"
        Me.Price.Name = "Price"
        Me.Price.ReadOnly = True
        Me.Price.Width = 55
        '
        'SortOrder
        '
        Me.SortOrder.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SortOrder.DataPropertyName = "SortOrder"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.SortOrder.DefaultCellStyle = DataGridViewCellStyle4
        Me.SortOrder.HeaderText = "Sort Order"
        Me.SortOrder.Name = "SortOrder"
        Me.SortOrder.ReadOnly = True
        Me.SortOrder.Width = 83
        '
        'chkDefulatColumn
        '
        Me.chkDefulatColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.chkDefulatColumn.DataPropertyName = "IsDefault"
        Me.chkDefulatColumn.HeaderText = "Default"
        Me.chkDefulatColumn.Name = "chkDefulatColumn"
        Me.chkDefulatColumn.ReadOnly = True
        Me.chkDefulatColumn.Width = 48
        '
        'ClnRemoveItem
        '
        Me.ClnRemoveItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClnRemoveItem.HeaderText = ""
        Me.ClnRemoveItem.Name = "ClnRemoveItem"
        Me.ClnRemoveItem.ReadOnly = True
        Me.ClnRemoveItem.Width = 5
        '
        'SubItemBindingSource
        '
        Me.SubItemBindingSource.DataMember = "SItems"
        Me.SubItemBindingSource.DataSource = Me.CrItemBS
        '
        'CrItemBS
        '
        Me.CrItemBS.DataSource = GetType(Dramelio.Catalog.LineItem)
        '
        'glabel1
        '
        Me.glabel1.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel7.SetColumnSpan(Me.glabel1, 2)
        Me.glabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.glabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.glabel1.Location = New System.Drawing.Point(0, 0)
        Me.glabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.glabel1.Name = "glabel1"
        Me.glabel1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.glabel1.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.glabel1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.glabel1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VistaBlue
        Me.glabel1.Parameters.FocusColors.BackColors = Nothing
        Me.glabel1.Parameters.MouseDownColors.BackColors = Nothing
        Me.glabel1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.glabel1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.glabel1.Parameters.UseCompatibletextRendering = True
        Me.glabel1.RenderType = Dramelio.Controls.ButtonRenderType.Label
        Me.glabel1.Size = New System.Drawing.Size(391, 25)
        Me.glabel1.TabIndex = 49
        Me.glabel1.Text = "Options"
        Me.glabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.glabel1.WaterMarkText = Nothing
        '
        'btnAddNewModfOption
        '
        Me.btnAddNewModfOption.AutoSize = True
        Me.btnAddNewModfOption.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddNewModfOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddNewModfOption.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddNewModfOption.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddNewModfOption.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddNewModfOption.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNewModfOption.FadeApperance.IsFaded = True
        Me.btnAddNewModfOption.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewModfOption.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNewModfOption.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNewModfOption.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewModfOption.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddNewModfOption.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewModfOption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNewModfOption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewModfOption.ForeColor = System.Drawing.Color.White
        Me.btnAddNewModfOption.Location = New System.Drawing.Point(252, 204)
        Me.btnAddNewModfOption.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddNewModfOption.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNewModfOption.Name = "btnAddNewModfOption"
        Me.btnAddNewModfOption.Padding = New System.Windows.Forms.Padding(2)
        Me.btnAddNewModfOption.Size = New System.Drawing.Size(139, 46)
        Me.btnAddNewModfOption.TabIndex = 3
        Me.btnAddNewModfOption.Text = "Add New Option"
        Me.btnAddNewModfOption.UseDefaulttemplate = True
        '
        'lblStatTitle
        '
        Me.lblStatTitle.BackColor = System.Drawing.Color.SlateGray
        Me.lblStatTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblStatTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatTitle.Location = New System.Drawing.Point(511, 0)
        Me.lblStatTitle.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblStatTitle.Name = "lblStatTitle"
        Me.lblStatTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.lblStatTitle.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.lblStatTitle.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblStatTitle.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VistaBlue
        Me.lblStatTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblStatTitle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.lblStatTitle.Parameters.UseCompatibletextRendering = True
        Me.lblStatTitle.RenderType = Dramelio.Controls.ButtonRenderType.Label
        Me.lblStatTitle.Size = New System.Drawing.Size(392, 25)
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
        Me.txtCode.Location = New System.Drawing.Point(1, 26)
        Me.txtCode.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCode.MaxLength = 50
        Me.txtCode.Name = "txtCode"
        Me.txtCode.OpenKeybaordOnFocus = True
        Me.txtCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCode.Size = New System.Drawing.Size(253, 23)
        Me.txtCode.TabIndex = 1
        Me.txtCode.Title = "Code:"
        Me.txtCode.TitleWidth = 75
        Me.txtCode.UseFocusColors = True
        Me.txtCode.Value = 0D
        '
        'txtName
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtName, 2)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(1, 1)
        Me.txtName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.OpenKeybaordOnFocus = True
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(253, 23)
        Me.txtName.TabIndex = 0
        Me.txtName.Text = "0"
        Me.txtName.Title = "Name:"
        Me.txtName.TitleWidth = 75
        Me.txtName.UseFocusColors = True
        Me.txtName.Value = 0D
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Type", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FocussedColor = System.Drawing.Color.Transparent
        Me.cboType.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(344, 26)
        Me.cboType.Margin = New System.Windows.Forms.Padding(1)
        Me.cboType.Name = "cboType"
        Me.cboType.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboType.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboType.Size = New System.Drawing.Size(166, 21)
        Me.cboType.TabIndex = 2
        Me.cboType.UseFocusColors = True
        '
        'cboCatStatus
        '
        Me.cboCatStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "Active", True))
        Me.cboCatStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCatStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatStatus.FocussedColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.FormattingEnabled = True
        Me.cboCatStatus.Location = New System.Drawing.Point(344, 1)
        Me.cboCatStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.cboCatStatus.Name = "cboCatStatus"
        Me.cboCatStatus.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCatStatus.Size = New System.Drawing.Size(166, 21)
        Me.cboCatStatus.TabIndex = 32
        Me.cboCatStatus.UseFocusColors = True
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
        Me.flowstations.Location = New System.Drawing.Point(511, 25)
        Me.flowstations.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.flowstations.Name = "flowstations"
        Me.TableLayoutPanel2.SetRowSpan(Me.flowstations, 2)
        Me.flowstations.SelType = Dramelio.POS.UI.SelectionType.SingleSelect
        Me.flowstations.ShowAllButton = False
        Me.flowstations.Size = New System.Drawing.Size(392, 50)
        Me.flowstations.TabIndex = 45
        Me.flowstations.Type = Dramelio.POS.UI.SelectionListType.Stations
        '
        'txtSortOrder
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtSortOrder, 2)
        Me.txtSortOrder.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "SortOrder", True))
        Me.txtSortOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSortOrder.Location = New System.Drawing.Point(1, 51)
        Me.txtSortOrder.Margin = New System.Windows.Forms.Padding(1)
        Me.txtSortOrder.MaxLength = 10
        Me.txtSortOrder.Name = "txtSortOrder"
        Me.txtSortOrder.Numeric = True
        Me.txtSortOrder.OpenKeybaordOnFocus = True
        Me.txtSortOrder.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSortOrder.Size = New System.Drawing.Size(253, 23)
        Me.txtSortOrder.TabIndex = 48
        Me.txtSortOrder.Text = "0"
        Me.txtSortOrder.Title = "Sort Order:"
        Me.txtSortOrder.TitleWidth = 75
        Me.txtSortOrder.UseFocusColors = True
        Me.txtSortOrder.Value = 0D
        '
        'gvPList
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.gvPList, 4)
        Me.gvPList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvPList.ItemID = 0
        Me.gvPList.Location = New System.Drawing.Point(1, 76)
        Me.gvPList.Margin = New System.Windows.Forms.Padding(1)
        Me.gvPList.Name = "gvPList"
        Me.TableLayoutPanel2.SetRowSpan(Me.gvPList, 3)
        Me.gvPList.Size = New System.Drawing.Size(509, 241)
        Me.gvPList.TabIndex = 49
        Me.gvPList.TitleWidth = 75
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Yellow
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewImageColumn2.Description = "Remove"
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'CategoriesBindingSource
        '
        Me.CategoriesBindingSource.DataSource = GetType(Dramelio.Catalog.CategoriesCollection)
        '
        'PriceListsBindingSource
        '
        Me.PriceListsBindingSource.DataSource = GetType(Dramelio.Pricing.PriceListCollection)
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 377.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(922, 377)
        Me.TableLayoutPanel8.TabIndex = 6
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.tbGeneral)
        Me.TabControl1.Controls.Add(Me.tbInventoryReciepe)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(61, 30)
        Me.TabControl1.Location = New System.Drawing.Point(1, 1)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(920, 375)
        Me.TabControl1.TabIndex = 0
        '
        'tbInventoryReciepe
        '
        Me.tbInventoryReciepe.Controls.Add(Me.InventoryRecieptSelector1)
        Me.tbInventoryReciepe.Location = New System.Drawing.Point(4, 34)
        Me.tbInventoryReciepe.Name = "tbInventoryReciepe"
        Me.tbInventoryReciepe.Padding = New System.Windows.Forms.Padding(3)
        Me.tbInventoryReciepe.Size = New System.Drawing.Size(912, 337)
        Me.tbInventoryReciepe.TabIndex = 6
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
        Me.InventoryRecieptSelector1.Name = "InventoryRecieptSelector1"
        Me.InventoryRecieptSelector1.ParentChildEditor = Nothing
        Me.InventoryRecieptSelector1.ParentEditor = Nothing
        Me.InventoryRecieptSelector1.ShowDelete = False
        Me.InventoryRecieptSelector1.ShowSaveClose = True
        Me.InventoryRecieptSelector1.ShowSaveNew = True
        Me.InventoryRecieptSelector1.Size = New System.Drawing.Size(906, 331)
        Me.InventoryRecieptSelector1.TabIndex = 0
        Me.InventoryRecieptSelector1.ThemeObjectKey = Nothing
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
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        '
        'AccountIDDataGridViewTextBoxColumn
        '
        Me.AccountIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountIDDataGridViewTextBoxColumn.DataPropertyName = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn.HeaderText = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn.Name = "AccountIDDataGridViewTextBoxColumn"
        Me.AccountIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        '
        'PriceDataGridViewTextBoxColumn
        '
        Me.PriceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.PriceDataGridViewTextBoxColumn.DataPropertyName = "Price"
        Me.PriceDataGridViewTextBoxColumn.HeaderText = "Price"
        Me.PriceDataGridViewTextBoxColumn.Name = "PriceDataGridViewTextBoxColumn"
        '
        'AccountDataGridViewTextBoxColumn
        '
        Me.AccountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountDataGridViewTextBoxColumn.DataPropertyName = "Account"
        Me.AccountDataGridViewTextBoxColumn.HeaderText = "Account"
        Me.AccountDataGridViewTextBoxColumn.Name = "AccountDataGridViewTextBoxColumn"
        '
        'IsAvaliableOnlineDataGridViewCheckBoxColumn
        '
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn.DataPropertyName = "IsAvaliableOnline"
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn.HeaderText = "IsAvaliableOnline"
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn.Name = "IsAvaliableOnlineDataGridViewCheckBoxColumn"
        '
        'MarketingTextDataGridViewTextBoxColumn
        '
        Me.MarketingTextDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.MarketingTextDataGridViewTextBoxColumn.DataPropertyName = "MarketingText"
        Me.MarketingTextDataGridViewTextBoxColumn.HeaderText = "MarketingText"
        Me.MarketingTextDataGridViewTextBoxColumn.Name = "MarketingTextDataGridViewTextBoxColumn"
        '
        'MarketingNotesDataGridViewTextBoxColumn
        '
        Me.MarketingNotesDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.MarketingNotesDataGridViewTextBoxColumn.DataPropertyName = "MarketingNotes"
        Me.MarketingNotesDataGridViewTextBoxColumn.HeaderText = "MarketingNotes"
        Me.MarketingNotesDataGridViewTextBoxColumn.Name = "MarketingNotesDataGridViewTextBoxColumn"
        '
        'SortOrderDataGridViewTextBoxColumn
        '
        Me.SortOrderDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.SortOrderDataGridViewTextBoxColumn.DataPropertyName = "SortOrder"
        Me.SortOrderDataGridViewTextBoxColumn.HeaderText = "SortOrder"
        Me.SortOrderDataGridViewTextBoxColumn.Name = "SortOrderDataGridViewTextBoxColumn"
        '
        'ListIDDataGridViewTextBoxColumn
        '
        Me.ListIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ListIDDataGridViewTextBoxColumn.DataPropertyName = "ListID"
        Me.ListIDDataGridViewTextBoxColumn.HeaderText = "ListID"
        Me.ListIDDataGridViewTextBoxColumn.Name = "ListIDDataGridViewTextBoxColumn"
        '
        'AccountFullDescDataGridViewTextBoxColumn
        '
        Me.AccountFullDescDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountFullDescDataGridViewTextBoxColumn.DataPropertyName = "AccountFullDesc"
        Me.AccountFullDescDataGridViewTextBoxColumn.HeaderText = "AccountFullDesc"
        Me.AccountFullDescDataGridViewTextBoxColumn.Name = "AccountFullDescDataGridViewTextBoxColumn"
        Me.AccountFullDescDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        Me.BalanceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CurrentCreditDataGridViewTextBoxColumn
        '
        Me.CurrentCreditDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CurrentCreditDataGridViewTextBoxColumn.DataPropertyName = "CurrentCredit"
        Me.CurrentCreditDataGridViewTextBoxColumn.HeaderText = "CurrentCredit"
        Me.CurrentCreditDataGridViewTextBoxColumn.Name = "CurrentCreditDataGridViewTextBoxColumn"
        Me.CurrentCreditDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CurrentDebitDataGridViewTextBoxColumn
        '
        Me.CurrentDebitDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CurrentDebitDataGridViewTextBoxColumn.DataPropertyName = "CurrentDebit"
        Me.CurrentDebitDataGridViewTextBoxColumn.HeaderText = "CurrentDebit"
        Me.CurrentDebitDataGridViewTextBoxColumn.Name = "CurrentDebitDataGridViewTextBoxColumn"
        Me.CurrentDebitDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NameDataGridViewTextBoxColumn1
        '
        Me.NameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.NameDataGridViewTextBoxColumn1.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn1.Name = "NameDataGridViewTextBoxColumn1"
        '
        'AccountIDDataGridViewTextBoxColumn1
        '
        Me.AccountIDDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountIDDataGridViewTextBoxColumn1.DataPropertyName = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn1.HeaderText = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn1.Name = "AccountIDDataGridViewTextBoxColumn1"
        Me.AccountIDDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DescriptionDataGridViewTextBoxColumn1
        '
        Me.DescriptionDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DescriptionDataGridViewTextBoxColumn1.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.Name = "DescriptionDataGridViewTextBoxColumn1"
        '
        'PriceDataGridViewTextBoxColumn1
        '
        Me.PriceDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.PriceDataGridViewTextBoxColumn1.DataPropertyName = "Price"
        Me.PriceDataGridViewTextBoxColumn1.HeaderText = "Price"
        Me.PriceDataGridViewTextBoxColumn1.Name = "PriceDataGridViewTextBoxColumn1"
        '
        'AccountDataGridViewTextBoxColumn1
        '
        Me.AccountDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountDataGridViewTextBoxColumn1.DataPropertyName = "Account"
        Me.AccountDataGridViewTextBoxColumn1.HeaderText = "Account"
        Me.AccountDataGridViewTextBoxColumn1.Name = "AccountDataGridViewTextBoxColumn1"
        '
        'IsAvaliableOnlineDataGridViewCheckBoxColumn1
        '
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn1.DataPropertyName = "IsAvaliableOnline"
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn1.HeaderText = "IsAvaliableOnline"
        Me.IsAvaliableOnlineDataGridViewCheckBoxColumn1.Name = "IsAvaliableOnlineDataGridViewCheckBoxColumn1"
        '
        'MarketingTextDataGridViewTextBoxColumn1
        '
        Me.MarketingTextDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.MarketingTextDataGridViewTextBoxColumn1.DataPropertyName = "MarketingText"
        Me.MarketingTextDataGridViewTextBoxColumn1.HeaderText = "MarketingText"
        Me.MarketingTextDataGridViewTextBoxColumn1.Name = "MarketingTextDataGridViewTextBoxColumn1"
        '
        'MarketingNotesDataGridViewTextBoxColumn1
        '
        Me.MarketingNotesDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.MarketingNotesDataGridViewTextBoxColumn1.DataPropertyName = "MarketingNotes"
        Me.MarketingNotesDataGridViewTextBoxColumn1.HeaderText = "MarketingNotes"
        Me.MarketingNotesDataGridViewTextBoxColumn1.Name = "MarketingNotesDataGridViewTextBoxColumn1"
        '
        'SortOrderDataGridViewTextBoxColumn1
        '
        Me.SortOrderDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.SortOrderDataGridViewTextBoxColumn1.DataPropertyName = "SortOrder"
        Me.SortOrderDataGridViewTextBoxColumn1.HeaderText = "SortOrder"
        Me.SortOrderDataGridViewTextBoxColumn1.Name = "SortOrderDataGridViewTextBoxColumn1"
        '
        'ListIDDataGridViewTextBoxColumn1
        '
        Me.ListIDDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ListIDDataGridViewTextBoxColumn1.DataPropertyName = "ListID"
        Me.ListIDDataGridViewTextBoxColumn1.HeaderText = "ListID"
        Me.ListIDDataGridViewTextBoxColumn1.Name = "ListIDDataGridViewTextBoxColumn1"
        '
        'AccountFullDescDataGridViewTextBoxColumn1
        '
        Me.AccountFullDescDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.AccountFullDescDataGridViewTextBoxColumn1.DataPropertyName = "AccountFullDesc"
        Me.AccountFullDescDataGridViewTextBoxColumn1.HeaderText = "AccountFullDesc"
        Me.AccountFullDescDataGridViewTextBoxColumn1.Name = "AccountFullDescDataGridViewTextBoxColumn1"
        Me.AccountFullDescDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'BalanceDataGridViewTextBoxColumn1
        '
        Me.BalanceDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BalanceDataGridViewTextBoxColumn1.DataPropertyName = "Balance"
        Me.BalanceDataGridViewTextBoxColumn1.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn1.Name = "BalanceDataGridViewTextBoxColumn1"
        Me.BalanceDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'CurrentCreditDataGridViewTextBoxColumn1
        '
        Me.CurrentCreditDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CurrentCreditDataGridViewTextBoxColumn1.DataPropertyName = "CurrentCredit"
        Me.CurrentCreditDataGridViewTextBoxColumn1.HeaderText = "CurrentCredit"
        Me.CurrentCreditDataGridViewTextBoxColumn1.Name = "CurrentCreditDataGridViewTextBoxColumn1"
        Me.CurrentCreditDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'CurrentDebitDataGridViewTextBoxColumn1
        '
        Me.CurrentDebitDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.CurrentDebitDataGridViewTextBoxColumn1.DataPropertyName = "CurrentDebit"
        Me.CurrentDebitDataGridViewTextBoxColumn1.HeaderText = "CurrentDebit"
        Me.CurrentDebitDataGridViewTextBoxColumn1.Name = "CurrentDebitDataGridViewTextBoxColumn1"
        Me.CurrentDebitDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'ChildItemEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Name = "ChildItemEditor"
        Me.Size = New System.Drawing.Size(922, 377)
        Me.TitleText = "Menu Item "
        Me.Controls.SetChildIndex(Me.TableLayoutPanel8, 0)
        Me.tbGeneral.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        CType(Me.gvModiferOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SubItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PriceListsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbInventoryReciepe.ResumeLayout(False)
        CType(Me.StationsBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LineItemTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents txtName As LabelTextBox
    Friend WithEvents txtCode As LabelTextBox
    Friend WithEvents CrItemBS As System.Windows.Forms.BindingSource
    Friend WithEvents cboType As Dramelio.Controls.GaComboBox
    Friend WithEvents CategoriesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LineItemTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboCatStatus As Dramelio.Controls.GaComboBox
    Friend WithEvents StationsBS As System.Windows.Forms.BindingSource
    Friend WithEvents PriceListsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SubItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents chkPrintAble As System.Windows.Forms.CheckBox
    Friend WithEvents lblStatTitle As Dramelio.Controls.gLabel
    Friend WithEvents txtSortOrder As LabelTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbGeneral As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flowstations As SelectorBLK
    Friend WithEvents tbInventoryReciepe As System.Windows.Forms.TabPage
    Friend WithEvents InventoryRecieptSelector1 As InventoryRecieptSelector
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsAvaliableOnlineDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MarketingTextDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarketingNotesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrderDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountFullDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentCreditDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentDebitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents glabel1 As Dramelio.Controls.gLabel
    Friend WithEvents btnAddNewModfOption As Dramelio.POS.UI.POSButton
    Friend WithEvents gvModiferOptions As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents NameDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkDefulatColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClnRemoveItem As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents gvPList As ItemPriceEditBlock
    Friend WithEvents NameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountIDDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsAvaliableOnlineDataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MarketingTextDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarketingNotesDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrderDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ListIDDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountFullDescDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentCreditDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentDebitDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
