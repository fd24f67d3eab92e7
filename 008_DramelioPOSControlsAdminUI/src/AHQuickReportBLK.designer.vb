<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AHQuickReportBLK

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

    Friend WithEvents openTableBs As BindingSource
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.openTableBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.ClosedTbBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PosLabel2 = New Dramelio.POS.UI.POSLabel()
        Me.gvClosedTables = New Dramelio.POS.UI.POSDataGrid()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gvOpenTables = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.theValue4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PosLabel1 = New Dramelio.POS.UI.POSLabel()
        CType(Me.openTableBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOpenTables, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gvClosedTables, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gvOpenTables, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(902, 525)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PosLabel2
        '
        Me.PosLabel2.BackColor = System.Drawing.Color.SlateGray
        Me.PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel2.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel2.ForeColor = System.Drawing.Color.White
        Me.PosLabel2.IsMarked = False
        Me.PosLabel2.Location = New System.Drawing.Point(454, 0)
        Me.PosLabel2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel2.Name = "PosLabel2"
        Me.PosLabel2.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel2.SelectionStart = 11
        Me.PosLabel2.Size = New System.Drawing.Size(445, 27)
        Me.PosLabel2.TabIndex = 4
        Me.PosLabel2.Text = "Closed Tickets"
        Me.PosLabel2.UseCompatibleTextRendering = True
        Me.PosLabel2.Value = New Decimal(New Integer() {0, 0, 0, 0})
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
        Me.gvClosedTables.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvClosedTables.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvClosedTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gvClosedTables.ColumnHeadersHeight = 25
        Me.gvClosedTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvClosedTables.ColumnHeadersVisible = False
        Me.gvClosedTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn7})
        Me.gvClosedTables.DataSource = Me.ClosedTbBS
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvClosedTables.DefaultCellStyle = DataGridViewCellStyle2
        Me.gvClosedTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvClosedTables.EnableHeadersVisualStyles = False
        Me.gvClosedTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.[Default]
        Me.gvClosedTables.IsLoadingMode = False
        Me.gvClosedTables.Location = New System.Drawing.Point(452, 28)
        Me.gvClosedTables.Margin = New System.Windows.Forms.Padding(1)
        Me.gvClosedTables.MultiSelect = False
        Me.gvClosedTables.Name = "gvClosedTables"
        Me.gvClosedTables.PrintingHeader = "Closed Tickets"
        Me.gvClosedTables.ReadOnly = True
        Me.gvClosedTables.RowHeadersVisible = False
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Empty
        Me.gvClosedTables.RowTemplate.Height = 28
        Me.gvClosedTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvClosedTables.ShowUpDownArrow = False
        Me.gvClosedTables.Size = New System.Drawing.Size(449, 496)
        Me.gvClosedTables.TabIndex = 2
        Me.gvClosedTables.ThemeObjectKey = Nothing
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "theName"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn3.HeaderText = "Closed"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "theValue"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn7.HeaderText = "Tickets"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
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
        Me.gvOpenTables.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvOpenTables.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.LightSlateGray
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvOpenTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.gvOpenTables.ColumnHeadersHeight = 25
        Me.gvOpenTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvOpenTables.ColumnHeadersVisible = False
        Me.gvOpenTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn2, Me.theValue4})
        Me.gvOpenTables.DataSource = Me.openTableBs
        Me.gvOpenTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvOpenTables.EnableHeadersVisualStyles = False
        Me.gvOpenTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Alternative
        Me.gvOpenTables.IsLoadingMode = False
        Me.gvOpenTables.Location = New System.Drawing.Point(1, 28)
        Me.gvOpenTables.Margin = New System.Windows.Forms.Padding(1)
        Me.gvOpenTables.MultiSelect = False
        Me.gvOpenTables.Name = "gvOpenTables"
        Me.gvOpenTables.PrintingHeader = "Opened Tickets"
        Me.gvOpenTables.ReadOnly = True
        Me.gvOpenTables.RowHeadersVisible = False
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvOpenTables.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvOpenTables.RowTemplate.Height = 28
        Me.gvOpenTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvOpenTables.ShowUpDownArrow = False
        Me.gvOpenTables.Size = New System.Drawing.Size(449, 496)
        Me.gvOpenTables.TabIndex = 1
        Me.gvOpenTables.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn2
        '
        Me.TheNameDataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheNameDataGridViewTextBoxColumn2.DataPropertyName = "theName"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        Me.TheNameDataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle5
        Me.TheNameDataGridViewTextBoxColumn2.HeaderText = "Open"
        Me.TheNameDataGridViewTextBoxColumn2.Name = "TheNameDataGridViewTextBoxColumn2"
        Me.TheNameDataGridViewTextBoxColumn2.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'theValue4
        '
        Me.theValue4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.theValue4.DataPropertyName = "theValue"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        Me.theValue4.DefaultCellStyle = DataGridViewCellStyle6
        Me.theValue4.HeaderText = "Tickets"
        Me.theValue4.Name = "theValue4"
        Me.theValue4.ReadOnly = True
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.SlateGray
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosLabel1.IsMarked = False
        Me.PosLabel1.Location = New System.Drawing.Point(3, 0)
        Me.PosLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.SelectionStart = 9
        Me.PosLabel1.Size = New System.Drawing.Size(445, 27)
        Me.PosLabel1.TabIndex = 3
        Me.PosLabel1.Text = "Open Tickets"
        Me.PosLabel1.UseCompatibleTextRendering = True
        Me.PosLabel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'AHQuickReportBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AHQuickReportBLK"
        Me.Size = New System.Drawing.Size(902, 525)
        CType(Me.openTableBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvOpenTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ClosedTbBS As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents gvClosedTables As POSDataGrid
    Public WithEvents gvOpenTables As POSDataGrid
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents TheNameDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents theValue4 As DataGridViewTextBoxColumn
    Friend WithEvents PosLabel2 As POSLabel
    Friend WithEvents PosLabel1 As POSLabel
End Class
