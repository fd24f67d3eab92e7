<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptCenterTotalsPage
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvExpenses = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.arcExpenseBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvClosedTables = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue2DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue3DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue4DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.arcCaseDetailBS2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcExpenseBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.arcCaseDetailBS2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.11594!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.88406!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvExpenses, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gvClosedTables, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(915, 452)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gvExpenses
        '
        Me.gvExpenses.AllowUserToAddRows = False
        Me.gvExpenses.AllowUserToDeleteRows = False
        Me.gvExpenses.AllowUserToResizeColumns = False
        Me.gvExpenses.AllowUserToResizeRows = False
        Me.gvExpenses.AutoGenerateColumns = False
        Me.gvExpenses.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvExpenses.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvExpenses.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gvExpenses.ColumnHeadersHeight = 25
        Me.gvExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvExpenses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValue2DataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn})
        Me.gvExpenses.DataSource = Me.arcExpenseBS
        Me.gvExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvExpenses.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.None
        Me.gvExpenses.IsLoadingMode = False
        Me.gvExpenses.Location = New System.Drawing.Point(624, 1)
        Me.gvExpenses.Margin = New System.Windows.Forms.Padding(1)
        Me.gvExpenses.MultiSelect = False
        Me.gvExpenses.Name = "gvExpenses"
        Me.gvExpenses.PrintingHeader = Nothing
        Me.gvExpenses.ReadOnly = True
        Me.gvExpenses.RowHeadersVisible = False
        Me.gvExpenses.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvExpenses.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvExpenses.RowTemplate.Height = 28
        Me.gvExpenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvExpenses.ShowUpDownArrow = False
        Me.gvExpenses.Size = New System.Drawing.Size(290, 450)
        Me.gvExpenses.TabIndex = 1
        Me.gvExpenses.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        Me.TheNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = ""
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn.Width = 19
        '
        'TheValue2DataGridViewTextBoxColumn
        '
        Me.TheValue2DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheValue2DataGridViewTextBoxColumn.DataPropertyName = "theValue2"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        Me.TheValue2DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TheValue2DataGridViewTextBoxColumn.HeaderText = "Expenses"
        Me.TheValue2DataGridViewTextBoxColumn.Name = "TheValue2DataGridViewTextBoxColumn"
        Me.TheValue2DataGridViewTextBoxColumn.ReadOnly = True
        '
        'TheValueDataGridViewTextBoxColumn
        '
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.TheValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = ""
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn.Width = 19
        '
        'arcExpenseBS
        '
        Me.arcExpenseBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'gvClosedTables
        '
        Me.gvClosedTables.AllowUserToAddRows = False
        Me.gvClosedTables.AllowUserToDeleteRows = False
        Me.gvClosedTables.AllowUserToResizeColumns = False
        Me.gvClosedTables.AllowUserToResizeRows = False
        Me.gvClosedTables.AutoGenerateColumns = False
        Me.gvClosedTables.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvClosedTables.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvClosedTables.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.gvClosedTables.ColumnHeadersHeight = 25
        Me.gvClosedTables.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvClosedTables.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn1, Me.TheValueDataGridViewTextBoxColumn1, Me.TheValue2DataGridViewTextBoxColumn1, Me.TheValue3DataGridViewTextBoxColumn1, Me.TheValue4DataGridViewTextBoxColumn1})
        Me.gvClosedTables.DataSource = Me.arcCaseDetailBS2
        Me.gvClosedTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvClosedTables.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.None
        Me.gvClosedTables.IsLoadingMode = False
        Me.gvClosedTables.Location = New System.Drawing.Point(1, 1)
        Me.gvClosedTables.Margin = New System.Windows.Forms.Padding(1)
        Me.gvClosedTables.MultiSelect = False
        Me.gvClosedTables.Name = "gvClosedTables"
        Me.gvClosedTables.PrintingHeader = Nothing
        Me.gvClosedTables.ReadOnly = True
        Me.gvClosedTables.RowHeadersVisible = False
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.gvClosedTables.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvClosedTables.RowTemplate.Height = 28
        Me.gvClosedTables.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvClosedTables.ShowUpDownArrow = False
        Me.gvClosedTables.Size = New System.Drawing.Size(621, 450)
        Me.gvClosedTables.TabIndex = 0
        Me.gvClosedTables.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn1
        '
        Me.TheNameDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheNameDataGridViewTextBoxColumn1.DataPropertyName = "theName"
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.TheNameDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle6
        Me.TheNameDataGridViewTextBoxColumn1.HeaderText = ""
        Me.TheNameDataGridViewTextBoxColumn1.Name = "TheNameDataGridViewTextBoxColumn1"
        Me.TheNameDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TheValueDataGridViewTextBoxColumn1
        '
        Me.TheValueDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        Me.TheValueDataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        Me.TheValueDataGridViewTextBoxColumn1.HeaderText = ""
        Me.TheValueDataGridViewTextBoxColumn1.Name = "TheValueDataGridViewTextBoxColumn1"
        Me.TheValueDataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn1.Width = 19
        '
        'TheValue2DataGridViewTextBoxColumn1
        '
        Me.TheValue2DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue2DataGridViewTextBoxColumn1.DataPropertyName = "theValue2"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        Me.TheValue2DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.TheValue2DataGridViewTextBoxColumn1.HeaderText = "theValue2"
        Me.TheValue2DataGridViewTextBoxColumn1.Name = "TheValue2DataGridViewTextBoxColumn1"
        Me.TheValue2DataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheValue2DataGridViewTextBoxColumn1.Width = 80
        '
        'TheValue3DataGridViewTextBoxColumn1
        '
        Me.TheValue3DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue3DataGridViewTextBoxColumn1.DataPropertyName = "theValue3"
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        Me.TheValue3DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.TheValue3DataGridViewTextBoxColumn1.HeaderText = "theValue3"
        Me.TheValue3DataGridViewTextBoxColumn1.Name = "TheValue3DataGridViewTextBoxColumn1"
        Me.TheValue3DataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheValue3DataGridViewTextBoxColumn1.Width = 80
        '
        'TheValue4DataGridViewTextBoxColumn1
        '
        Me.TheValue4DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue4DataGridViewTextBoxColumn1.DataPropertyName = "theValue4"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        Me.TheValue4DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle9
        Me.TheValue4DataGridViewTextBoxColumn1.HeaderText = "theValue4"
        Me.TheValue4DataGridViewTextBoxColumn1.Name = "TheValue4DataGridViewTextBoxColumn1"
        Me.TheValue4DataGridViewTextBoxColumn1.ReadOnly = True
        Me.TheValue4DataGridViewTextBoxColumn1.Width = 80
        '
        'arcCaseDetailBS2
        '
        Me.arcCaseDetailBS2.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'ReportTip
        '
        Me.ReportTip.IsBalloon = True
        Me.ReportTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'RptCenterTotalsPage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "RptCenterTotalsPage"
        Me.Size = New System.Drawing.Size(915, 452)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcExpenseBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvClosedTables, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.arcCaseDetailBS2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvExpenses As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents gvClosedTables As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents arcExpenseBS As System.Windows.Forms.BindingSource
    Friend WithEvents arcCaseDetailBS2 As System.Windows.Forms.BindingSource
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheNameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue2DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue3DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue4DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReportTip As System.Windows.Forms.ToolTip

End Class
