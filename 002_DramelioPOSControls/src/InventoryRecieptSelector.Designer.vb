<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryRecieptSelector
    Inherits Dramelio.POS.UI.Forms.BaseControl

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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InventoryRecieptSelector))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        Me.gvReciept = New Dramelio.POS.UI.POSDataGrid
        Me.LineItemName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnitMeasureName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RemoveCln = New System.Windows.Forms.DataGridViewImageColumn
        Me.RecieptsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblSetting = New System.Windows.Forms.TableLayoutPanel
        Me.lblUOM = New System.Windows.Forms.Label
        Me.btnFinishAdd = New Dramelio.Controls.gButton
        Me.lblWaitingSignTitle = New Dramelio.Controls.gLabel
        Me.txtQty = New Dramelio.POS.Controls.LabelTextBox
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.Catalog = New Dramelio.POS.Controls.AdminMenuSelector
        Dim TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        TableLayoutPanel4.SuspendLayout()
        CType(Me.gvReciept, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecieptsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblSetting.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel4
        '
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 59.01585!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.98415!))
        TableLayoutPanel4.Controls.Add(Me.gvReciept, 1, 0)
        TableLayoutPanel4.Controls.Add(Me.tblSetting, 0, 0)
        TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel4.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 1
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel4.Size = New System.Drawing.Size(1143, 671)
        TableLayoutPanel4.TabIndex = 5
        '
        'gvReciept
        '
        Me.gvReciept.AllowUserToAddRows = False
        Me.gvReciept.AllowUserToDeleteRows = False
        Me.gvReciept.AllowUserToResizeColumns = False
        Me.gvReciept.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvReciept.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.gvReciept.AutoGenerateColumns = False
        Me.gvReciept.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvReciept.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvReciept.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvReciept.ColumnHeadersHeight = 25
        Me.gvReciept.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvReciept.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LineItemName, Me.QtyDataGridViewTextBoxColumn, Me.UnitMeasureName, Me.RemoveCln})
        Me.gvReciept.DataSource = Me.RecieptsBindingSource
        Me.gvReciept.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvReciept.Location = New System.Drawing.Point(675, 1)
        Me.gvReciept.Margin = New System.Windows.Forms.Padding(1)
        Me.gvReciept.MultiSelect = False
        Me.gvReciept.Name = "gvReciept"
        Me.gvReciept.PrintingHeader = Nothing
        Me.gvReciept.ReadOnly = True
        Me.gvReciept.RowHeadersVisible = False
        Me.gvReciept.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvReciept.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvReciept.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvReciept.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvReciept.RowTemplate.Height = 28
        Me.gvReciept.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvReciept.Size = New System.Drawing.Size(467, 669)
        Me.gvReciept.TabIndex = 0
        Me.gvReciept.ThemeObjectKey = Nothing
        '
        'LineItemName
        '
        Me.LineItemName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LineItemName.DataPropertyName = "LineItemName"
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.LineItemName.DefaultCellStyle = DataGridViewCellStyle1
        Me.LineItemName.HeaderText = "Item Name"
        Me.LineItemName.Name = "LineItemName"
        Me.LineItemName.ReadOnly = True
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "Qty"
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Quantity"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.QtyDataGridViewTextBoxColumn.Width = 79
        '
        'UnitMeasureName
        '
        Me.UnitMeasureName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnitMeasureName.DataPropertyName = "UnitMeasureName"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.UnitMeasureName.DefaultCellStyle = DataGridViewCellStyle2
        Me.UnitMeasureName.HeaderText = "Unit Measure "
        Me.UnitMeasureName.Name = "UnitMeasureName"
        Me.UnitMeasureName.ReadOnly = True
        Me.UnitMeasureName.Width = 107
        '
        'RemoveCln
        '
        Me.RemoveCln.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.RemoveCln.HeaderText = ""
        Me.RemoveCln.Name = "RemoveCln"
        Me.RemoveCln.ReadOnly = True
        Me.RemoveCln.Width = 5
        '
        'RecieptsBindingSource
        '
        Me.RecieptsBindingSource.DataSource = GetType(Dramelio.Catalog.LineItemReciept)
        '
        'tblSetting
        '
        Me.tblSetting.BackColor = System.Drawing.Color.SlateGray
        Me.tblSetting.ColumnCount = 3
        Me.tblSetting.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 92.0!))
        Me.tblSetting.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblSetting.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.tblSetting.Controls.Add(Me.btnFinishAdd, 1, 3)
        Me.tblSetting.Controls.Add(Me.lblWaitingSignTitle, 0, 0)
        Me.tblSetting.Controls.Add(Me.Catalog, 0, 1)
        Me.tblSetting.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.tblSetting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblSetting.Location = New System.Drawing.Point(5, 4)
        Me.tblSetting.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.tblSetting.Name = "tblSetting"
        Me.tblSetting.RowCount = 6
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblSetting.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.tblSetting.Size = New System.Drawing.Size(664, 663)
        Me.tblSetting.TabIndex = 0
        '
        'lblUOM
        '
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(156, 3)
        Me.lblUOM.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(21, 14)
        Me.lblUOM.TabIndex = 14
        Me.lblUOM.Text = "00"
        Me.lblUOM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnFinishAdd
        '
        Me.btnFinishAdd.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.tblSetting.SetColumnSpan(Me.btnFinishAdd, 2)
        Me.btnFinishAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFinishAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinishAdd.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinishAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFinishAdd.Image = CType(resources.GetObject("btnFinishAdd.Image"), System.Drawing.Image)
        Me.btnFinishAdd.Location = New System.Drawing.Point(485, 102)
        Me.btnFinishAdd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnFinishAdd.Name = "btnFinishAdd"
        Me.btnFinishAdd.Padding = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.btnFinishAdd.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnFinishAdd.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnFinishAdd.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinishAdd.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnFinishAdd.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Style20
        Me.btnFinishAdd.Parameters.FocusColors.BackColors = Nothing
        Me.btnFinishAdd.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinishAdd.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnFinishAdd.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinishAdd.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnFinishAdd.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnFinishAdd.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinishAdd.Parameters.UseCompatibletextRendering = True
        Me.btnFinishAdd.Parameters.UseMouseDownEffect = True
        Me.btnFinishAdd.RenderType = Dramelio.Controls.ButtonRenderType.ExtendVisual2010
        Me.btnFinishAdd.Size = New System.Drawing.Size(177, 36)
        Me.btnFinishAdd.TabIndex = 6
        Me.btnFinishAdd.Text = "Add "
        Me.btnFinishAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWaitingSignTitle
        '
        Me.lblWaitingSignTitle.BackColor = System.Drawing.Color.SlateGray
        Me.tblSetting.SetColumnSpan(Me.lblWaitingSignTitle, 3)
        Me.lblWaitingSignTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWaitingSignTitle.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblWaitingSignTitle.ForeColor = System.Drawing.Color.White
        Me.lblWaitingSignTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblWaitingSignTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWaitingSignTitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblWaitingSignTitle.Name = "lblWaitingSignTitle"
        Me.lblWaitingSignTitle.Padding = New System.Windows.Forms.Padding(0)
        Me.lblWaitingSignTitle.Size = New System.Drawing.Size(664, 24)
        Me.lblWaitingSignTitle.TabIndex = 10
        Me.lblWaitingSignTitle.Text = "Item Recipe"
        Me.lblWaitingSignTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtQty
        '
        Me.txtQty.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.ForeColor = System.Drawing.Color.White
        Me.txtQty.Location = New System.Drawing.Point(3, 0)
        Me.txtQty.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.txtQty.MaxLength = 32767
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Numeric = True
        Me.txtQty.OpenKeybaordOnFocus = True
        Me.txtQty.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtQty.Size = New System.Drawing.Size(147, 24)
        Me.txtQty.TabIndex = 11
        Me.txtQty.Text = "0"
        Me.txtQty.Title = "Quantity:"
        Me.txtQty.TitleWidth = 87
        Me.txtQty.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Yellow
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewImageColumn2.Description = "Remove"
        Me.DataGridViewImageColumn2.HeaderText = ""
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'FlowLayoutPanel1
        '
        Me.tblSetting.SetColumnSpan(Me.FlowLayoutPanel1, 3)
        Me.FlowLayoutPanel1.Controls.Add(Me.txtQty)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblUOM)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 79)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(658, 20)
        Me.FlowLayoutPanel1.TabIndex = 15
        '
        'Catalog
        '
        Me.tblSetting.SetColumnSpan(Me.Catalog, 3)
        Me.Catalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Catalog.ForeColor = System.Drawing.Color.White
        Me.Catalog.Location = New System.Drawing.Point(0, 25)
        Me.Catalog.Margin = New System.Windows.Forms.Padding(0, 1, 0, 2)
        Me.Catalog.Name = "Catalog"
        Me.Catalog.Size = New System.Drawing.Size(664, 49)
        Me.Catalog.TabIndex = 12
        '
        'InventoryRecieptSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(TableLayoutPanel4)
        Me.IgnoreBackGround = True
        Me.Name = "InventoryRecieptSelector"
        Me.Size = New System.Drawing.Size(1143, 671)
        TableLayoutPanel4.ResumeLayout(False)
        CType(Me.gvReciept, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecieptsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblSetting.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblSetting As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RecieptsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvReciept As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents lblWaitingSignTitle As Dramelio.Controls.gLabel
    Friend WithEvents btnFinishAdd As Dramelio.Controls.gButton
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents txtQty As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents LineItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitMeasureName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RemoveCln As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Catalog As Dramelio.POS.Controls.AdminMenuSelector
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
End Class
