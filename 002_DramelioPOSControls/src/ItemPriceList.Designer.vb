Partial Class ItemPriceList
    Inherits System.Windows.Forms.Control

    Private WithEvents gvPL As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PriceListsBindingSource As System.Windows.Forms.BindingSource

    Private Sub InitializeComponent()
        Me.gvPL = New Dramelio.POS.UI.POSDataGrid
        Me.components = New System.ComponentModel.Container
        Me.PriceListsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.PriceListsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PriceListsBindingSource
        '
        Me.PriceListsBindingSource.DataSource = GetType(Dramelio.Pricing.PriceListCollection)
        '
        'gvPL
        '
        Me.gvPL.AllowUserToAddRows = False
        Me.gvPL.AllowUserToDeleteRows = False
        Me.gvPL.AllowUserToResizeColumns = False
        Me.gvPL.AllowUserToResizeRows = False
        Me.gvPL.AutoGenerateColumns = False
        Me.gvPL.BackgroundColor = System.Drawing.Color.SlateGray
        Me.gvPL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvPL.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvPL.ColumnHeadersHeight = 25
        Me.gvPL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvPL.ColumnHeadersVisible = False
        Me.gvPL.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.NameDataGridViewTextBoxColumn1, Me.Column2, Me.Column3})
        Me.gvPL.DataSource = Me.PriceListsBindingSource
        Me.gvPL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Location = New System.Drawing.Point(457, 1)
        Me.gvPL.Margin = New System.Windows.Forms.Padding(1)
        Me.gvPL.MultiSelect = False
        Me.Name = "gvPriceLists"
        Me.gvPL.PrintingHeader = Nothing
        Me.gvPL.ReadOnly = True
        Me.gvPL.RowHeadersVisible = False
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DStRegular.BackColor = System.Drawing.Color.SlateGray
        Me.DStRegular.ForeColor = System.Drawing.Color.White
        Me.DStRegular.SelectionBackColor = System.Drawing.Color.SlateGray
        Me.DStRegular.SelectionForeColor = System.Drawing.Color.White
        Me.DStPriceTitle.BackColor = System.Drawing.Color.SlateGray
        Me.DStPriceTitle.Font = New System.Drawing.Font(Me.Font, System.Drawing.FontStyle.Bold)
        Me.DStPriceTitle.ForeColor = System.Drawing.Color.White
        Me.DStPriceTitle.SelectionBackColor = System.Drawing.Color.SlateGray
        Me.DStPriceTitle.SelectionForeColor = System.Drawing.Color.White
        Me.DStPriceTitle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column1.DefaultCellStyle = Me.DStPriceTitle
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 5
        '
        'NameDataGridViewTextBoxColumn1
        '
        Me.NameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NameDataGridViewTextBoxColumn1.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn1.DefaultCellStyle = Me.DStRegular
        Me.NameDataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn1.Name = "NameDataGridViewTextBoxColumn1"
        Me.NameDataGridViewTextBoxColumn1.ReadOnly = True
        Me.NameDataGridViewTextBoxColumn1.Width = 5
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.DefaultCellStyle = Me.DStPriceTitle
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DStPrice.BackColor = System.Drawing.Color.White
        Me.DStPrice.ForeColor = System.Drawing.Color.Black
        Me.DStPrice.SelectionBackColor = System.Drawing.Color.White
        Me.DStPrice.SelectionForeColor = System.Drawing.Color.Black
        Me.Column3.DefaultCellStyle = Me.DStPrice
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 5
        '
        ' gvPL
        '
        Me.gvPL.RowTemplate.Height = 28
        Me.gvPL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Size = New System.Drawing.Size(454, 335)
        Me.TabIndex = 49
        Me.gvPL.ThemeObjectKey = Nothing
        '
        'ItemPriceList
        '
        Me.Controls.Add(Me.gvPL)
        Me.gvPL.RowTemplate.Height = 28
        CType(Me.PriceListsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)


    End Sub

End Class
