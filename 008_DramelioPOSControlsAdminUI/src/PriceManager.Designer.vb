<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PriceManager
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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

    ' NOTE: The following procedure is required by the Control Designer
    ' It can be modified using the Control Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PriceManager))
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.PosDataGrid2 = New Dramelio.POS.UI.POSDataGrid
        Me.TableTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CalcTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinChargeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Schedule = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinChargesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PriceListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblMinChargeDetails = New System.Windows.Forms.TableLayoutPanel
        Me.btnScd = New Dramelio.POS.UI.POSButton
        Me.kpMinValue = New Dramelio.Controls.gKeyPad
        Me.cboCalcType = New System.Windows.Forms.ComboBox
        Me.cboTblType = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnDeleteMinCharge = New Dramelio.POS.UI.POSButton
        Me.btnAddNewMinCharge = New Dramelio.POS.UI.POSButton
        Me.tblall = New System.Windows.Forms.TableLayoutPanel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAutoSelect = New Dramelio.POS.UI.POSCheckBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PosDataGrid1 = New Dramelio.POS.UI.POSDataGrid
        Me.ClnItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MinQuantityDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CalculationTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PriceFactorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PriceListItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tblDetails = New System.Windows.Forms.TableLayoutPanel
        Me.PosCheckBox1 = New Dramelio.POS.UI.POSCheckBox
        Me.btnPriceListScd = New Dramelio.POS.UI.POSButton
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.PosTextBox1 = New Dramelio.POS.UI.POSTextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.SelectorBLK1 = New Dramelio.POS.Controls.SelectorBLK
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New Dramelio.POS.UI.POSButton
        Me.btnSaveClose = New Dramelio.POS.UI.POSButton
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tipAuto = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label7 = New System.Windows.Forms.Label
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Label9 = New System.Windows.Forms.Label
        Label8 = New System.Windows.Forms.Label
        TableLayoutPanel3.SuspendLayout()
        CType(Me.PosDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MinChargesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PriceListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblMinChargeDetails.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tblall.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PriceListItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.tblDetails.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Label1.ForeColor = System.Drawing.Color.White
        Label1.Location = New System.Drawing.Point(3, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(190, 25)
        Label1.TabIndex = 7
        Label1.Text = "Price List Name:"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Label2.ForeColor = System.Drawing.Color.White
        Label2.Location = New System.Drawing.Point(3, 50)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(190, 25)
        Label2.TabIndex = 7
        Label2.Text = "Auto Select:"
        Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Label7.ForeColor = System.Drawing.Color.White
        Label7.Location = New System.Drawing.Point(3, 25)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(190, 25)
        Label7.TabIndex = 9
        Label7.Text = "Status:"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.ColumnCount = 2
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 366.0!))
        TableLayoutPanel3.Controls.Add(Me.PosDataGrid2, 0, 0)
        TableLayoutPanel3.Controls.Add(Me.tblMinChargeDetails, 1, 0)
        TableLayoutPanel3.Controls.Add(Me.Panel2, 0, 2)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 3
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(711, 380)
        TableLayoutPanel3.TabIndex = 0
        '
        'PosDataGrid2
        '
        Me.PosDataGrid2.AllowUserToAddRows = False
        Me.PosDataGrid2.AllowUserToDeleteRows = False
        Me.PosDataGrid2.AllowUserToResizeColumns = False
        Me.PosDataGrid2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.PosDataGrid2.AutoGenerateColumns = False
        Me.PosDataGrid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.PosDataGrid2.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PosDataGrid2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PosDataGrid2.ColumnHeadersHeight = 25
        Me.PosDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PosDataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TableTypeDataGridViewTextBoxColumn, Me.CalcTypeDataGridViewTextBoxColumn, Me.MinChargeDataGridViewTextBoxColumn, Me.Schedule})
        Me.PosDataGrid2.DataSource = Me.MinChargesBindingSource
        Me.PosDataGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosDataGrid2.Location = New System.Drawing.Point(1, 1)
        Me.PosDataGrid2.Margin = New System.Windows.Forms.Padding(1)
        Me.PosDataGrid2.MultiSelect = False
        Me.PosDataGrid2.Name = "PosDataGrid2"
        Me.PosDataGrid2.PrintingHeader = Nothing
        Me.PosDataGrid2.ReadOnly = True
        Me.PosDataGrid2.RowHeadersVisible = False
        TableLayoutPanel3.SetRowSpan(Me.PosDataGrid2, 2)
        Me.PosDataGrid2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid2.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.PosDataGrid2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.PosDataGrid2.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.PosDataGrid2.RowTemplate.Height = 28
        Me.PosDataGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PosDataGrid2.Size = New System.Drawing.Size(343, 338)
        Me.PosDataGrid2.TabIndex = 0
        Me.PosDataGrid2.ThemeObjectKey = Nothing
        Me.tipAuto.SetToolTip(Me.PosDataGrid2, "List of minimum and maxmum charges set for each table type.")
        '
        'TableTypeDataGridViewTextBoxColumn
        '
        Me.TableTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TableTypeDataGridViewTextBoxColumn.DataPropertyName = "TableType"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.TableTypeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.TableTypeDataGridViewTextBoxColumn.HeaderText = "Table Type"
        Me.TableTypeDataGridViewTextBoxColumn.Name = "TableTypeDataGridViewTextBoxColumn"
        Me.TableTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TableTypeDataGridViewTextBoxColumn.Width = 94
        '
        'CalcTypeDataGridViewTextBoxColumn
        '
        Me.CalcTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CalcTypeDataGridViewTextBoxColumn.DataPropertyName = "CalcType"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.CalcTypeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.CalcTypeDataGridViewTextBoxColumn.HeaderText = "Calc. Type"
        Me.CalcTypeDataGridViewTextBoxColumn.Name = "CalcTypeDataGridViewTextBoxColumn"
        Me.CalcTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CalcTypeDataGridViewTextBoxColumn.Width = 89
        '
        'MinChargeDataGridViewTextBoxColumn
        '
        Me.MinChargeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MinChargeDataGridViewTextBoxColumn.DataPropertyName = "MinCharge"
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.MinChargeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.MinChargeDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.MinChargeDataGridViewTextBoxColumn.Name = "MinChargeDataGridViewTextBoxColumn"
        Me.MinChargeDataGridViewTextBoxColumn.ReadOnly = True
        Me.MinChargeDataGridViewTextBoxColumn.Width = 62
        '
        'Schedule
        '
        Me.Schedule.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Schedule.DataPropertyName = "Schedule"
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Schedule.DefaultCellStyle = DataGridViewCellStyle15
        Me.Schedule.HeaderText = ""
        Me.Schedule.Name = "Schedule"
        Me.Schedule.ReadOnly = True
        '
        'MinChargesBindingSource
        '
        Me.MinChargesBindingSource.DataMember = "MinCharges"
        Me.MinChargesBindingSource.DataSource = Me.PriceListBindingSource
        '
        'PriceListBindingSource
        '
        Me.PriceListBindingSource.DataSource = GetType(Dramelio.Pricing.PriceList)
        '
        'tblMinChargeDetails
        '
        Me.tblMinChargeDetails.ColumnCount = 2
        Me.tblMinChargeDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.tblMinChargeDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMinChargeDetails.Controls.Add(Me.btnScd, 1, 3)
        Me.tblMinChargeDetails.Controls.Add(Me.kpMinValue, 1, 2)
        Me.tblMinChargeDetails.Controls.Add(Me.cboCalcType, 1, 1)
        Me.tblMinChargeDetails.Controls.Add(Label9, 0, 1)
        Me.tblMinChargeDetails.Controls.Add(Me.cboTblType, 1, 0)
        Me.tblMinChargeDetails.Controls.Add(Label8, 0, 0)
        Me.tblMinChargeDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMinChargeDetails.Location = New System.Drawing.Point(348, 3)
        Me.tblMinChargeDetails.Name = "tblMinChargeDetails"
        Me.tblMinChargeDetails.RowCount = 5
        TableLayoutPanel3.SetRowSpan(Me.tblMinChargeDetails, 3)
        Me.tblMinChargeDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblMinChargeDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblMinChargeDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 275.0!))
        Me.tblMinChargeDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.tblMinChargeDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tblMinChargeDetails.Size = New System.Drawing.Size(360, 374)
        Me.tblMinChargeDetails.TabIndex = 1
        Me.tblMinChargeDetails.Visible = False
        '
        'btnScd
        '
        Me.btnScd.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnScd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnScd.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnScd.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnScd.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnScd.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnScd.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnScd.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.BlackLight
        Me.btnScd.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnScd.FadeApperance.IsFaded = True
        Me.btnScd.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnScd.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnScd.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnScd.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnScd.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnScd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnScd.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnScd.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnScd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnScd.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnScd.ForeColor = System.Drawing.Color.White
        Me.btnScd.Location = New System.Drawing.Point(90, 325)
        Me.btnScd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnScd.Name = "btnScd"
        Me.btnScd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnScd.Size = New System.Drawing.Size(267, 42)
        Me.btnScd.TabIndex = 18
        Me.btnScd.Text = "Schedule"
        '
        'kpMinValue
        '
        Me.kpMinValue.BackColor = System.Drawing.Color.SlateGray
        Me.kpMinValue.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.kpMinValue.CancelImage = CType(resources.GetObject("kpMinValue.CancelImage"), System.Drawing.Image)
        Me.kpMinValue.CancelTitle = "Cancel  "
        Me.kpMinValue.ColorStyle = Dramelio.Controls.FadedColorStyle.Blue
        Me.kpMinValue.CustomFormat = Nothing
        Me.kpMinValue.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.MinChargesBindingSource, "MinCharge", True))
        Me.kpMinValue.DataBindings.Add(New System.Windows.Forms.Binding("Value2", Me.MinChargesBindingSource, "MaxCharge", True))
        Me.kpMinValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kpMinValue.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.kpMinValue.EnterImage = CType(resources.GetObject("kpMinValue.EnterImage"), System.Drawing.Image)
        Me.kpMinValue.EnterTitle = "   Enter"
        Me.kpMinValue.FirstTitle = "Min. Charge"
        Me.kpMinValue.FocussedColor = System.Drawing.Color.DarkGreen
        Me.kpMinValue.FocussedForeColor = System.Drawing.Color.White
        Me.kpMinValue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kpMinValue.ForeColor = System.Drawing.Color.White
        Me.kpMinValue.Format = Dramelio.Controls.StringFormatType.CurrencyString
        Me.kpMinValue.Format2 = Dramelio.Controls.StringFormatType.CurrencyString
        Me.kpMinValue.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.Orange
        Me.kpMinValue.IsNumuric = False
        Me.kpMinValue.KeysForeColor = System.Drawing.Color.Black
        Me.kpMinValue.Location = New System.Drawing.Point(88, 51)
        Me.kpMinValue.Margin = New System.Windows.Forms.Padding(1)
        Me.kpMinValue.MinimumSize = New System.Drawing.Size(265, 245)
        Me.kpMinValue.Name = "kpMinValue"
        Me.kpMinValue.SecondTitle = "Max. Charge"
        Me.kpMinValue.Show2TextBoxes = True
        Me.kpMinValue.ShowDot = True
        Me.kpMinValue.ShowFirstTitles = True
        Me.kpMinValue.ShowHeader = True
        Me.kpMinValue.ShowSecondTitles = True
        Me.kpMinValue.Size = New System.Drawing.Size(271, 273)
        Me.kpMinValue.Style = Dramelio.Controls.gKeyPad.ControlAttachType.Pad
        Me.kpMinValue.TabIndex = 17
        Me.kpMinValue.Text2 = "0"
        Me.tipAuto.SetToolTip(Me.kpMinValue, "Minimum And Maxmum Charges are calculated from the subtotal.")
        Me.kpMinValue.UseLabels = True
        Me.kpMinValue.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kpMinValue.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboCalcType
        '
        Me.cboCalcType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.MinChargesBindingSource, "CalcType", True))
        Me.cboCalcType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCalcType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCalcType.FormattingEnabled = True
        Me.cboCalcType.Location = New System.Drawing.Point(90, 28)
        Me.cboCalcType.Name = "cboCalcType"
        Me.cboCalcType.Size = New System.Drawing.Size(267, 22)
        Me.cboCalcType.TabIndex = 13
        Me.tipAuto.SetToolTip(Me.cboCalcType, "Calculation type either for each guest subtotal or all the whole subtotal of the " & _
                "check.")
        '
        'Label9
        '
        Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Label9.ForeColor = System.Drawing.Color.White
        Label9.Location = New System.Drawing.Point(3, 25)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(81, 25)
        Label9.TabIndex = 12
        Label9.Text = "Calc. Type:"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboTblType
        '
        Me.cboTblType.DataBindings.Add(New System.Windows.Forms.Binding("SelectedItem", Me.MinChargesBindingSource, "TableType", True))
        Me.cboTblType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTblType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTblType.FormattingEnabled = True
        Me.cboTblType.Location = New System.Drawing.Point(90, 3)
        Me.cboTblType.Name = "cboTblType"
        Me.cboTblType.Size = New System.Drawing.Size(267, 22)
        Me.cboTblType.TabIndex = 11
        '
        'Label8
        '
        Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Label8.ForeColor = System.Drawing.Color.White
        Label8.Location = New System.Drawing.Point(3, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(81, 25)
        Label8.TabIndex = 10
        Label8.Text = "Table Type:"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDeleteMinCharge)
        Me.Panel2.Controls.Add(Me.btnAddNewMinCharge)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 341)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(343, 38)
        Me.Panel2.TabIndex = 2
        '
        'btnDeleteMinCharge
        '
        Me.btnDeleteMinCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDeleteMinCharge.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnDeleteMinCharge.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.RedLight
        Me.btnDeleteMinCharge.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnDeleteMinCharge.FadeApperance.IsFaded = True
        Me.btnDeleteMinCharge.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDeleteMinCharge.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnDeleteMinCharge.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDeleteMinCharge.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnDeleteMinCharge.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnDeleteMinCharge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDeleteMinCharge.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnDeleteMinCharge.ForeColor = System.Drawing.Color.White
        Me.btnDeleteMinCharge.Location = New System.Drawing.Point(63, 0)
        Me.btnDeleteMinCharge.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnDeleteMinCharge.Name = "btnDeleteMinCharge"
        Me.btnDeleteMinCharge.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDeleteMinCharge.Size = New System.Drawing.Size(122, 38)
        Me.btnDeleteMinCharge.TabIndex = 9
        Me.btnDeleteMinCharge.Text = "Delete Selected"
        '
        'btnAddNewMinCharge
        '
        Me.btnAddNewMinCharge.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNewMinCharge.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddNewMinCharge.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Green
        Me.btnAddNewMinCharge.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddNewMinCharge.FadeApperance.IsFaded = True
        Me.btnAddNewMinCharge.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewMinCharge.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddNewMinCharge.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNewMinCharge.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnAddNewMinCharge.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddNewMinCharge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNewMinCharge.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnAddNewMinCharge.ForeColor = System.Drawing.Color.White
        Me.btnAddNewMinCharge.Location = New System.Drawing.Point(185, 0)
        Me.btnAddNewMinCharge.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNewMinCharge.Name = "btnAddNewMinCharge"
        Me.btnAddNewMinCharge.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddNewMinCharge.Size = New System.Drawing.Size(158, 38)
        Me.btnAddNewMinCharge.TabIndex = 8
        Me.btnAddNewMinCharge.Text = "Add new Min. Charge"
        '
        'tblall
        '
        Me.tblall.BackColor = System.Drawing.Color.SlateGray
        Me.tblall.ColumnCount = 2
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblall.Controls.Add(Me.GroupBox1, 1, 1)
        Me.tblall.Controls.Add(Me.TabControl1, 1, 0)
        Me.tblall.Controls.Add(Me.SelectorBLK1, 0, 0)
        Me.tblall.Controls.Add(Me.Panel1, 1, 2)
        Me.tblall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblall.Location = New System.Drawing.Point(0, 0)
        Me.tblall.Name = "tblall"
        Me.tblall.RowCount = 3
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tblall.Size = New System.Drawing.Size(841, 537)
        Me.tblall.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkAutoSelect)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(121, 453)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(1)
        Me.GroupBox1.Size = New System.Drawing.Size(719, 46)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Settings"
        '
        'chkAutoSelect
        '
        Me.chkAutoSelect.BackColor = System.Drawing.Color.SlateGray
        Me.chkAutoSelect.Checked = True
        Me.chkAutoSelect.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutoSelect.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.chkAutoSelect.FadeApperance.BackColorDark = System.Drawing.Color.SlateGray
        Me.chkAutoSelect.FadeApperance.BackColorMedium = System.Drawing.Color.DarkSlateGray
        Me.chkAutoSelect.FadeApperance.BaseControl = Me.chkAutoSelect
        Me.chkAutoSelect.FadeApperance.BorderColor = System.Drawing.Color.LightSlateGray
        Me.chkAutoSelect.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.chkAutoSelect.FadeApperance.Checked = True
        Me.chkAutoSelect.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.DarkGreen
        Me.chkAutoSelect.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.chkAutoSelect.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.SlateGray
        Me.chkAutoSelect.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.chkAutoSelect.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.DarkSlateGray
        Me.chkAutoSelect.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkAutoSelect.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.chkAutoSelect.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.chkAutoSelect.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAutoSelect.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.chkAutoSelect.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkAutoSelect.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.chkAutoSelect.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAutoSelect.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.chkAutoSelect.ForeColor = System.Drawing.Color.White
        Me.chkAutoSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAutoSelect.Location = New System.Drawing.Point(10, 16)
        Me.chkAutoSelect.MinimumSize = New System.Drawing.Size(0, 0)
        Me.chkAutoSelect.Name = "chkAutoSelect"
        Me.chkAutoSelect.Padding = New System.Windows.Forms.Padding(0)
        Me.chkAutoSelect.Size = New System.Drawing.Size(322, 28)
        Me.chkAutoSelect.TabIndex = 0
        Me.chkAutoSelect.Text = "  Auto Select Price List"
        Me.chkAutoSelect.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tipAuto.SetToolTip(Me.chkAutoSelect, " (Depending on time the system will select the appropite price list)")
        Me.chkAutoSelect.TransparentPercentage = 50
        Me.chkAutoSelect.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(121, 1)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(719, 450)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.PosDataGrid1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(711, 420)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Items"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PosDataGrid1
        '
        Me.PosDataGrid1.AllowUserToAddRows = False
        Me.PosDataGrid1.AllowUserToDeleteRows = False
        Me.PosDataGrid1.AllowUserToResizeColumns = False
        Me.PosDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.PosDataGrid1.AutoGenerateColumns = False
        Me.PosDataGrid1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PosDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PosDataGrid1.ColumnHeadersHeight = 30
        Me.PosDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PosDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ClnItemName, Me.MinQuantityDataGridViewTextBoxColumn, Me.CalculationTypeDataGridViewTextBoxColumn, Me.PriceFactorDataGridViewTextBoxColumn})
        Me.PosDataGrid1.DataSource = Me.PriceListItemBindingSource
        Me.PosDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PosDataGrid1.Margin = New System.Windows.Forms.Padding(1)
        Me.PosDataGrid1.MultiSelect = False
        Me.PosDataGrid1.Name = "PosDataGrid1"
        Me.PosDataGrid1.PrintingHeader = Nothing
        Me.PosDataGrid1.ReadOnly = True
        Me.PosDataGrid1.RowHeadersVisible = False
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.PosDataGrid1.RowTemplate.Height = 28
        Me.PosDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PosDataGrid1.Size = New System.Drawing.Size(709, 418)
        Me.PosDataGrid1.TabIndex = 8
        Me.PosDataGrid1.ThemeObjectKey = Nothing
        '
        'ClnItemName
        '
        Me.ClnItemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ClnItemName.DataPropertyName = "ItemName"
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.ClnItemName.DefaultCellStyle = DataGridViewCellStyle9
        Me.ClnItemName.HeaderText = "Item Name"
        Me.ClnItemName.Name = "ClnItemName"
        Me.ClnItemName.ReadOnly = True
        '
        'MinQuantityDataGridViewTextBoxColumn
        '
        Me.MinQuantityDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MinQuantityDataGridViewTextBoxColumn.DataPropertyName = "MinQuantity"
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.MinQuantityDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.MinQuantityDataGridViewTextBoxColumn.HeaderText = "Min. Quantity"
        Me.MinQuantityDataGridViewTextBoxColumn.Name = "MinQuantityDataGridViewTextBoxColumn"
        Me.MinQuantityDataGridViewTextBoxColumn.ReadOnly = True
        Me.MinQuantityDataGridViewTextBoxColumn.Width = 105
        '
        'CalculationTypeDataGridViewTextBoxColumn
        '
        Me.CalculationTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CalculationTypeDataGridViewTextBoxColumn.DataPropertyName = "CalculationType"
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.CalculationTypeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.CalculationTypeDataGridViewTextBoxColumn.HeaderText = "Calculation Type"
        Me.CalculationTypeDataGridViewTextBoxColumn.Name = "CalculationTypeDataGridViewTextBoxColumn"
        Me.CalculationTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CalculationTypeDataGridViewTextBoxColumn.Width = 121
        '
        'PriceFactorDataGridViewTextBoxColumn
        '
        Me.PriceFactorDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PriceFactorDataGridViewTextBoxColumn.DataPropertyName = "PriceFactor"
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Red
        Me.PriceFactorDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.PriceFactorDataGridViewTextBoxColumn.HeaderText = "Price"
        Me.PriceFactorDataGridViewTextBoxColumn.Name = "PriceFactorDataGridViewTextBoxColumn"
        Me.PriceFactorDataGridViewTextBoxColumn.ReadOnly = True
        Me.PriceFactorDataGridViewTextBoxColumn.Width = 58
        '
        'PriceListItemBindingSource
        '
        Me.PriceListItemBindingSource.DataSource = GetType(Dramelio.Pricing.PriceListItem)
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.tblDetails)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(711, 380)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Details"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tblDetails
        '
        Me.tblDetails.BackColor = System.Drawing.Color.SlateGray
        Me.tblDetails.ColumnCount = 2
        Me.tblDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.tblDetails.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblDetails.Controls.Add(Me.PosCheckBox1, 1, 2)
        Me.tblDetails.Controls.Add(Me.btnPriceListScd, 1, 3)
        Me.tblDetails.Controls.Add(Me.cboStatus, 1, 1)
        Me.tblDetails.Controls.Add(Label7, 0, 1)
        Me.tblDetails.Controls.Add(Me.PosTextBox1, 1, 0)
        Me.tblDetails.Controls.Add(Label1, 0, 0)
        Me.tblDetails.Controls.Add(Label2, 0, 2)
        Me.tblDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblDetails.Location = New System.Drawing.Point(0, 0)
        Me.tblDetails.Name = "tblDetails"
        Me.tblDetails.RowCount = 5
        Me.tblDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.tblDetails.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblDetails.Size = New System.Drawing.Size(709, 378)
        Me.tblDetails.TabIndex = 0
        '
        'PosCheckBox1
        '
        Me.PosCheckBox1.BackColor = System.Drawing.Color.SlateGray
        Me.PosCheckBox1.Checked = True
        Me.PosCheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PosCheckBox1.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.PriceListBindingSource, "AutoSelect", True))
        Me.PosCheckBox1.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.PosCheckBox1.FadeApperance.BackColorDark = System.Drawing.Color.SlateGray
        Me.PosCheckBox1.FadeApperance.BackColorMedium = System.Drawing.Color.DarkSlateGray
        Me.PosCheckBox1.FadeApperance.BaseControl = Me.PosCheckBox1
        Me.PosCheckBox1.FadeApperance.BorderColor = System.Drawing.Color.LightSlateGray
        Me.PosCheckBox1.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.PosCheckBox1.FadeApperance.Checked = True
        Me.PosCheckBox1.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.DarkGreen
        Me.PosCheckBox1.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.PosCheckBox1.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.SlateGray
        Me.PosCheckBox1.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.PosCheckBox1.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.DarkSlateGray
        Me.PosCheckBox1.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosCheckBox1.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.PosCheckBox1.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.PosCheckBox1.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosCheckBox1.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PosCheckBox1.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosCheckBox1.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.PosCheckBox1.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosCheckBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosCheckBox1.ForeColor = System.Drawing.Color.White
        Me.PosCheckBox1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PosCheckBox1.Location = New System.Drawing.Point(199, 53)
        Me.PosCheckBox1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosCheckBox1.Name = "PosCheckBox1"
        Me.PosCheckBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosCheckBox1.Size = New System.Drawing.Size(322, 19)
        Me.PosCheckBox1.TabIndex = 0
        Me.PosCheckBox1.Text = "   Use In Auto Select"
        Me.PosCheckBox1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosCheckBox1.TransparentPercentage = 50
        Me.PosCheckBox1.UseVisualStyleBackColor = False
        '
        'btnPriceListScd
        '
        Me.btnPriceListScd.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPriceListScd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPriceListScd.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnPriceListScd.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.BlackLight
        Me.btnPriceListScd.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnPriceListScd.FadeApperance.IsFaded = True
        Me.btnPriceListScd.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPriceListScd.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPriceListScd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPriceListScd.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnPriceListScd.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnPriceListScd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPriceListScd.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnPriceListScd.ForeColor = System.Drawing.Color.White
        Me.btnPriceListScd.Location = New System.Drawing.Point(199, 75)
        Me.btnPriceListScd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPriceListScd.Name = "btnPriceListScd"
        Me.btnPriceListScd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPriceListScd.Size = New System.Drawing.Size(507, 37)
        Me.btnPriceListScd.TabIndex = 19
        Me.btnPriceListScd.Text = "Schedule"
        '
        'cboStatus
        '
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(199, 28)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(507, 22)
        Me.cboStatus.TabIndex = 8
        '
        'PosTextBox1
        '
        Me.PosTextBox1.CustomFormat = Nothing
        Me.PosTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PriceListBindingSource, "Name", True))
        Me.PosTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.IsMarked = False
        Me.PosTextBox1.KeyboardFormTitle = Nothing
        Me.PosTextBox1.Location = New System.Drawing.Point(199, 3)
        Me.PosTextBox1.Name = "PosTextBox1"
        Me.PosTextBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.OpenKeybaordOnFocus = False
        Me.PosTextBox1.Size = New System.Drawing.Size(507, 22)
        Me.PosTextBox1.TabIndex = 0
        Me.PosTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.PosTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage3.Controls.Add(TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(711, 380)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Minimum/Maxmum Charges"
        '
        'SelectorBLK1
        '
        Me.SelectorBLK1.AdminMode = True
        Me.SelectorBLK1.AutoScroll = True
        Me.SelectorBLK1.ButtonHeight = 40
        Me.SelectorBLK1.Caption = Nothing
        Me.SelectorBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SelectorBLK1.ItemID = -1
        Me.SelectorBLK1.Location = New System.Drawing.Point(2, 2)
        Me.SelectorBLK1.Margin = New System.Windows.Forms.Padding(2)
        Me.SelectorBLK1.Name = "SelectorBLK1"
        Me.tblall.SetRowSpan(Me.SelectorBLK1, 3)
        Me.SelectorBLK1.SelType = Dramelio.POS.UI.SelectionType.Singe
        Me.SelectorBLK1.ShowAllButton = False
        Me.SelectorBLK1.Size = New System.Drawing.Size(116, 533)
        Me.SelectorBLK1.TabIndex = 5
        Me.SelectorBLK1.Type = Dramelio.POS.UI.SelectionListType.PriceLists
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSaveClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(120, 500)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(721, 37)
        Me.Panel1.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Maroon
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.Maroon
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.Red
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.DarkRed
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Red
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Maroon
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.DarkRed
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(477, 0)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(122, 37)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'btnSaveClose
        '
        Me.btnSaveClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSaveClose.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveClose.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.FadeApperance.IsFaded = True
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSaveClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveClose.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnSaveClose.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveClose.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnSaveClose.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.Location = New System.Drawing.Point(599, 0)
        Me.btnSaveClose.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSaveClose.Name = "btnSaveClose"
        Me.btnSaveClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSaveClose.Size = New System.Drawing.Size(122, 37)
        Me.btnSaveClose.TabIndex = 6
        Me.btnSaveClose.Text = "Close"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Schedule"
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'tipAuto
        '
        Me.tipAuto.IsBalloon = True
        Me.tipAuto.ShowAlways = True
        Me.tipAuto.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.tipAuto.ToolTipTitle = "Help"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Schedule"
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'PriceManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblall)
        Me.Name = "PriceManager"
        Me.Size = New System.Drawing.Size(841, 537)
        Me.TitleText = "Price List Manager"
        Me.Controls.SetChildIndex(Me.tblall, 0)
        TableLayoutPanel3.ResumeLayout(False)
        CType(Me.PosDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MinChargesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PriceListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblMinChargeDetails.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.tblall.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PriceListItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.tblDetails.ResumeLayout(False)
        Me.tblDetails.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblall As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SelectorBLK1 As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSaveClose As Dramelio.POS.UI.POSButton
    Friend WithEvents PosDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents PriceListItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ClnItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinQuantityDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CalculationTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceFactorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tblDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PriceListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PosTextBox1 As Dramelio.POS.UI.POSTextBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents PosDataGrid2 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents tblMinChargeDetails As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboTblType As System.Windows.Forms.ComboBox
    Public WithEvents kpMinValue As Dramelio.Controls.gKeyPad
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnDeleteMinCharge As Dramelio.POS.UI.POSButton
    Friend WithEvents btnAddNewMinCharge As Dramelio.POS.UI.POSButton
    Friend WithEvents MinChargesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboCalcType As System.Windows.Forms.ComboBox
    Friend WithEvents btnScd As Dramelio.POS.UI.POSButton
    Friend WithEvents TableTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CalcTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MinChargeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Schedule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoSelect As Dramelio.POS.UI.POSCheckBox
    Friend WithEvents tipAuto As System.Windows.Forms.ToolTip
    Friend WithEvents btnPriceListScd As Dramelio.POS.UI.POSButton
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosCheckBox1 As Dramelio.POS.UI.POSCheckBox

End Class
