<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobPMTAppliedList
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Panel1 As System.Windows.Forms.Panel
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobPMTAppliedList))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim Panel2 As System.Windows.Forms.Panel
        Me.PosDataGrid1 = New Dramelio.POS.UI.POSDataGrid
        Me.PMtsBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label6 = New Dramelio.POS.UI.POSLabel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PosLabel1 = New Dramelio.POS.UI.POSLabel
        Me.gvTotals = New Dramelio.POS.UI.POSDataGrid
        Me.TitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CsITemsTotals = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.PaymentOptionNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RemoveCln = New System.Windows.Forms.DataGridViewImageColumn
        Me.clnRemoveTxt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Panel1 = New System.Windows.Forms.Panel
        Panel2 = New System.Windows.Forms.Panel
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PMtsBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CsITemsTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PosDataGrid1
        '
        Me.PosDataGrid1.AllowUserToAddRows = False
        Me.PosDataGrid1.AllowUserToDeleteRows = False
        Me.PosDataGrid1.AllowUserToResizeColumns = False
        Me.PosDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.PosDataGrid1.AutoGenerateColumns = False
        Me.PosDataGrid1.BackgroundColor = System.Drawing.Color.LightSlateGray
        Me.PosDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PosDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PosDataGrid1.ColumnHeadersHeight = 25
        Me.PosDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PosDataGrid1.ColumnHeadersVisible = False
        Me.PosDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PaymentOptionNameDataGridViewTextBoxColumn, Me.AmountDataGridViewTextBoxColumn, Me.RemoveCln, Me.clnRemoveTxt})
        Me.PosDataGrid1.DataSource = Me.PMtsBs
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PosDataGrid1.DefaultCellStyle = DataGridViewCellStyle7
        Me.PosDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosDataGrid1.Location = New System.Drawing.Point(0, 35)
        Me.PosDataGrid1.Margin = New System.Windows.Forms.Padding(0)
        Me.PosDataGrid1.MultiSelect = False
        Me.PosDataGrid1.Name = "PosDataGrid1"
        Me.PosDataGrid1.PrintingHeader = Nothing
        Me.PosDataGrid1.ReadOnly = True
        Me.PosDataGrid1.RowHeadersVisible = False
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.AliceBlue
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightSteelBlue
        Me.PosDataGrid1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosDataGrid1.RowTemplate.Height = 35
        Me.PosDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PosDataGrid1.Size = New System.Drawing.Size(473, 261)
        Me.PosDataGrid1.TabIndex = 0
        Me.PosDataGrid1.ThemeObjectKey = Nothing
        '
        'PMtsBs
        '
        Me.PMtsBs.DataSource = GetType(Dramelio.Payments.CasePayment)
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.IsMarked = False
        Me.Label6.KeyboardFormTitle = Nothing
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.MinimumSize = New System.Drawing.Size(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.OpenKeybaordOnFocus = False
        Me.Label6.Padding = New System.Windows.Forms.Padding(0)
        Me.Label6.Size = New System.Drawing.Size(473, 35)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Payments"
        Me.Label6.UseCompatibleTextRendering = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Panel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(481, 506)
        Me.TableLayoutPanel1.TabIndex = 30
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.Navy
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PosLabel1.IsMarked = False
        Me.PosLabel1.KeyboardFormTitle = Nothing
        Me.PosLabel1.Location = New System.Drawing.Point(0, 0)
        Me.PosLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.OpenKeybaordOnFocus = False
        Me.PosLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.Size = New System.Drawing.Size(473, 35)
        Me.PosLabel1.TabIndex = 33
        Me.PosLabel1.Text = "Summary"
        Me.PosLabel1.UseCompatibleTextRendering = True
        '
        'gvTotals
        '
        Me.gvTotals.AllowUserToAddRows = False
        Me.gvTotals.AllowUserToDeleteRows = False
        Me.gvTotals.AllowUserToResizeColumns = False
        Me.gvTotals.AllowUserToResizeRows = False
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.DarkOliveGreen
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.DarkOliveGreen
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.White
        Me.gvTotals.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.gvTotals.AutoGenerateColumns = False
        Me.gvTotals.BackgroundColor = System.Drawing.Color.LightSlateGray
        Me.gvTotals.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvTotals.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTotals.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvTotals.ColumnHeadersVisible = False
        Me.gvTotals.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TitleDataGridViewTextBoxColumn, Me.ValueDataGridViewTextBoxColumn})
        Me.gvTotals.DataSource = Me.CsITemsTotals
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.DarkOliveGreen
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DarkOliveGreen
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Linen
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvTotals.DefaultCellStyle = DataGridViewCellStyle9
        Me.gvTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTotals.GridColor = System.Drawing.Color.LightSlateGray
        Me.gvTotals.Location = New System.Drawing.Point(0, 35)
        Me.gvTotals.Margin = New System.Windows.Forms.Padding(0)
        Me.gvTotals.MultiSelect = False
        Me.gvTotals.Name = "gvTotals"
        Me.gvTotals.PrintingHeader = Nothing
        Me.gvTotals.ReadOnly = True
        Me.gvTotals.RowHeadersVisible = False
        Me.gvTotals.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.LightSlateGray
        Me.gvTotals.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvTotals.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LightSlateGray
        Me.gvTotals.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvTotals.RowTemplate.Height = 30
        Me.gvTotals.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.gvTotals.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTotals.Size = New System.Drawing.Size(473, 159)
        Me.gvTotals.TabIndex = 32
        Me.gvTotals.ThemeObjectKey = Nothing
        '
        'TitleDataGridViewTextBoxColumn
        '
        Me.TitleDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TitleDataGridViewTextBoxColumn.DataPropertyName = "Title"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn"
        Me.TitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.Format = "C2"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.ValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.ValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        Me.ValueDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CsITemsTotals
        '
        Me.CsITemsTotals.DataSource = GetType(Dramelio.Order.Expenses.CaseExpenseCollection)
        '
        'Panel1
        '
        Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel1.Controls.Add(Me.TableLayoutPanel2)
        Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Panel1.Location = New System.Drawing.Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New System.Drawing.Size(475, 196)
        Panel1.TabIndex = 31
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gvTotals, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.PosLabel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(473, 194)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel2.Controls.Add(Me.TableLayoutPanel3)
        Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Panel2.Location = New System.Drawing.Point(3, 205)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(475, 298)
        Panel2.TabIndex = 32
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.PosDataGrid1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(473, 296)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'PaymentOptionNameDataGridViewTextBoxColumn
        '
        Me.PaymentOptionNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PaymentOptionNameDataGridViewTextBoxColumn.DataPropertyName = "PaymentOptionName"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Yellow
        Me.PaymentOptionNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.PaymentOptionNameDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.PaymentOptionNameDataGridViewTextBoxColumn.Name = "PaymentOptionNameDataGridViewTextBoxColumn"
        Me.PaymentOptionNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Yellow
        Me.AmountDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Amount2"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        '
        'RemoveCln
        '
        Me.RemoveCln.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.NullValue = CType(resources.GetObject("DataGridViewCellStyle4.NullValue"), Object)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Yellow
        Me.RemoveCln.DefaultCellStyle = DataGridViewCellStyle4
        Me.RemoveCln.HeaderText = ""
        Me.RemoveCln.Name = "RemoveCln"
        Me.RemoveCln.ReadOnly = True
        Me.RemoveCln.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RemoveCln.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.RemoveCln.Width = 5
        '
        'clnRemoveTxt
        '
        Me.clnRemoveTxt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.clnRemoveTxt.DefaultCellStyle = DataGridViewCellStyle5
        Me.clnRemoveTxt.HeaderText = "Column1"
        Me.clnRemoveTxt.Name = "clnRemoveTxt"
        Me.clnRemoveTxt.ReadOnly = True
        Me.clnRemoveTxt.Width = 5
        '
        'JobPMTAppliedList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "JobPMTAppliedList"
        Me.Size = New System.Drawing.Size(481, 506)
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PMtsBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CsITemsTotals, System.ComponentModel.ISupportInitialize).EndInit()
        Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PosDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents PMtsBs As System.Windows.Forms.BindingSource
    Friend WithEvents Label6 As Dramelio.POS.UI.POSLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CsITemsTotals As System.Windows.Forms.BindingSource
    Friend WithEvents gvTotals As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosLabel1 As Dramelio.POS.UI.POSLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PaymentOptionNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemoveCln As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clnRemoveTxt As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
