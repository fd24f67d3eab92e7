<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportEditor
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ParmeterDTS As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim ParameterValueDTS As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.gvTotals = New Dramelio.POS.UI.POSDataGrid
        Me.txtTotalSQL = New Dramelio.POS.UI.POSTextBox
        Me.rptBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.PosLabel2 = New Dramelio.POS.UI.POSLabel
        Me.PosTextBox2 = New Dramelio.POS.UI.POSTextBox
        Me.PosLabel1 = New Dramelio.POS.UI.POSLabel
        Me.dg = New Dramelio.POS.UI.POSDataGrid
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.dgParms = New Dramelio.POS.UI.POSDataGrid
        Me.ParmeterCln = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ParameterValueCln = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnPreview = New Dramelio.POS.UI.POSButton
        Me.PosTextBox1 = New Dramelio.POS.UI.POSTextBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelTextBox1 = New LabelTextBox
        Me.LabelTextBox2 = New LabelTextBox
        Me.GaRadioButton1 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton2 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton3 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton4 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton5 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton6 = New Dramelio.Controls.GACheckBox
        Me.GaRadioButton7 = New Dramelio.Controls.GACheckBox
        Me.rptOptions = New ReporterOptionsV2
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rptBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.dgParms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvTotals, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTotalSQL, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosTextBox2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dg, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rptOptions, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(614, 404)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'gvTotals
        '
        Me.gvTotals.AllowUserToAddRows = False
        Me.gvTotals.AllowUserToDeleteRows = False
        Me.gvTotals.AllowUserToResizeColumns = False
        Me.gvTotals.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvTotals.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvTotals.BackgroundColor = System.Drawing.Color.White
        Me.gvTotals.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvTotals.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTotals.ColumnHeadersHeight = 30
        Me.gvTotals.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvTotals, 2)
        Me.gvTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTotals.Location = New System.Drawing.Point(260, 254)
        Me.gvTotals.MultiSelect = False
        Me.gvTotals.Name = "gvTotals"
        Me.gvTotals.PrintingHeader = Nothing
        Me.gvTotals.ReadOnly = True
        Me.gvTotals.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.gvTotals.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.gvTotals.RowTemplate.Height = 28
        Me.gvTotals.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTotals.Size = New System.Drawing.Size(350, 146)
        Me.gvTotals.TabIndex = 13
        Me.gvTotals.ThemeObjectKey = Nothing
        '
        'txtTotalSQL
        '
        Me.txtTotalSQL.CustomFormat = Nothing
        Me.txtTotalSQL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.rptBS, "BaseTotalSql", True))
        Me.txtTotalSQL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTotalSQL.FocussedColor = System.Drawing.Color.Transparent
        Me.txtTotalSQL.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTotalSQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.txtTotalSQL.IsMarked = False
        Me.txtTotalSQL.KeyboardFormTitle = Nothing
        Me.txtTotalSQL.Location = New System.Drawing.Point(260, 81)
        Me.txtTotalSQL.Multiline = True
        Me.txtTotalSQL.Name = "txtTotalSQL"
        Me.txtTotalSQL.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtTotalSQL.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTotalSQL.OpenKeybaordOnFocus = False
        Me.TableLayoutPanel1.SetRowSpan(Me.txtTotalSQL, 2)
        Me.txtTotalSQL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTotalSQL.Size = New System.Drawing.Size(177, 166)
        Me.txtTotalSQL.TabIndex = 11
        Me.txtTotalSQL.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTotalSQL.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTotalSQL.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'rptBS
        '
        Me.rptBS.DataSource = GetType(Dramelio.Reports.Report)
        '
        'PosLabel2
        '
        Me.PosLabel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel2.FocussedColor = System.Drawing.Color.Wheat
        Me.PosLabel2.FocussedForeColor = System.Drawing.Color.Navy
        Me.PosLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel2.ForeColor = System.Drawing.Color.White
        Me.PosLabel2.IsMarked = False
        Me.PosLabel2.KeyboardFormTitle = Nothing
        Me.PosLabel2.Location = New System.Drawing.Point(4, 78)
        Me.PosLabel2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel2.Name = "PosLabel2"
        Me.PosLabel2.OpenKeybaordOnFocus = False
        Me.PosLabel2.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel2.SelectionStart = 5
        Me.PosLabel2.Size = New System.Drawing.Size(65, 20)
        Me.PosLabel2.TabIndex = 2
        Me.PosLabel2.Text = "Get"
        Me.PosLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosLabel2.UseCompatibleTextRendering = True
        Me.PosLabel2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PosTextBox2
        '
        Me.PosTextBox2.CustomFormat = Nothing
        Me.PosTextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.rptBS, "BaseSQL", True))
        Me.PosTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox2.FocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox2.FocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.PosTextBox2.IsMarked = False
        Me.PosTextBox2.KeyboardFormTitle = Nothing
        Me.PosTextBox2.Location = New System.Drawing.Point(76, 81)
        Me.PosTextBox2.Multiline = True
        Me.PosTextBox2.Name = "PosTextBox2"
        Me.PosTextBox2.NotFocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox2.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox2.OpenKeybaordOnFocus = False
        Me.TableLayoutPanel1.SetRowSpan(Me.PosTextBox2, 2)
        Me.PosTextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PosTextBox2.Size = New System.Drawing.Size(177, 166)
        Me.PosTextBox2.TabIndex = 3
        Me.PosTextBox2.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox2.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.PosTextBox2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.FocussedColor = System.Drawing.Color.Wheat
        Me.PosLabel1.FocussedForeColor = System.Drawing.Color.Navy
        Me.PosLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel1.ForeColor = System.Drawing.Color.White
        Me.PosLabel1.IsMarked = False
        Me.PosLabel1.KeyboardFormTitle = Nothing
        Me.PosLabel1.Location = New System.Drawing.Point(4, 52)
        Me.PosLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.OpenKeybaordOnFocus = False
        Me.PosLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.SelectionStart = 12
        Me.PosLabel1.Size = New System.Drawing.Size(65, 25)
        Me.PosLabel1.TabIndex = 0
        Me.PosLabel1.Text = "Report Title"
        Me.PosLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosLabel1.UseCompatibleTextRendering = True
        Me.PosLabel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'dg
        '
        Me.dg.AllowUserToAddRows = False
        Me.dg.AllowUserToDeleteRows = False
        Me.dg.AllowUserToResizeColumns = False
        Me.dg.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dg.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dg.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dg.ColumnHeadersHeight = 30
        Me.dg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.TableLayoutPanel1.SetColumnSpan(Me.dg, 2)
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(4, 254)
        Me.dg.MultiSelect = False
        Me.dg.Name = "dg"
        Me.dg.PrintingHeader = Nothing
        Me.dg.ReadOnly = True
        Me.dg.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.dg.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dg.RowTemplate.Height = 28
        Me.dg.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg.Size = New System.Drawing.Size(249, 146)
        Me.dg.TabIndex = 4
        Me.dg.ThemeObjectKey = Nothing
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.DarkGray
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Controls.Add(Me.dgParms)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(442, 53)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(170, 196)
        Me.FlowLayoutPanel1.TabIndex = 6
        '
        'dgParms
        '
        Me.dgParms.AllowUserToAddRows = False
        Me.dgParms.AllowUserToDeleteRows = False
        Me.dgParms.AllowUserToResizeColumns = False
        Me.dgParms.AllowUserToResizeRows = False
        Me.dgParms.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgParms.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgParms.ColumnHeadersHeight = 25
        Me.dgParms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgParms.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ParmeterCln, Me.ParameterValueCln})
        Me.dgParms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgParms.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Script
        Me.dgParms.Location = New System.Drawing.Point(1, 1)
        Me.dgParms.Margin = New System.Windows.Forms.Padding(1)
        Me.dgParms.MultiSelect = False
        Me.dgParms.Name = "dgParms"
        Me.dgParms.PrintingHeader = Nothing
        Me.dgParms.ReadOnly = True
        Me.dgParms.RowHeadersVisible = False
        Me.dgParms.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgParms.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgParms.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.dgParms.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgParms.RowTemplate.Height = 28
        Me.dgParms.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgParms.Size = New System.Drawing.Size(0, 144)
        Me.dgParms.TabIndex = 10
        Me.dgParms.ThemeObjectKey = Nothing
        '
        'ParmeterCln
        '
        Me.ParmeterCln.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        ParmeterDTS.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        ParmeterDTS.SelectionForeColor = System.Drawing.Color.Black
        Me.ParmeterCln.DefaultCellStyle = ParmeterDTS
        Me.ParmeterCln.HeaderText = "Parmeter"
        Me.ParmeterCln.Name = "ParmeterCln"
        Me.ParmeterCln.ReadOnly = True
        Me.ParmeterCln.Width = 82
        '
        'ParameterValueCln
        '
        Me.ParameterValueCln.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        ParameterValueDTS.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        ParameterValueDTS.SelectionForeColor = System.Drawing.Color.Black
        Me.ParameterValueCln.DefaultCellStyle = ParameterValueDTS
        Me.ParameterValueCln.HeaderText = "Value"
        Me.ParameterValueCln.Name = "ParameterValueCln"
        Me.ParameterValueCln.ReadOnly = True
        Me.ParameterValueCln.Width = 62
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnPreview, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PosTextBox1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(73, 52)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(367, 25)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'btnPreview
        '
        Me.btnPreview.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPreview.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPreview.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreview.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnPreview.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPreview.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPreview.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPreview.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnPreview.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPreview.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPreview.Location = New System.Drawing.Point(295, 2)
        Me.btnPreview.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnPreview.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPreview.Size = New System.Drawing.Size(69, 21)
        Me.btnPreview.TabIndex = 10
        Me.btnPreview.Text = "Preview"
        '
        'PosTextBox1
        '
        Me.PosTextBox1.CustomFormat = Nothing
        Me.PosTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.rptBS, "ReportTitle", True))
        Me.PosTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.IsMarked = False
        Me.PosTextBox1.KeyboardFormTitle = Nothing
        Me.PosTextBox1.Location = New System.Drawing.Point(3, 3)
        Me.PosTextBox1.Name = "PosTextBox1"
        Me.PosTextBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.OpenKeybaordOnFocus = False
        Me.PosTextBox1.Size = New System.Drawing.Size(286, 22)
        Me.PosTextBox1.TabIndex = 1
        Me.PosTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.PosTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(628, 440)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(620, 410)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Get"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(620, 410)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Settings"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 291.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 236.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.LabelTextBox1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelTextBox2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton1, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton2, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton3, 1, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton4, 1, 5)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton5, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton6, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.GaRadioButton7, 2, 4)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 12
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(614, 404)
        Me.TableLayoutPanel3.TabIndex = 3
        '
        'LabelTextBox1
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.LabelTextBox1, 2)
        Me.LabelTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.rptBS, "ExtendedProperites", True))
        Me.LabelTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTextBox1.Location = New System.Drawing.Point(1, 1)
        Me.LabelTextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.LabelTextBox1.MaxLength = 32767
        Me.LabelTextBox1.MultiLine = True
        Me.LabelTextBox1.Name = "LabelTextBox1"
        Me.LabelTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LabelTextBox1.Size = New System.Drawing.Size(376, 51)
        Me.LabelTextBox1.TabIndex = 0
        Me.LabelTextBox1.Title = "Report Properites:"
        Me.LabelTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LabelTextBox2
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.LabelTextBox2, 2)
        Me.LabelTextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.rptBS, "TotalExtendedProperites", True))
        Me.LabelTextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LabelTextBox2.Location = New System.Drawing.Point(1, 54)
        Me.LabelTextBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.LabelTextBox2.MaxLength = 32767
        Me.LabelTextBox2.MultiLine = True
        Me.LabelTextBox2.Name = "LabelTextBox2"
        Me.LabelTextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.LabelTextBox2.Size = New System.Drawing.Size(376, 75)
        Me.LabelTextBox2.TabIndex = 1
        Me.LabelTextBox2.Title = "Total Properites:"
        Me.LabelTextBox2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GaRadioButton1
        '
        Me.GaRadioButton1.AutoSize = True
        Me.GaRadioButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.BaseControl = Me.GaRadioButton1
        Me.GaRadioButton1.FadeApperance.BorderWidth = 0
        Me.GaRadioButton1.FadeApperance.Checked = False
        Me.GaRadioButton1.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton1.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton1.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton1.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton1.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton1.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton1.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton1.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton1.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton1.Location = New System.Drawing.Point(90, 133)
        Me.GaRadioButton1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton1.Name = "GaRadioButton1"
        Me.GaRadioButton1.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton1.Size = New System.Drawing.Size(146, 18)
        Me.GaRadioButton1.TabIndex = 2
        Me.GaRadioButton1.Tag = "HideColumns"
        Me.GaRadioButton1.Text = " Hide Column Headers"
        Me.GaRadioButton1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton1.TransparentPercentage = 50
        Me.GaRadioButton1.UseVisualStyleBackColor = True
        '
        'GaRadioButton2
        '
        Me.GaRadioButton2.AutoSize = True
        Me.GaRadioButton2.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.BaseControl = Me.GaRadioButton2
        Me.GaRadioButton2.FadeApperance.BorderWidth = 0
        Me.GaRadioButton2.FadeApperance.Checked = False
        Me.GaRadioButton2.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton2.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton2.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton2.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton2.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton2.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton2.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton2.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton2.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton2.Location = New System.Drawing.Point(90, 158)
        Me.GaRadioButton2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton2.Name = "GaRadioButton2"
        Me.GaRadioButton2.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton2.Size = New System.Drawing.Size(161, 18)
        Me.GaRadioButton2.TabIndex = 2
        Me.GaRadioButton2.Tag = "DisableGrouping"
        Me.GaRadioButton2.Text = " Disable Grouping Option"
        Me.GaRadioButton2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton2.TransparentPercentage = 50
        Me.GaRadioButton2.UseVisualStyleBackColor = True
        '
        'GaRadioButton3
        '
        Me.GaRadioButton3.AutoSize = True
        Me.GaRadioButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.BaseControl = Me.GaRadioButton3
        Me.GaRadioButton3.FadeApperance.BorderWidth = 0
        Me.GaRadioButton3.FadeApperance.Checked = False
        Me.GaRadioButton3.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton3.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton3.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton3.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton3.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton3.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton3.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton3.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton3.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton3.Location = New System.Drawing.Point(90, 183)
        Me.GaRadioButton3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton3.Name = "GaRadioButton3"
        Me.GaRadioButton3.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton3.Size = New System.Drawing.Size(110, 18)
        Me.GaRadioButton3.TabIndex = 2
        Me.GaRadioButton3.Tag = "DDSort"
        Me.GaRadioButton3.Text = " Disable Sorting"
        Me.GaRadioButton3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton3.TransparentPercentage = 50
        Me.GaRadioButton3.UseVisualStyleBackColor = True
        '
        'GaRadioButton4
        '
        Me.GaRadioButton4.AutoSize = True
        Me.GaRadioButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.BaseControl = Me.GaRadioButton4
        Me.GaRadioButton4.FadeApperance.BorderWidth = 0
        Me.GaRadioButton4.FadeApperance.Checked = False
        Me.GaRadioButton4.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton4.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton4.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton4.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton4.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton4.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton4.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton4.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton4.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton4.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton4.Location = New System.Drawing.Point(90, 208)
        Me.GaRadioButton4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton4.Name = "GaRadioButton4"
        Me.GaRadioButton4.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton4.Size = New System.Drawing.Size(132, 18)
        Me.GaRadioButton4.TabIndex = 2
        Me.GaRadioButton4.Tag = "EnableMR"
        Me.GaRadioButton4.Text = " Enable Max Return"
        Me.GaRadioButton4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton4.TransparentPercentage = 50
        Me.GaRadioButton4.UseVisualStyleBackColor = True
        '
        'GaRadioButton5
        '
        Me.GaRadioButton5.AutoSize = True
        Me.GaRadioButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.BaseControl = Me.GaRadioButton5
        Me.GaRadioButton5.FadeApperance.BorderWidth = 0
        Me.GaRadioButton5.FadeApperance.Checked = False
        Me.GaRadioButton5.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton5.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton5.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton5.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton5.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton5.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton5.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton5.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton5.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton5.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton5.Location = New System.Drawing.Point(381, 133)
        Me.GaRadioButton5.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton5.Name = "GaRadioButton5"
        Me.GaRadioButton5.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton5.Size = New System.Drawing.Size(146, 18)
        Me.GaRadioButton5.TabIndex = 2
        Me.GaRadioButton5.Tag = "DisableToday"
        Me.GaRadioButton5.Text = " Disable Today Option"
        Me.GaRadioButton5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton5.TransparentPercentage = 50
        Me.GaRadioButton5.UseVisualStyleBackColor = True
        '
        'GaRadioButton6
        '
        Me.GaRadioButton6.AutoSize = True
        Me.GaRadioButton6.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.BaseControl = Me.GaRadioButton6
        Me.GaRadioButton6.FadeApperance.BorderWidth = 0
        Me.GaRadioButton6.FadeApperance.Checked = False
        Me.GaRadioButton6.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton6.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton6.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton6.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton6.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton6.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton6.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton6.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton6.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton6.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton6.Location = New System.Drawing.Point(381, 158)
        Me.GaRadioButton6.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton6.Name = "GaRadioButton6"
        Me.GaRadioButton6.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton6.Size = New System.Drawing.Size(153, 18)
        Me.GaRadioButton6.TabIndex = 2
        Me.GaRadioButton6.Tag = "DisableInterval"
        Me.GaRadioButton6.Text = " Disable Interval Option"
        Me.GaRadioButton6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton6.TransparentPercentage = 50
        Me.GaRadioButton6.UseVisualStyleBackColor = True
        '
        'GaRadioButton7
        '
        Me.GaRadioButton7.AutoSize = True
        Me.GaRadioButton7.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.BaseControl = Me.GaRadioButton7
        Me.GaRadioButton7.FadeApperance.BorderWidth = 0
        Me.GaRadioButton7.FadeApperance.Checked = False
        Me.GaRadioButton7.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton7.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GaRadioButton7.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.GaRadioButton7.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton7.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.GaRadioButton7.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton7.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton7.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaRadioButton7.ForeColor = System.Drawing.Color.White
        Me.GaRadioButton7.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GaRadioButton7.Location = New System.Drawing.Point(381, 183)
        Me.GaRadioButton7.MinimumSize = New System.Drawing.Size(0, 0)
        Me.GaRadioButton7.Name = "GaRadioButton7"
        Me.GaRadioButton7.Padding = New System.Windows.Forms.Padding(0)
        Me.GaRadioButton7.Size = New System.Drawing.Size(152, 18)
        Me.GaRadioButton7.TabIndex = 2
        Me.GaRadioButton7.Tag = "DisableArchive"
        Me.GaRadioButton7.Text = " Disable Archive Option"
        Me.GaRadioButton7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.GaRadioButton7.TransparentPercentage = 50
        Me.GaRadioButton7.UseVisualStyleBackColor = True
        '
        'rptOptions
        '
        Me.rptOptions.Chart = Nothing
        Me.rptOptions.ChartProv = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.rptOptions, 4)
        Me.rptOptions.CurrentView = ReporterOptionsV2.ReportView.Grid
        Me.rptOptions.DateCustomFormat = Nothing
        Me.rptOptions.DateFont = Nothing
        Me.rptOptions.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rptOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptOptions.EndDate = New Date(2009, 9, 29, 23, 59, 59, 0)
        Me.rptOptions.Grid = Nothing
        Me.rptOptions.IsDocked = True
        Me.rptOptions.Location = New System.Drawing.Point(4, 4)
        Me.rptOptions.Name = "ReporterOptionsV21"
        Me.rptOptions.ShowArchiveOption = True
        Me.rptOptions.ShowGrouping = False
        Me.rptOptions.ShowInterval = True
        Me.rptOptions.ShowPrint = False
        Me.rptOptions.ShowTodayOption = True
        Me.rptOptions.Size = New System.Drawing.Size(606, 44)
        Me.rptOptions.StartDate = New Date(2009, 9, 29, 0, 0, 0, 0)
        Me.rptOptions.TabIndex = 14
        Me.rptOptions.TableBaackColor = System.Drawing.Color.Linen
        Me.rptOptions.Type = ReporterOptionsV2.OptionType.Both
        Me.rptOptions.UseButton = False
        '
        'ReportEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.ForeColor = System.Drawing.Color.White
        Me.IsModal = True
        Me.Name = "ReportEditor"
        Me.ShowDelete = True
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.gvTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rptBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.dgParms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PosLabel1 As Dramelio.POS.UI.POSLabel
    Friend WithEvents PosTextBox1 As Dramelio.POS.UI.POSTextBox
    Friend WithEvents PosLabel2 As Dramelio.POS.UI.POSLabel
    Friend WithEvents PosTextBox2 As Dramelio.POS.UI.POSTextBox
    Friend WithEvents dg As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents rptBS As System.Windows.Forms.BindingSource
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnPreview As Dramelio.POS.UI.POSButton
    Friend WithEvents dgParms As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ParmeterCln As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ParameterValueCln As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtTotalSQL As Dramelio.POS.UI.POSTextBox
    Friend WithEvents gvTotals As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GaRadioButton1 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton2 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton3 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton4 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton5 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton6 As Dramelio.Controls.GACheckBox
    Friend WithEvents GaRadioButton7 As Dramelio.Controls.GACheckBox
    Friend WithEvents LabelTextBox2 As LabelTextBox
    Friend WithEvents LabelTextBox1 As LabelTextBox
    Friend WithEvents rptOptions As ReporterOptionsV2
End Class
