<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class invWareHousesBlock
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gvWarehouses = New Dramelio.POS.UI.POSDataGrid()
        Me.LocationDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clnWarehouseMoreInfo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DefaultWareHouseDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.StatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WareHousesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddNew = New Dramelio.POS.UI.POSButton()
        CType(Me.gvWarehouses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WareHousesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gvWarehouses
        '
        Me.gvWarehouses.AllowUserToAddRows = False
        Me.gvWarehouses.AllowUserToDeleteRows = False
        Me.gvWarehouses.AllowUserToResizeColumns = False
        Me.gvWarehouses.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvWarehouses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.gvWarehouses.AutoGenerateColumns = False
        Me.gvWarehouses.BackgroundColor = System.Drawing.Color.White
        Me.gvWarehouses.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvWarehouses.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvWarehouses.ColumnHeadersHeight = 30
        Me.gvWarehouses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvWarehouses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeDataGridViewTextBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.DefaultWareHouseDataGridViewCheckBoxColumn, Me.StatusDataGridViewTextBoxColumn, Me.LocationDataGridViewTextBoxColumn, Me.clnWarehouseMoreInfo})
        Me.gvWarehouses.DataSource = Me.WareHousesBindingSource
        Me.gvWarehouses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvWarehouses.Location = New System.Drawing.Point(1, 31)
        Me.gvWarehouses.Margin = New System.Windows.Forms.Padding(1)
        Me.gvWarehouses.MultiSelect = False
        Me.gvWarehouses.Name = "gvWarehouses"
        Me.gvWarehouses.PrintingHeader = Nothing
        Me.gvWarehouses.ReadOnly = True
        Me.gvWarehouses.RowHeadersVisible = False
        Me.gvWarehouses.RowTemplate.Height = 28
        Me.gvWarehouses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvWarehouses.ShowUpDownArrow = True
        Me.gvWarehouses.Size = New System.Drawing.Size(590, 330)
        Me.gvWarehouses.TabIndex = 1
        Me.gvWarehouses.ThemeObjectKey = Nothing
        Me.gvWarehouses.VirtualMode = True
        '
        'LocationDataGridViewTextBoxColumn
        '
        Me.LocationDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.LocationDataGridViewTextBoxColumn.HeaderText = "Location"
        Me.LocationDataGridViewTextBoxColumn.Name = "LocationDataGridViewTextBoxColumn"
        Me.LocationDataGridViewTextBoxColumn.ReadOnly = True
        Me.LocationDataGridViewTextBoxColumn.Width = 73
        '
        'clnWarehouseMoreInfo
        '
        Me.clnWarehouseMoreInfo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.clnWarehouseMoreInfo.HeaderText = ""
        Me.clnWarehouseMoreInfo.Name = "clnWarehouseMoreInfo"
        Me.clnWarehouseMoreInfo.ReadOnly = True
        Me.clnWarehouseMoreInfo.Width = 19
        '
        'CodeDataGridViewTextBoxColumn
        '
        Me.CodeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CodeDataGridViewTextBoxColumn.DataPropertyName = "Code"
        Me.CodeDataGridViewTextBoxColumn.HeaderText = ""
        Me.CodeDataGridViewTextBoxColumn.Name = "CodeDataGridViewTextBoxColumn"
        Me.CodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CodeDataGridViewTextBoxColumn.Width = 19
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DefaultWareHouseDataGridViewCheckBoxColumn
        '
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.DataPropertyName = "DefaultWareHouse"
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.HeaderText = "Default  "
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.Name = "DefaultWareHouseDataGridViewCheckBoxColumn"
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.ReadOnly = True
        Me.DefaultWareHouseDataGridViewCheckBoxColumn.Width = 53
        '
        'StatusDataGridViewTextBoxColumn
        '
        Me.StatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.StatusDataGridViewTextBoxColumn.DataPropertyName = "Status"
        Me.StatusDataGridViewTextBoxColumn.HeaderText = "Status"
        Me.StatusDataGridViewTextBoxColumn.Name = "StatusDataGridViewTextBoxColumn"
        Me.StatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.StatusDataGridViewTextBoxColumn.Width = 62
        '
        'WareHousesBindingSource
        '
        Me.WareHousesBindingSource.DataSource = GetType(Dramelio.Inventory.Warehouses)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddNew, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gvWarehouses, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(592, 362)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnAddNew
        '
        Me.btnAddNew.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNew.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddNew.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnAddNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.Location = New System.Drawing.Point(452, 0)
        Me.btnAddNew.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddNew.Size = New System.Drawing.Size(137, 30)
        Me.btnAddNew.TabIndex = 2
        Me.btnAddNew.Text = "Add New "
        '
        'invWareHousesBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "invWareHousesBlock"
        Me.Size = New System.Drawing.Size(592, 362)
        CType(Me.gvWarehouses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WareHousesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WareHousesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvWarehouses As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DefaultWareHouseDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents StatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LocationDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clnWarehouseMoreInfo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddNew As Dramelio.POS.UI.POSButton

End Class
