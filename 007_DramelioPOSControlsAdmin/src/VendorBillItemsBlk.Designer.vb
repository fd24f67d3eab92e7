<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorBillItemsBlk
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
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvItems = New Dramelio.POS.UI.POSDataGrid()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitCostDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BillItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblWareHouse = New Dramelio.POS.UI.POSLabel()
        Me.lblVendorName = New Dramelio.POS.UI.POSLabel()
        Me.lblDueDate = New Dramelio.POS.UI.POSLabel()
        Me.lblBillDate = New Dramelio.POS.UI.POSLabel()
        Me.lblTotal = New Dramelio.POS.UI.POSLabel()
        Me.BillExpensesBlock1 = New Dramelio.POS.Controls.Admin.BillExpensesBlock()
        Me.lblSubTotal = New Dramelio.POS.UI.POSLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BillItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvItems, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTotal, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BillExpensesBlock1, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(471, 457)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gvItems
        '
        Me.gvItems.AllowUserToAddRows = False
        Me.gvItems.AllowUserToDeleteRows = False
        Me.gvItems.AllowUserToResizeColumns = False
        Me.gvItems.AllowUserToResizeRows = False
        Me.gvItems.AutoGenerateColumns = False
        Me.gvItems.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gvItems.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvItems.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.gvItems.ColumnHeadersHeight = 25
        Me.gvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.QtyDataGridViewTextBoxColumn, Me.UnitCostDataGridViewTextBoxColumn, Me.AmountDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvItems, 2)
        Me.gvItems.DataSource = Me.BillItemsBindingSource
        Me.gvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvItems.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Single_SelectionHighlight
        Me.gvItems.IsLoadingMode = False
        Me.gvItems.Location = New System.Drawing.Point(1, 110)
        Me.gvItems.Margin = New System.Windows.Forms.Padding(1)
        Me.gvItems.MultiSelect = False
        Me.gvItems.Name = "gvItems"
        Me.gvItems.PrintingHeader = Nothing
        Me.gvItems.ReadOnly = True
        Me.gvItems.RowHeadersVisible = False
        Me.gvItems.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvItems.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvItems.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvItems.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvItems.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvItems.RowTemplate.Height = 40
        Me.gvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvItems.ShowUpDownArrow = False
        Me.gvItems.Size = New System.Drawing.Size(469, 266)
        Me.gvItems.TabIndex = 2
        Me.gvItems.ThemeObjectKey = Nothing
        Me.gvItems.VirtualMode = True
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.NameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.NameDataGridViewTextBoxColumn.HeaderText = ""
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.QtyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Quantity"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.QtyDataGridViewTextBoxColumn.Width = 88
        '
        'UnitCostDataGridViewTextBoxColumn
        '
        Me.UnitCostDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnitCostDataGridViewTextBoxColumn.DataPropertyName = "UnitCost"
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.UnitCostDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.UnitCostDataGridViewTextBoxColumn.HeaderText = "Unit Cost"
        Me.UnitCostDataGridViewTextBoxColumn.Name = "UnitCostDataGridViewTextBoxColumn"
        Me.UnitCostDataGridViewTextBoxColumn.ReadOnly = True
        Me.UnitCostDataGridViewTextBoxColumn.Width = 90
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.AmountDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.AmountDataGridViewTextBoxColumn.Width = 83
        '
        'BillItemsBindingSource
        '
        Me.BillItemsBindingSource.DataSource = GetType(Dramelio.Inventory.BillItems)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblWareHouse, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblVendorName, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDueDate, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblBillDate, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(461, 99)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'lblWareHouse
        '
        Me.lblWareHouse.AutoSize = True
        Me.lblWareHouse.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblWareHouse, 2)
        Me.lblWareHouse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWareHouse.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWareHouse.ForeColor = System.Drawing.Color.White
        Me.lblWareHouse.IsMarked = False
        Me.lblWareHouse.Location = New System.Drawing.Point(1, 33)
        Me.lblWareHouse.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWareHouse.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblWareHouse.Name = "lblWareHouse"
        Me.lblWareHouse.Padding = New System.Windows.Forms.Padding(0)
        Me.lblWareHouse.Size = New System.Drawing.Size(459, 32)
        Me.lblWareHouse.TabIndex = 23
        Me.lblWareHouse.Text = "Vend Name"
        Me.lblWareHouse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWareHouse.UseCompatibleTextRendering = True
        Me.lblWareHouse.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblVendorName
        '
        Me.lblVendorName.AutoSize = True
        Me.lblVendorName.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblVendorName, 2)
        Me.lblVendorName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVendorName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVendorName.ForeColor = System.Drawing.Color.White
        Me.lblVendorName.IsMarked = False
        Me.lblVendorName.Location = New System.Drawing.Point(1, 65)
        Me.lblVendorName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblVendorName.Name = "lblVendorName"
        Me.lblVendorName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblVendorName.Size = New System.Drawing.Size(459, 33)
        Me.lblVendorName.TabIndex = 22
        Me.lblVendorName.Text = "Vend Name"
        Me.lblVendorName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblVendorName.UseCompatibleTextRendering = True
        Me.lblVendorName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblDueDate
        '
        Me.lblDueDate.AutoSize = True
        Me.lblDueDate.BackColor = System.Drawing.Color.SlateGray
        Me.lblDueDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDueDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDueDate.ForeColor = System.Drawing.Color.White
        Me.lblDueDate.IsMarked = False
        Me.lblDueDate.Location = New System.Drawing.Point(253, 1)
        Me.lblDueDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDueDate.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Padding = New System.Windows.Forms.Padding(0)
        Me.lblDueDate.Size = New System.Drawing.Size(207, 32)
        Me.lblDueDate.TabIndex = 20
        Me.lblDueDate.Text = "Label2"
        Me.lblDueDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDueDate.UseCompatibleTextRendering = True
        Me.lblDueDate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblBillDate
        '
        Me.lblBillDate.AutoSize = True
        Me.lblBillDate.BackColor = System.Drawing.Color.SlateGray
        Me.lblBillDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBillDate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBillDate.ForeColor = System.Drawing.Color.White
        Me.lblBillDate.IsMarked = False
        Me.lblBillDate.Location = New System.Drawing.Point(1, 1)
        Me.lblBillDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblBillDate.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblBillDate.Name = "lblBillDate"
        Me.lblBillDate.Padding = New System.Windows.Forms.Padding(0)
        Me.lblBillDate.Size = New System.Drawing.Size(252, 32)
        Me.lblBillDate.TabIndex = 21
        Me.lblBillDate.Text = "Label2"
        Me.lblBillDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblBillDate.UseCompatibleTextRendering = True
        Me.lblBillDate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTotal.IsMarked = False
        Me.lblTotal.Location = New System.Drawing.Point(3, 380)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(3)
        Me.lblTotal.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Padding = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.lblTotal, 2)
        Me.lblTotal.Size = New System.Drawing.Size(229, 74)
        Me.lblTotal.TabIndex = 20
        Me.lblTotal.Text = "Label2"
        Me.lblTotal.UseCompatibleTextRendering = True
        Me.lblTotal.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'BillExpensesBlock1
        '
        Me.BillExpensesBlock1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BillExpensesBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BillExpensesBlock1.Location = New System.Drawing.Point(238, 380)
        Me.BillExpensesBlock1.Name = "BillExpensesBlock1"
        Me.TableLayoutPanel1.SetRowSpan(Me.BillExpensesBlock1, 2)
        Me.BillExpensesBlock1.Size = New System.Drawing.Size(230, 74)
        Me.BillExpensesBlock1.TabIndex = 22
        '
        'lblSubTotal
        '
        Me.lblSubTotal.AutoSize = True
        Me.lblSubTotal.BackColor = System.Drawing.Color.White
        Me.lblSubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubTotal.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lblSubTotal.IsMarked = False
        Me.lblSubTotal.Location = New System.Drawing.Point(3, 377)
        Me.lblSubTotal.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Padding = New System.Windows.Forms.Padding(0)
        Me.lblSubTotal.Size = New System.Drawing.Size(229, 40)
        Me.lblSubTotal.TabIndex = 21
        Me.lblSubTotal.Text = "Label2"
        Me.lblSubTotal.UseCompatibleTextRendering = True
        Me.lblSubTotal.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'VendorBillItemsBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "VendorBillItemsBlk"
        Me.Size = New System.Drawing.Size(471, 457)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BillItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDueDate As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblBillDate As Dramelio.POS.UI.POSLabel
    Public WithEvents BillItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblTotal As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblVendorName As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblWareHouse As Dramelio.POS.UI.POSLabel
    Friend WithEvents gvItems As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitCostDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSubTotal As Dramelio.POS.UI.POSLabel
    Friend WithEvents BillExpensesBlock1 As Dramelio.POS.Controls.Admin.BillExpensesBlock

End Class
