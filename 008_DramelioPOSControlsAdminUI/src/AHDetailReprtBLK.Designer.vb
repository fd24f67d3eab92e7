<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AHDetailReprtBLK
    Inherits Dramelio.POS.Controls.Admin.UI.AHBaseControl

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle139 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle137 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle120 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.openTableBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.ClosedTbBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblall = New System.Windows.Forms.TableLayoutPanel()
        Me.gvClosedTables = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue3DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue4DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue5DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue6DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue7DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue8DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue9DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gvOpenTables = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tblExpenses = New System.Windows.Forms.TableLayoutPanel()
        Me.gvDrawers = New Dramelio.POS.UI.POSDataGrid()
        Me.DrawerBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.PosLabel3 = New Dramelio.POS.UI.POSLabel()
        Me.PosLabel4 = New Dramelio.POS.UI.POSLabel()
        Me.gvExpenses = New Dramelio.POS.UI.POSDataGrid()
        Me.ExpenseBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DisplayNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.openTableBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblall.SuspendLayout()
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOpenTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblExpenses.SuspendLayout()
        CType(Me.gvDrawers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DrawerBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ExpenseBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'openTableBs
        '
        Me.openTableBs.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'ClosedTbBS
        '
        Me.ClosedTbBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'tblall
        '
        Me.tblall.BackColor = System.Drawing.Color.SlateGray
        Me.tblall.ColumnCount = 2
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.40196!))
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.59804!))
        Me.tblall.Controls.Add(Me.gvClosedTables, 0, 1)
        Me.tblall.Controls.Add(Me.gvOpenTables, 0, 0)
        Me.tblall.Controls.Add(Me.tblExpenses, 1, 0)
        Me.tblall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblall.Location = New System.Drawing.Point(0, 0)
        Me.tblall.Margin = New System.Windows.Forms.Padding(0)
        Me.tblall.Name = "tblall"
        Me.tblall.RowCount = 2
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblall.Size = New System.Drawing.Size(816, 487)
        Me.tblall.TabIndex = 1
        '
        'gvClosedTables
        '
        Me.gvClosedTables.AllowUserToAddRows = False
        Me.gvClosedTables.AllowUserToDeleteRows = False
        Me.gvClosedTables.AllowUserToOrderColumns = True
        Me.gvClosedTables.AllowUserToResizeColumns = False
        Me.gvClosedTables.AllowUserToResizeRows = False
        Me.gvClosedTables.AutoGenerateColumns = False
        Me.gvClosedTables.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvClosedTables.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.gvClosedTables.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle103.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle103.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvClosedTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle103
        Me.gvClosedTables.ColumnHeadersHeight = 25
        Me.gvClosedTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvClosedTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn1, Me.TheTypeDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn1, Me.TheValue2DataGridViewTextBoxColumn, Me.TheValue3DataGridViewTextBoxColumn, Me.TheValue4DataGridViewTextBoxColumn, Me.TheValue5DataGridViewTextBoxColumn, Me.TheValue6DataGridViewTextBoxColumn, Me.TheValue7DataGridViewTextBoxColumn, Me.TheValue8DataGridViewTextBoxColumn, Me.TheValue9DataGridViewTextBoxColumn})
        Me.gvClosedTables.DataSource = Me.ClosedTbBS
        Me.gvClosedTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvClosedTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.BlackRed
        Me.gvClosedTables.IsLoadingMode = False
        Me.gvClosedTables.Location = New System.Drawing.Point(1, 220)
        Me.gvClosedTables.Margin = New System.Windows.Forms.Padding(1)
        Me.gvClosedTables.MultiSelect = False
        Me.gvClosedTables.Name = "gvClosedTables"
        Me.gvClosedTables.PrintingHeader = Nothing
        Me.gvClosedTables.ReadOnly = True
        Me.gvClosedTables.RowHeadersVisible = False
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvClosedTables.RowTemplate.Height = 28
        Me.gvClosedTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvClosedTables.ShowUpDownArrow = False
        Me.gvClosedTables.Size = New System.Drawing.Size(548, 266)
        Me.gvClosedTables.TabIndex = 2
        Me.gvClosedTables.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn1
        '
        Me.TheNameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn1.DataPropertyName = "theName"
        DataGridViewCellStyle127.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle127.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle127.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle127.SelectionForeColor = System.Drawing.Color.White
        Me.TheNameDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle127
        Me.TheNameDataGridViewTextBoxColumn1.HeaderText = "theName"
        Me.TheNameDataGridViewTextBoxColumn1.Name = "TheNameDataGridViewTextBoxColumn1"
        Me.TheNameDataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn1.Width = 82
        '
        'TheTypeDataGridViewTextBoxColumn
        '
        Me.TheTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheTypeDataGridViewTextBoxColumn.DataPropertyName = "theType"
        DataGridViewCellStyle104.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle104.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle104.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle104.SelectionForeColor = System.Drawing.Color.White
        Me.TheTypeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle104
        Me.TheTypeDataGridViewTextBoxColumn.HeaderText = "theType"
        Me.TheTypeDataGridViewTextBoxColumn.Name = "TheTypeDataGridViewTextBoxColumn"
        Me.TheTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheTypeDataGridViewTextBoxColumn.Width = 74
        '
        'TheValueDataGridViewTextBoxColumn1
        '
        Me.TheValueDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        DataGridViewCellStyle76.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle76.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.Color.White
        Me.TheValueDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle76
        Me.TheValueDataGridViewTextBoxColumn1.HeaderText = "theValue"
        Me.TheValueDataGridViewTextBoxColumn1.Name = "TheValueDataGridViewTextBoxColumn1"
        Me.TheValueDataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn1.Width = 79
        '
        'TheValue2DataGridViewTextBoxColumn
        '
        Me.TheValue2DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue2DataGridViewTextBoxColumn.DataPropertyName = "theValue2"
        DataGridViewCellStyle70.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle70.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue2DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle70
        Me.TheValue2DataGridViewTextBoxColumn.HeaderText = "theValue2"
        Me.TheValue2DataGridViewTextBoxColumn.Name = "TheValue2DataGridViewTextBoxColumn"
        Me.TheValue2DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue2DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue3DataGridViewTextBoxColumn
        '
        Me.TheValue3DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue3DataGridViewTextBoxColumn.DataPropertyName = "theValue3"
        DataGridViewCellStyle65.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle65.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle65.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle65.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue3DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle65
        Me.TheValue3DataGridViewTextBoxColumn.HeaderText = "theValue3"
        Me.TheValue3DataGridViewTextBoxColumn.Name = "TheValue3DataGridViewTextBoxColumn"
        Me.TheValue3DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue3DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue4DataGridViewTextBoxColumn
        '
        Me.TheValue4DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue4DataGridViewTextBoxColumn.DataPropertyName = "theValue4"
        DataGridViewCellStyle74.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle74.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle74.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle74.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue4DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle74
        Me.TheValue4DataGridViewTextBoxColumn.HeaderText = "theValue4"
        Me.TheValue4DataGridViewTextBoxColumn.Name = "TheValue4DataGridViewTextBoxColumn"
        Me.TheValue4DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue4DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue5DataGridViewTextBoxColumn
        '
        Me.TheValue5DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue5DataGridViewTextBoxColumn.DataPropertyName = "theValue5"
        DataGridViewCellStyle71.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle71.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue5DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle71
        Me.TheValue5DataGridViewTextBoxColumn.HeaderText = "theValue5"
        Me.TheValue5DataGridViewTextBoxColumn.Name = "TheValue5DataGridViewTextBoxColumn"
        Me.TheValue5DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue5DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue6DataGridViewTextBoxColumn
        '
        Me.TheValue6DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue6DataGridViewTextBoxColumn.DataPropertyName = "theValue6"
        DataGridViewCellStyle75.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle75.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle75.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle75.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue6DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle75
        Me.TheValue6DataGridViewTextBoxColumn.HeaderText = "theValue6"
        Me.TheValue6DataGridViewTextBoxColumn.Name = "TheValue6DataGridViewTextBoxColumn"
        Me.TheValue6DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue6DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue7DataGridViewTextBoxColumn
        '
        Me.TheValue7DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue7DataGridViewTextBoxColumn.DataPropertyName = "theValue7"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue7DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.TheValue7DataGridViewTextBoxColumn.HeaderText = "theValue7"
        Me.TheValue7DataGridViewTextBoxColumn.Name = "TheValue7DataGridViewTextBoxColumn"
        Me.TheValue7DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue7DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue8DataGridViewTextBoxColumn
        '
        Me.TheValue8DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue8DataGridViewTextBoxColumn.DataPropertyName = "theValue8"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue8DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        Me.TheValue8DataGridViewTextBoxColumn.HeaderText = "theValue8"
        Me.TheValue8DataGridViewTextBoxColumn.Name = "TheValue8DataGridViewTextBoxColumn"
        Me.TheValue8DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue8DataGridViewTextBoxColumn.Width = 86
        '
        'TheValue9DataGridViewTextBoxColumn
        '
        Me.TheValue9DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue9DataGridViewTextBoxColumn.DataPropertyName = "theValue9"
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.White
        Me.TheValue9DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        Me.TheValue9DataGridViewTextBoxColumn.HeaderText = "theValue9"
        Me.TheValue9DataGridViewTextBoxColumn.Name = "TheValue9DataGridViewTextBoxColumn"
        Me.TheValue9DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue9DataGridViewTextBoxColumn.Width = 86
        '
        'gvOpenTables
        '
        Me.gvOpenTables.AllowUserToAddRows = False
        Me.gvOpenTables.AllowUserToDeleteRows = False
        Me.gvOpenTables.AllowUserToOrderColumns = True
        Me.gvOpenTables.AllowUserToResizeColumns = False
        Me.gvOpenTables.AllowUserToResizeRows = False
        Me.gvOpenTables.AutoGenerateColumns = False
        Me.gvOpenTables.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvOpenTables.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.gvOpenTables.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvOpenTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.gvOpenTables.ColumnHeadersHeight = 25
        Me.gvOpenTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvOpenTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.theValue, Me.theValue4})
        Me.gvOpenTables.DataSource = Me.openTableBs
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle86.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle86.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle86.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle86.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle86.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvOpenTables.DefaultCellStyle = DataGridViewCellStyle86
        Me.gvOpenTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvOpenTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.BlackBlue
        Me.gvOpenTables.IsLoadingMode = False
        Me.gvOpenTables.Location = New System.Drawing.Point(1, 1)
        Me.gvOpenTables.Margin = New System.Windows.Forms.Padding(1)
        Me.gvOpenTables.MultiSelect = False
        Me.gvOpenTables.Name = "gvOpenTables"
        Me.gvOpenTables.PrintingHeader = Nothing
        Me.gvOpenTables.ReadOnly = True
        Me.gvOpenTables.RowHeadersVisible = False
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvOpenTables.RowTemplate.Height = 28
        Me.gvOpenTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvOpenTables.ShowUpDownArrow = False
        Me.gvOpenTables.Size = New System.Drawing.Size(548, 217)
        Me.gvOpenTables.TabIndex = 1
        Me.gvOpenTables.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn2
        '
        Me.TheNameDataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheNameDataGridViewTextBoxColumn2.DataPropertyName = "theName"
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle115.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle115.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle115.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle115.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle115.SelectionForeColor = System.Drawing.Color.White
        Me.TheNameDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle115
        Me.TheNameDataGridViewTextBoxColumn2.HeaderText = ""
        Me.TheNameDataGridViewTextBoxColumn2.Name = "TheNameDataGridViewTextBoxColumn2"
        Me.TheNameDataGridViewTextBoxColumn2.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "theValue2"
        DataGridViewCellStyle107.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle107.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle107.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle107.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle107
        Me.DataGridViewTextBoxColumn5.HeaderText = "Hib. Tables"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 94
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "theValue3"
        DataGridViewCellStyle139.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle139.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle139.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle139.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle139
        Me.DataGridViewTextBoxColumn6.HeaderText = "Delvery"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.Width = 71
        '
        'theValue
        '
        Me.theValue.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.theValue.DataPropertyName = "theValue"
        DataGridViewCellStyle137.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle137.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle137.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle137.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle137.Format = "N2"
        DataGridViewCellStyle137.NullValue = Nothing
        DataGridViewCellStyle137.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle137.SelectionForeColor = System.Drawing.Color.White
        Me.theValue.DefaultCellStyle = DataGridViewCellStyle137
        Me.theValue.HeaderText = "ToGo"
        Me.theValue.Name = "theValue"
        Me.theValue.ReadOnly = True
        Me.theValue.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.theValue.Width = 61
        '
        'theValue4
        '
        Me.theValue4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.theValue4.DataPropertyName = "theValue4"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.theValue4.DefaultCellStyle = DataGridViewCellStyle2
        Me.theValue4.HeaderText = "Total"
        Me.theValue4.Name = "theValue4"
        Me.theValue4.ReadOnly = True
        Me.theValue4.Width = 58
        '
        'tblExpenses
        '
        Me.tblExpenses.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.tblExpenses.ColumnCount = 1
        Me.tblExpenses.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblExpenses.Controls.Add(Me.gvDrawers, 0, 3)
        Me.tblExpenses.Controls.Add(Me.PosLabel3, 0, 0)
        Me.tblExpenses.Controls.Add(Me.PosLabel4, 0, 2)
        Me.tblExpenses.Controls.Add(Me.gvExpenses, 0, 1)
        Me.tblExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblExpenses.Location = New System.Drawing.Point(550, 0)
        Me.tblExpenses.Margin = New System.Windows.Forms.Padding(0)
        Me.tblExpenses.Name = "tblExpenses"
        Me.tblExpenses.RowCount = 4
        Me.tblall.SetRowSpan(Me.tblExpenses, 2)
        Me.tblExpenses.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tblExpenses.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblExpenses.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tblExpenses.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblExpenses.Size = New System.Drawing.Size(266, 487)
        Me.tblExpenses.TabIndex = 8
        '
        'gvDrawers
        '
        Me.gvDrawers.AllowUserToAddRows = False
        Me.gvDrawers.AllowUserToDeleteRows = False
        Me.gvDrawers.AllowUserToResizeColumns = False
        Me.gvDrawers.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.gvDrawers.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvDrawers.AutoGenerateColumns = False
        Me.gvDrawers.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvDrawers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvDrawers.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvDrawers.ColumnHeadersHeight = 25
        Me.gvDrawers.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvDrawers.ColumnHeadersVisible = False
        Me.gvDrawers.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AccountIDDataGridViewTextBoxColumn, Me.DisplayNameDataGridViewTextBoxColumn, Me.BalanceDataGridViewTextBoxColumn})
        Me.gvDrawers.DataSource = Me.DrawerBs
        Me.gvDrawers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvDrawers.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.BlackGreen
        Me.gvDrawers.IsLoadingMode = False
        Me.gvDrawers.Location = New System.Drawing.Point(1, 267)
        Me.gvDrawers.Margin = New System.Windows.Forms.Padding(1)
        Me.gvDrawers.MultiSelect = False
        Me.gvDrawers.Name = "gvDrawers"
        Me.gvDrawers.PrintingHeader = Nothing
        Me.gvDrawers.ReadOnly = True
        Me.gvDrawers.RowHeadersVisible = False
        Me.gvDrawers.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvDrawers.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvDrawers.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvDrawers.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvDrawers.RowTemplate.Height = 28
        Me.gvDrawers.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvDrawers.ShowUpDownArrow = False
        Me.gvDrawers.Size = New System.Drawing.Size(264, 219)
        Me.gvDrawers.TabIndex = 9
        Me.gvDrawers.ThemeObjectKey = Nothing
        '
        'DrawerBs
        '
        Me.DrawerBs.DataSource = GetType(Dramelio.Financial.Accounts.SystemAccount)
        '
        'PosLabel3
        '
        Me.PosLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosLabel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel3.FocussedColor = System.Drawing.Color.Wheat
        Me.PosLabel3.FocussedForeColor = System.Drawing.Color.Navy
        Me.PosLabel3.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel3.ForeColor = System.Drawing.Color.White
        Me.PosLabel3.IsMarked = False
        Me.PosLabel3.Location = New System.Drawing.Point(3, 0)
        Me.PosLabel3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel3.Name = "PosLabel3"
        Me.PosLabel3.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel3.SelectionStart = 8
        Me.PosLabel3.Size = New System.Drawing.Size(260, 23)
        Me.PosLabel3.TabIndex = 7
        Me.PosLabel3.Text = "Expenses"
        Me.PosLabel3.UseCompatibleTextRendering = True
        Me.PosLabel3.Value = 0D
        '
        'PosLabel4
        '
        Me.PosLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosLabel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel4.FocussedColor = System.Drawing.Color.Wheat
        Me.PosLabel4.FocussedForeColor = System.Drawing.Color.Navy
        Me.PosLabel4.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel4.ForeColor = System.Drawing.Color.White
        Me.PosLabel4.IsMarked = False
        Me.PosLabel4.Location = New System.Drawing.Point(3, 243)
        Me.PosLabel4.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel4.Name = "PosLabel4"
        Me.PosLabel4.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel4.SelectionStart = 15
        Me.PosLabel4.Size = New System.Drawing.Size(260, 23)
        Me.PosLabel4.TabIndex = 7
        Me.PosLabel4.Text = "Active Accounts"
        Me.PosLabel4.UseCompatibleTextRendering = True
        Me.PosLabel4.Value = 0D
        '
        'gvExpenses
        '
        Me.gvExpenses.AllowUserToAddRows = False
        Me.gvExpenses.AllowUserToDeleteRows = False
        Me.gvExpenses.AllowUserToResizeColumns = False
        Me.gvExpenses.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        Me.gvExpenses.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.gvExpenses.AutoGenerateColumns = False
        Me.gvExpenses.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gvExpenses.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvExpenses.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvExpenses.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvExpenses.ColumnHeadersHeight = 25
        Me.gvExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvExpenses.ColumnHeadersVisible = False
        Me.gvExpenses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.theType, Me.TheValueDataGridViewTextBoxColumn})
        Me.gvExpenses.DataSource = Me.ExpenseBS
        Me.gvExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvExpenses.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.BlackGreen
        Me.gvExpenses.IsLoadingMode = False
        Me.gvExpenses.Location = New System.Drawing.Point(1, 24)
        Me.gvExpenses.Margin = New System.Windows.Forms.Padding(1)
        Me.gvExpenses.MultiSelect = False
        Me.gvExpenses.Name = "gvExpenses"
        Me.gvExpenses.PrintingHeader = Nothing
        Me.gvExpenses.ReadOnly = True
        Me.gvExpenses.RowHeadersVisible = False
        Me.gvExpenses.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvExpenses.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvExpenses.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gvExpenses.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvExpenses.RowTemplate.Height = 28
        Me.gvExpenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvExpenses.ShowUpDownArrow = False
        Me.gvExpenses.Size = New System.Drawing.Size(264, 218)
        Me.gvExpenses.TabIndex = 8
        Me.gvExpenses.ThemeObjectKey = Nothing
        '
        'ExpenseBS
        '
        Me.ExpenseBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "theName"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Format = "C2"
        DataGridViewCellStyle15.NullValue = Nothing
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn3.HeaderText = ""
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'theValue2
        '
        Me.theValue2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.theValue2.DataPropertyName = "theValue2"
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.White
        Me.theValue2.DefaultCellStyle = DataGridViewCellStyle16
        Me.theValue2.HeaderText = "Hib. Tables"
        Me.theValue2.Name = "theValue2"
        Me.theValue2.ReadOnly = True
        '
        'theValue3
        '
        Me.theValue3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.theValue3.DataPropertyName = "theValue3"
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        Me.theValue3.DefaultCellStyle = DataGridViewCellStyle17
        Me.theValue3.HeaderText = "Delivery"
        Me.theValue3.Name = "theValue3"
        Me.theValue3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = Nothing
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn1.HeaderText = "ToGo"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "theValue2"
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn2.HeaderText = "Hib. Tables"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "theValue"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn4.HeaderText = "ToGo"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "theValue4"
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn7.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "theValue3"
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridViewTextBoxColumn8.HeaderText = "Delvery"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "theValue4"
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle23
        Me.DataGridViewTextBoxColumn9.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "theValue"
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGridViewTextBoxColumn10.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "theValue2"
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle25
        Me.DataGridViewTextBoxColumn11.HeaderText = "theType"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "theValue2"
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle26
        Me.DataGridViewTextBoxColumn12.HeaderText = "Hib. Tables"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "theValue"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle77.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle77.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle77.Format = "N2"
        DataGridViewCellStyle77.NullValue = Nothing
        DataGridViewCellStyle77.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle77.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle77
        Me.DataGridViewTextBoxColumn13.HeaderText = "ToGo"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "theValue4"
        DataGridViewCellStyle78.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle78.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle78.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle78.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle78
        Me.DataGridViewTextBoxColumn14.HeaderText = "Total"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "theValue"
        DataGridViewCellStyle79.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle79.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle79.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle79.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle79
        Me.DataGridViewTextBoxColumn15.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "theValue2"
        DataGridViewCellStyle80.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle80
        Me.DataGridViewTextBoxColumn16.HeaderText = "theType"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'AccountIDDataGridViewTextBoxColumn
        '
        Me.AccountIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AccountIDDataGridViewTextBoxColumn.DataPropertyName = "AccountID"
        DataGridViewCellStyle119.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle119.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle119.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle119.SelectionForeColor = System.Drawing.Color.White
        Me.AccountIDDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle119
        Me.AccountIDDataGridViewTextBoxColumn.HeaderText = "AccountID"
        Me.AccountIDDataGridViewTextBoxColumn.Name = "AccountIDDataGridViewTextBoxColumn"
        Me.AccountIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.AccountIDDataGridViewTextBoxColumn.Width = 5
        '
        'DisplayNameDataGridViewTextBoxColumn
        '
        Me.DisplayNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DisplayNameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        DataGridViewCellStyle120.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle120.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle120.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle120.SelectionForeColor = System.Drawing.Color.White
        Me.DisplayNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle120
        Me.DisplayNameDataGridViewTextBoxColumn.HeaderText = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.Name = "DisplayNameDataGridViewTextBoxColumn"
        Me.DisplayNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.DisplayNameDataGridViewTextBoxColumn.Width = 5
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        DataGridViewCellStyle117.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle117.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle117.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle117.SelectionForeColor = System.Drawing.Color.White
        Me.NameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle117
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        Me.NameDataGridViewTextBoxColumn.Width = 5
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle118.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle118.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle118.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle118.SelectionForeColor = System.Drawing.Color.White
        Me.BalanceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle118
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        Me.BalanceDataGridViewTextBoxColumn.ReadOnly = True
        Me.BalanceDataGridViewTextBoxColumn.Width = 5
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        DataGridViewCellStyle59.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.Color.White
        Me.TheNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle59
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = "theName"
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn.Width = 5
        '
        'theType
        '
        Me.theType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.theType.DataPropertyName = "theValue2"
        DataGridViewCellStyle60.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle60.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle60.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.theType.DefaultCellStyle = DataGridViewCellStyle60
        Me.theType.HeaderText = "theType"
        Me.theType.Name = "theType"
        Me.theType.ReadOnly = True
        '
        'TheValueDataGridViewTextBoxColumn
        '
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle61.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.TheValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle61
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = "theValue"
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn.Width = 5
        '
        'AHDetailReprtBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblall)
        Me.Name = "AHDetailReprtBLK"
        Me.Size = New System.Drawing.Size(816, 487)
        CType(Me.openTableBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblall.ResumeLayout(False)
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvOpenTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblExpenses.ResumeLayout(False)
        CType(Me.gvDrawers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DrawerBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ExpenseBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents openTableBs As System.Windows.Forms.BindingSource
    Friend WithEvents ClosedTbBS As System.Windows.Forms.BindingSource
    Friend WithEvents tblall As System.Windows.Forms.TableLayoutPanel
    Public WithEvents gvClosedTables As Dramelio.POS.UI.POSDataGrid
    Public WithEvents gvOpenTables As Dramelio.POS.UI.POSDataGrid
    Friend DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend theValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend theValue3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheNameDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend theValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend theValue4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PosLabel3 As Dramelio.POS.UI.POSLabel
    Friend WithEvents tblExpenses As System.Windows.Forms.TableLayoutPanel
    Friend PosLabel4 As Dramelio.POS.UI.POSLabel
    Friend WithEvents gvDrawers As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents gvExpenses As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ExpenseBS As System.Windows.Forms.BindingSource
    Friend WithEvents DrawerBs As System.Windows.Forms.BindingSource
    Friend TheNameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValueDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue3DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue4DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue5DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue6DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue7DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue8DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValue9DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend AccountIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend DisplayNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend BalanceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend theType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
