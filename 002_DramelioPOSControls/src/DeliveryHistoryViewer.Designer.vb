<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DeliveryHistoryViewer
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CommonHeaderBlk1 = New Dramelio.POS.UI.CommonHeader()
        Me.GaDataGrid2 = New Dramelio.POS.UI.POSDataGrid()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSOrderBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GaDataGrid1 = New Dramelio.POS.UI.POSDataGrid()
        Me.DisplayNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtendedPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtraDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LineItemDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GaDataGrid3 = New Dramelio.POS.UI.POSDataGrid()
        Me.TitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpensesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GaDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POSOrderBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GaDataGrid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpensesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.36364!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 63.63636!))
        Me.TableLayoutPanel1.Controls.Add(Me.CommonHeaderBlk1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GaDataGrid2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GaDataGrid1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GaDataGrid3, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(897, 476)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'CommonHeaderBlk1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.CommonHeaderBlk1, 2)
        Me.CommonHeaderBlk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommonHeaderBlk1.Location = New System.Drawing.Point(4, 3)
        Me.CommonHeaderBlk1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CommonHeaderBlk1.MinimumSize = New System.Drawing.Size(0, 59)
        Me.CommonHeaderBlk1.Name = "CommonHeaderBlk1"
        Me.CommonHeaderBlk1.Size = New System.Drawing.Size(889, 59)
        Me.CommonHeaderBlk1.TabIndex = 0
        '
        'GaDataGrid2
        '
        Me.GaDataGrid2.AllowUserToAddRows = False
        Me.GaDataGrid2.AllowUserToDeleteRows = False
        Me.GaDataGrid2.AllowUserToResizeColumns = False
        Me.GaDataGrid2.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.GaDataGrid2.AutoGenerateColumns = False
        Me.GaDataGrid2.BackgroundColor = System.Drawing.Color.LightSlateGray
        Me.GaDataGrid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid2.ColumnHeadersHeight = 30
        Me.GaDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GaDataGrid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.OpenDateDataGridViewTextBoxColumn, Me.NetTotalDataGridViewTextBoxColumn})
        Me.GaDataGrid2.DataSource = Me.POSOrderBindingSource
        Me.GaDataGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid2.Location = New System.Drawing.Point(3, 66)
        Me.GaDataGrid2.MultiSelect = False
        Me.GaDataGrid2.Name = "GaDataGrid2"
        Me.GaDataGrid2.ReadOnly = True
        Me.GaDataGrid2.RowHeadersVisible = False
        Me.TableLayoutPanel1.SetRowSpan(Me.GaDataGrid2, 2)
        Me.GaDataGrid2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.LightSlateGray
        Me.GaDataGrid2.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.GaDataGrid2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.GaDataGrid2.RowTemplate.Height = 28
        Me.GaDataGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid2.ShowUpDownArrow = True
        Me.GaDataGrid2.Size = New System.Drawing.Size(320, 407)
        Me.GaDataGrid2.TabIndex = 2
        '
        'ID
        '
        Me.ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "Check #"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 84
        '
        'OpenDateDataGridViewTextBoxColumn
        '
        Me.OpenDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.OpenDateDataGridViewTextBoxColumn.DataPropertyName = "OpenDate"
        Me.OpenDateDataGridViewTextBoxColumn.HeaderText = "OpenDate"
        Me.OpenDateDataGridViewTextBoxColumn.Name = "OpenDateDataGridViewTextBoxColumn"
        Me.OpenDateDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NetTotalDataGridViewTextBoxColumn
        '
        Me.NetTotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NetTotalDataGridViewTextBoxColumn.DataPropertyName = "NetTotal"
        Me.NetTotalDataGridViewTextBoxColumn.HeaderText = "NetTotal"
        Me.NetTotalDataGridViewTextBoxColumn.Name = "NetTotalDataGridViewTextBoxColumn"
        Me.NetTotalDataGridViewTextBoxColumn.ReadOnly = True
        Me.NetTotalDataGridViewTextBoxColumn.Width = 85
        '
        'POSOrderBindingSource
        '
        Me.POSOrderBindingSource.DataSource = GetType(Dramelio.POS.Tables.POSOrder)
        '
        'GaDataGrid1
        '
        Me.GaDataGrid1.AllowUserToAddRows = False
        Me.GaDataGrid1.AllowUserToDeleteRows = False
        Me.GaDataGrid1.AllowUserToResizeColumns = False
        Me.GaDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.GaDataGrid1.AutoGenerateColumns = False
        Me.GaDataGrid1.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.GaDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid1.ColumnHeadersHeight = 30
        Me.GaDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GaDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DisplayNameDataGridViewTextBoxColumn, Me.QtyDataGridViewTextBoxColumn, Me.ExtendedPriceDataGridViewTextBoxColumn, Me.AmountDataGridViewTextBoxColumn, Me.ExtraDescDataGridViewTextBoxColumn, Me.LineItemDescDataGridViewTextBoxColumn})
        Me.GaDataGrid1.DataSource = Me.ItemsBindingSource
        Me.GaDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid1.Location = New System.Drawing.Point(327, 66)
        Me.GaDataGrid1.Margin = New System.Windows.Forms.Padding(1, 3, 1, 2)
        Me.GaDataGrid1.MultiSelect = False
        Me.GaDataGrid1.Name = "GaDataGrid1"
        Me.GaDataGrid1.ReadOnly = True
        Me.GaDataGrid1.RowHeadersVisible = False
        Me.GaDataGrid1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.LemonChiffon
        Me.GaDataGrid1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.GaDataGrid1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.LemonChiffon
        Me.GaDataGrid1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.GaDataGrid1.RowTemplate.Height = 28
        Me.GaDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid1.ShowUpDownArrow = True
        Me.GaDataGrid1.Size = New System.Drawing.Size(569, 272)
        Me.GaDataGrid1.TabIndex = 3
        '
        'DisplayNameDataGridViewTextBoxColumn
        '
        Me.DisplayNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DisplayNameDataGridViewTextBoxColumn.DataPropertyName = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.HeaderText = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.Name = "DisplayNameDataGridViewTextBoxColumn"
        Me.DisplayNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "Qty"
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Qty"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.QtyDataGridViewTextBoxColumn.Width = 54
        '
        'ExtendedPriceDataGridViewTextBoxColumn
        '
        Me.ExtendedPriceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExtendedPriceDataGridViewTextBoxColumn.DataPropertyName = "ExtendedPrice"
        Me.ExtendedPriceDataGridViewTextBoxColumn.HeaderText = "$"
        Me.ExtendedPriceDataGridViewTextBoxColumn.Name = "ExtendedPriceDataGridViewTextBoxColumn"
        Me.ExtendedPriceDataGridViewTextBoxColumn.ReadOnly = True
        Me.ExtendedPriceDataGridViewTextBoxColumn.Width = 40
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Total"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.AmountDataGridViewTextBoxColumn.Width = 63
        '
        'ExtraDescDataGridViewTextBoxColumn
        '
        Me.ExtraDescDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExtraDescDataGridViewTextBoxColumn.DataPropertyName = "ExtraDesc"
        Me.ExtraDescDataGridViewTextBoxColumn.HeaderText = "ExtraDesc"
        Me.ExtraDescDataGridViewTextBoxColumn.Name = "ExtraDescDataGridViewTextBoxColumn"
        Me.ExtraDescDataGridViewTextBoxColumn.ReadOnly = True
        Me.ExtraDescDataGridViewTextBoxColumn.Width = 95
        '
        'LineItemDescDataGridViewTextBoxColumn
        '
        Me.LineItemDescDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LineItemDescDataGridViewTextBoxColumn.DataPropertyName = "LineItemDesc"
        Me.LineItemDescDataGridViewTextBoxColumn.HeaderText = "LineItemDesc"
        Me.LineItemDescDataGridViewTextBoxColumn.Name = "LineItemDescDataGridViewTextBoxColumn"
        Me.LineItemDescDataGridViewTextBoxColumn.ReadOnly = True
        Me.LineItemDescDataGridViewTextBoxColumn.Width = 117
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataMember = "Items"
        Me.ItemsBindingSource.DataSource = Me.POSOrderBindingSource
        '
        'GaDataGrid3
        '
        Me.GaDataGrid3.AllowUserToAddRows = False
        Me.GaDataGrid3.AllowUserToDeleteRows = False
        Me.GaDataGrid3.AllowUserToResizeColumns = False
        Me.GaDataGrid3.AllowUserToResizeRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid3.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.GaDataGrid3.AutoGenerateColumns = False
        Me.GaDataGrid3.BackgroundColor = System.Drawing.Color.Black
        Me.GaDataGrid3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid3.ColumnHeadersHeight = 30
        Me.GaDataGrid3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GaDataGrid3.ColumnHeadersVisible = False
        Me.GaDataGrid3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TitleDataGridViewTextBoxColumn, Me.ValueDataGridViewTextBoxColumn})
        Me.GaDataGrid3.DataSource = Me.ExpensesBindingSource
        Me.GaDataGrid3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid3.Location = New System.Drawing.Point(327, 341)
        Me.GaDataGrid3.Margin = New System.Windows.Forms.Padding(1)
        Me.GaDataGrid3.MultiSelect = False
        Me.GaDataGrid3.Name = "GaDataGrid3"
        Me.GaDataGrid3.ReadOnly = True
        Me.GaDataGrid3.RowHeadersVisible = False
        Me.GaDataGrid3.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.Black
        Me.GaDataGrid3.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GaDataGrid3.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Lime
        Me.GaDataGrid3.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Black
        Me.GaDataGrid3.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Lime
        Me.GaDataGrid3.RowTemplate.Height = 24
        Me.GaDataGrid3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid3.ShowUpDownArrow = False
        Me.GaDataGrid3.Size = New System.Drawing.Size(569, 134)
        Me.GaDataGrid3.TabIndex = 4
        '
        'TitleDataGridViewTextBoxColumn
        '
        Me.TitleDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TitleDataGridViewTextBoxColumn.DataPropertyName = "Title"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TitleDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle13
        Me.TitleDataGridViewTextBoxColumn.HeaderText = "Title"
        Me.TitleDataGridViewTextBoxColumn.Name = "TitleDataGridViewTextBoxColumn"
        Me.TitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        Me.ValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        Me.ValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.ValueDataGridViewTextBoxColumn.Width = 5
        '
        'ExpensesBindingSource
        '
        Me.ExpensesBindingSource.DataMember = "Expenses"
        Me.ExpensesBindingSource.DataSource = Me.POSOrderBindingSource
        '
        'DeliveryHistoryViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "DeliveryHistoryViewer"
        Me.ShowCloseButton = True
        Me.Size = New System.Drawing.Size(897, 476)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GaDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POSOrderBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GaDataGrid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpensesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CommonHeaderBlk1 As Dramelio.POS.UI.CommonHeader
    Friend WithEvents GaDataGrid2 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OpenDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetTotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POSOrderBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GaDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DisplayNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtendedPriceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtraDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LineItemDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GaDataGrid3 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ExpensesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
