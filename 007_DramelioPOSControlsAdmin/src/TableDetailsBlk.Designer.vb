<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableDetailsBlk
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.arcCaseDetailBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.tbAll = New System.Windows.Forms.TabControl()
        Me.tbSummary = New System.Windows.Forms.TabPage()
        Me.gvCaseDetail = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tbItems = New System.Windows.Forms.TabPage()
        Me.gvCaseItems = New Dramelio.POS.UI.POSDataGrid()
        Me.DisplayNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtendedPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gvCCTxns = New Dramelio.POS.UI.POSDataGrid()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gvLog = New System.Windows.Forms.Panel()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtSearch = New Dramelio.Controls.gTextBox()
        CType(Me.arcCaseDetailBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbAll.SuspendLayout()
        Me.tbSummary.SuspendLayout()
        CType(Me.gvCaseDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbItems.SuspendLayout()
        CType(Me.gvCaseItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TableBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.gvCCTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'arcCaseDetailBS
        '
        Me.arcCaseDetailBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'tbAll
        '
        Me.tbAll.Controls.Add(Me.tbSummary)
        Me.tbAll.Controls.Add(Me.tbItems)
        Me.tbAll.Controls.Add(Me.TabPage1)
        Me.tbAll.Controls.Add(Me.TabPage2)
        Me.tbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAll.Location = New System.Drawing.Point(0, 0)
        Me.tbAll.Margin = New System.Windows.Forms.Padding(0)
        Me.tbAll.Name = "tbAll"
        Me.tbAll.SelectedIndex = 0
        Me.tbAll.Size = New System.Drawing.Size(331, 338)
        Me.tbAll.TabIndex = 22
        '
        'tbSummary
        '
        Me.tbSummary.BackColor = System.Drawing.Color.NavajoWhite
        Me.tbSummary.Controls.Add(Me.gvCaseDetail)
        Me.tbSummary.Location = New System.Drawing.Point(4, 22)
        Me.tbSummary.Name = "tbSummary"
        Me.tbSummary.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSummary.Size = New System.Drawing.Size(323, 312)
        Me.tbSummary.TabIndex = 1
        Me.tbSummary.Text = "Summary"
        Me.tbSummary.UseVisualStyleBackColor = True
        '
        'gvCaseDetail
        '
        Me.gvCaseDetail.AllowUserToAddRows = False
        Me.gvCaseDetail.AllowUserToDeleteRows = False
        Me.gvCaseDetail.AllowUserToOrderColumns = True
        Me.gvCaseDetail.AllowUserToResizeColumns = False
        Me.gvCaseDetail.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCaseDetail.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.gvCaseDetail.AutoGenerateColumns = False
        Me.gvCaseDetail.BackgroundColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gvCaseDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvCaseDetail.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvCaseDetail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvCaseDetail.ColumnHeadersVisible = False
        Me.gvCaseDetail.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn})
        Me.gvCaseDetail.DataSource = Me.arcCaseDetailBS
        Me.gvCaseDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCaseDetail.Location = New System.Drawing.Point(3, 3)
        Me.gvCaseDetail.Margin = New System.Windows.Forms.Padding(1)
        Me.gvCaseDetail.MultiSelect = False
        Me.gvCaseDetail.Name = "gvCaseDetail"
        Me.gvCaseDetail.PrintingHeader = Nothing
        Me.gvCaseDetail.ReadOnly = True
        Me.gvCaseDetail.RowHeadersVisible = False
        Me.gvCaseDetail.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvCaseDetail.RowTemplate.Height = 25
        Me.gvCaseDetail.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCaseDetail.Size = New System.Drawing.Size(317, 306)
        Me.gvCaseDetail.TabIndex = 17
        Me.gvCaseDetail.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = "TBl. Details"
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TheValueDataGridViewTextBoxColumn
        '
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TheValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = ""
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn.Width = 5
        '
        'tbItems
        '
        Me.tbItems.Controls.Add(Me.gvCaseItems)
        Me.tbItems.Location = New System.Drawing.Point(4, 22)
        Me.tbItems.Name = "tbItems"
        Me.tbItems.Padding = New System.Windows.Forms.Padding(3)
        Me.tbItems.Size = New System.Drawing.Size(323, 312)
        Me.tbItems.TabIndex = 2
        Me.tbItems.Text = "Items"
        Me.tbItems.UseVisualStyleBackColor = True
        '
        'gvCaseItems
        '
        Me.gvCaseItems.AllowUserToAddRows = False
        Me.gvCaseItems.AllowUserToDeleteRows = False
        Me.gvCaseItems.AllowUserToOrderColumns = True
        Me.gvCaseItems.AllowUserToResizeColumns = False
        Me.gvCaseItems.AllowUserToResizeRows = False
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCaseItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        Me.gvCaseItems.AutoGenerateColumns = False
        Me.gvCaseItems.BackgroundColor = System.Drawing.Color.Honeydew
        Me.gvCaseItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvCaseItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvCaseItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvCaseItems.ColumnHeadersVisible = False
        Me.gvCaseItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DisplayNameDataGridViewTextBoxColumn, Me.ExtendedPriceDataGridViewTextBoxColumn, Me.QtyDataGridViewTextBoxColumn})
        Me.gvCaseItems.DataSource = Me.ItemsBindingSource
        Me.gvCaseItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCaseItems.Location = New System.Drawing.Point(3, 3)
        Me.gvCaseItems.Margin = New System.Windows.Forms.Padding(1)
        Me.gvCaseItems.MultiSelect = False
        Me.gvCaseItems.Name = "gvCaseItems"
        Me.gvCaseItems.PrintingHeader = Nothing
        Me.gvCaseItems.ReadOnly = True
        Me.gvCaseItems.RowHeadersVisible = False
        Me.gvCaseItems.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvCaseItems.RowTemplate.Height = 25
        Me.gvCaseItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCaseItems.Size = New System.Drawing.Size(317, 306)
        Me.gvCaseItems.TabIndex = 18
        Me.gvCaseItems.ThemeObjectKey = Nothing
        '
        'DisplayNameDataGridViewTextBoxColumn
        '
        Me.DisplayNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DisplayNameDataGridViewTextBoxColumn.DataPropertyName = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.HeaderText = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.Name = "DisplayNameDataGridViewTextBoxColumn"
        Me.DisplayNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ExtendedPriceDataGridViewTextBoxColumn
        '
        Me.ExtendedPriceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExtendedPriceDataGridViewTextBoxColumn.DataPropertyName = "ExtendedPrice"
        Me.ExtendedPriceDataGridViewTextBoxColumn.HeaderText = "ExtendedPrice"
        Me.ExtendedPriceDataGridViewTextBoxColumn.Name = "ExtendedPriceDataGridViewTextBoxColumn"
        Me.ExtendedPriceDataGridViewTextBoxColumn.ReadOnly = True
        Me.ExtendedPriceDataGridViewTextBoxColumn.Width = 5
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "Qty"
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Qty"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.QtyDataGridViewTextBoxColumn.Width = 5
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataMember = "Items"
        Me.ItemsBindingSource.DataSource = Me.TableBs
        '
        'TableBs
        '
        Me.TableBs.DataSource = GetType(Dramelio.POS.Tables.POSOrder)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gvCCTxns)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(323, 312)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "CC.Txns"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gvCCTxns
        '
        Me.gvCCTxns.AllowUserToAddRows = False
        Me.gvCCTxns.AllowUserToDeleteRows = False
        Me.gvCCTxns.AllowUserToOrderColumns = True
        Me.gvCCTxns.AllowUserToResizeColumns = False
        Me.gvCCTxns.AllowUserToResizeRows = False
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCCTxns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.gvCCTxns.BackgroundColor = System.Drawing.Color.LightGoldenrodYellow
        Me.gvCCTxns.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvCCTxns.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvCCTxns.ColumnHeadersHeight = 30
        Me.gvCCTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvCCTxns.ColumnHeadersVisible = False
        Me.gvCCTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCCTxns.Location = New System.Drawing.Point(3, 3)
        Me.gvCCTxns.Margin = New System.Windows.Forms.Padding(1)
        Me.gvCCTxns.MultiSelect = False
        Me.gvCCTxns.Name = "gvCCTxns"
        Me.gvCCTxns.PrintingHeader = Nothing
        Me.gvCCTxns.ReadOnly = True
        Me.gvCCTxns.RowHeadersVisible = False
        Me.gvCCTxns.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvCCTxns.RowTemplate.Height = 25
        Me.gvCCTxns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCCTxns.Size = New System.Drawing.Size(317, 306)
        Me.gvCCTxns.TabIndex = 18
        Me.gvCCTxns.ThemeObjectKey = Nothing
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gvLog)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(323, 312)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "Log"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gvLog
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvLog.AutoScroll = True
        Me.gvLog.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtSearch, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tbAll, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(331, 373)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'txtSearch
        '
        Me.txtSearch.CustomFormat = Nothing
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSearch.Location = New System.Drawing.Point(3, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(325, 20)
        Me.txtSearch.TabIndex = 23
        Me.txtSearch.Value = CType(0, Double)
        '
        'TableDetailsBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TableDetailsBlk"
        Me.Size = New System.Drawing.Size(331, 373)
        CType(Me.arcCaseDetailBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbAll.ResumeLayout(False)
        Me.tbSummary.ResumeLayout(False)
        CType(Me.gvCaseDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbItems.ResumeLayout(False)
        CType(Me.gvCaseItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TableBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.gvCCTxns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents arcCaseDetailBS As System.Windows.Forms.BindingSource
    Friend WithEvents tbSummary As System.Windows.Forms.TabPage
    Friend WithEvents gvCaseDetail As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tbItems As System.Windows.Forms.TabPage
    Friend WithEvents gvCaseItems As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents DisplayNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtendedPriceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gvCCTxns As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents gvLog As System.Windows.Forms.Panel
    Friend WithEvents TableBs As BindingSource
    Friend WithEvents ItemsBindingSource As BindingSource
    Friend WithEvents tbAll As TabControl
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtSearch As Dramelio.Controls.gTextBox
End Class
