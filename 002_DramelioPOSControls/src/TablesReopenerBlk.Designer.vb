<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TablesReopenerBlk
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
    Friend WithEvents pnl As System.Windows.Forms.Panel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TablesReopenerBlk))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnl = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.POSOrdersBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnReopen = New Dramelio.Controls.gButton()
        Me.btnExit = New Dramelio.Controls.gButton()
        Me.gvClosedCases = New Dramelio.POS.UI.POSDataGrid()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PersonNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeInDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CloseDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetTotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSummery = New System.Windows.Forms.Label()
        Me.bLoader = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableDetailsBlk1 = New Dramelio.POS.Controls.Admin.TableDetailsBlk()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.POSOrdersBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvClosedCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnl
        '
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Navy
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.0!))
        Me.pnl.Controls.Add(Me.btnReopen)
        Me.pnl.Controls.Add(Me.btnExit)
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnReopen.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSummery.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Controls.Add(Me.pnl, 0, 0)
        Me.TableLayoutPanel1.SetColumnSpan(Me.pnl, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gvClosedCases, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableDetailsBlk1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(954, 512)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'POSOrdersBS
        '
        Me.POSOrdersBS.DataSource = GetType(Dramelio.POS.Tables.POSOrder)
        '
        'btnReopen
        '
        Me.btnReopen.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnReopen.RenderType = Dramelio.Controls.ButtonRenderType.InnerBorderGradientSoftGradientBackGround
        Me.btnReopen.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InnerBorder1
        Me.btnReopen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReopen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReopen.ForeColor = System.Drawing.Color.White
        Me.btnReopen.Image = CType(resources.GetObject("btnReopen.Image"), System.Drawing.Image)
        Me.btnReopen.Location = New System.Drawing.Point(886, 45)
        Me.btnReopen.Margin = New System.Windows.Forms.Padding(1)
        Me.btnReopen.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnReopen.Name = "btnReopen"
        Me.btnReopen.Padding = New System.Windows.Forms.Padding(0)
        Me.btnReopen.Size = New System.Drawing.Size(67, 48)
        Me.btnReopen.TabIndex = 12
        Me.btnReopen.Text = "Reopen"
        Me.btnReopen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReopen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnExit.RenderType = Dramelio.Controls.ButtonRenderType.InnerBorderGradientSoftGradientBackGround
        Me.btnExit.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InnerBorder1
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.ForeColor = System.Drawing.Color.White
        Me.btnExit.Location = New System.Drawing.Point(886, 1)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnExit.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Padding = New System.Windows.Forms.Padding(0)
        Me.btnExit.Size = New System.Drawing.Size(67, 42)
        Me.btnExit.TabIndex = 2
        '
        'gvClosedCases
        '
        Me.gvClosedCases.AllowUserToAddRows = False
        Me.gvClosedCases.AllowUserToDeleteRows = False
        Me.gvClosedCases.AllowUserToOrderColumns = True
        Me.gvClosedCases.AllowUserToResizeColumns = False
        Me.gvClosedCases.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvClosedCases.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvClosedCases.AutoGenerateColumns = False
        Me.gvClosedCases.BackgroundColor = System.Drawing.Color.SteelBlue
        Me.gvClosedCases.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvClosedCases.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvClosedCases.ColumnHeadersHeight = 30
        Me.gvClosedCases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvClosedCases.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.EmployeeName, Me.TableName, Me.PersonNameDataGridViewTextBoxColumn, Me.TimeInDataGridViewTextBoxColumn, Me.CloseDate, Me.NetTotalDataGridViewTextBoxColumn})
        Me.gvClosedCases.DataSource = Me.POSOrdersBS
        Me.gvClosedCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvClosedCases.IsLoadingMode = False
        Me.gvClosedCases.Location = New System.Drawing.Point(233, 1)
        Me.gvClosedCases.Margin = New System.Windows.Forms.Padding(1)
        Me.gvClosedCases.MultiSelect = False
        Me.gvClosedCases.Name = "gvClosedCases"
        Me.gvClosedCases.PrintingHeader = Nothing
        Me.gvClosedCases.ReadOnly = True
        Me.gvClosedCases.RowHeadersVisible = False
        Me.gvClosedCases.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.PowderBlue
        Me.gvClosedCases.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.gvClosedCases.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gvClosedCases.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvClosedCases.RowTemplate.Height = 35
        Me.gvClosedCases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvClosedCases.ShowUpDownArrow = True
        Me.gvClosedCases.Size = New System.Drawing.Size(651, 510)
        Me.gvClosedCases.TabIndex = 0
        Me.gvClosedCases.ThemeObjectKey = Nothing
        '
        'ID
        '
        Me.ID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.ID.DataPropertyName = "DisplayID"
        Me.ID.HeaderText = "Check #"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Width = 84
        '
        'EmployeeName
        '
        Me.EmployeeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EmployeeName.DataPropertyName = "EmployeeName"
        Me.EmployeeName.HeaderText = "Employee"
        Me.EmployeeName.Name = "EmployeeName"
        Me.EmployeeName.ReadOnly = True
        Me.EmployeeName.Width = 93
        '
        'TableName
        '
        Me.TableName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.TableName.DataPropertyName = "TableName"
        Me.TableName.HeaderText = "Table"
        Me.TableName.Name = "TableName"
        Me.TableName.ReadOnly = True
        Me.TableName.Width = 66
        '
        'PersonNameDataGridViewTextBoxColumn
        '
        Me.PersonNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.PersonNameDataGridViewTextBoxColumn.DataPropertyName = "PersonName"
        Me.PersonNameDataGridViewTextBoxColumn.HeaderText = "Guest"
        Me.PersonNameDataGridViewTextBoxColumn.Name = "PersonNameDataGridViewTextBoxColumn"
        Me.PersonNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.PersonNameDataGridViewTextBoxColumn.Width = 69
        '
        'TimeInDataGridViewTextBoxColumn
        '
        Me.TimeInDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TimeInDataGridViewTextBoxColumn.DataPropertyName = "TimeIn"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeInDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.TimeInDataGridViewTextBoxColumn.HeaderText = "Opened"
        Me.TimeInDataGridViewTextBoxColumn.Name = "TimeInDataGridViewTextBoxColumn"
        Me.TimeInDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CloseDate
        '
        Me.CloseDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CloseDate.DataPropertyName = "CloseDate"
        Me.CloseDate.HeaderText = "Closed"
        Me.CloseDate.Name = "CloseDate"
        Me.CloseDate.ReadOnly = True
        Me.CloseDate.Width = 75
        '
        'NetTotalDataGridViewTextBoxColumn
        '
        Me.NetTotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NetTotalDataGridViewTextBoxColumn.DataPropertyName = "NetTotal"
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.NetTotalDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.NetTotalDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.NetTotalDataGridViewTextBoxColumn.Name = "NetTotalDataGridViewTextBoxColumn"
        Me.NetTotalDataGridViewTextBoxColumn.ReadOnly = True
        '
        'lblSummery
        '
        Me.lblSummery.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblSummery.Location = New System.Drawing.Point(951, 433)
        Me.lblSummery.Name = "lblSummery"
        Me.lblSummery.Size = New System.Drawing.Size(0, 38)
        Me.lblSummery.TabIndex = 17
        '
        'bLoader
        '
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TableDetailsBlk1
        '
        Me.TableDetailsBlk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableDetailsBlk1.Location = New System.Drawing.Point(0, 0)
        Me.TableDetailsBlk1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableDetailsBlk1.Name = "TableDetailsBlk1"
        Me.TableDetailsBlk1.Size = New System.Drawing.Size(232, 512)
        Me.TableDetailsBlk1.TabIndex = 19
        '
        'TablesReopenerBlk
        '
        Me.SuspendLoggOff = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "TablesReopenerBlk"
        Me.Size = New System.Drawing.Size(954, 512)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.POSOrdersBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClosedCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvClosedCases As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents btnExit As Dramelio.Controls.gButton
    Friend WithEvents btnReopen As Dramelio.Controls.gButton
    Friend WithEvents POSOrdersBS As System.Windows.Forms.BindingSource
    Friend WithEvents lblSummery As System.Windows.Forms.Label
    Friend WithEvents bLoader As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PersonNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeInDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CloseDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetTotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableDetailsBlk1 As Dramelio.POS.Controls.Admin.TableDetailsBlk

End Class
