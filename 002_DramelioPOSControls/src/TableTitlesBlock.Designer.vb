<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableTitlesBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.dgEnum = New Dramelio.POS.UI.POSDataGrid()
        Me.ItemObjectBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clnTbTTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel1.SuspendLayout()
        CType(Me.dgEnum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Controls.Add(Me.dgEnum, 0, 0)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 1
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(628, 400)
        TableLayoutPanel1.TabIndex = 2
        '
        'dgEnum
        '
        Me.dgEnum.AllowUserToAddRows = False
        Me.dgEnum.AllowUserToDeleteRows = False
        Me.dgEnum.AllowUserToResizeColumns = False
        Me.dgEnum.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgEnum.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgEnum.AutoGenerateColumns = False
        Me.dgEnum.BackgroundColor = System.Drawing.Color.SlateGray
        Me.dgEnum.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgEnum.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgEnum.ColumnHeadersHeight = 25
        Me.dgEnum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgEnum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.clnTbTTitle})
        Me.dgEnum.DataSource = Me.ItemObjectBindingSource
        Me.dgEnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgEnum.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Default
        Me.dgEnum.IsLoadingMode = False
        Me.dgEnum.Location = New System.Drawing.Point(1, 1)
        Me.dgEnum.Margin = New System.Windows.Forms.Padding(1)
        Me.dgEnum.MultiSelect = False
        Me.dgEnum.Name = "dgEnum"
        Me.dgEnum.PrintingHeader = Nothing
        Me.dgEnum.RowHeadersVisible = False
        Me.dgEnum.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.dgEnum.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.dgEnum.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.dgEnum.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.dgEnum.RowTemplate.Height = 28
        Me.dgEnum.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEnum.ShowUpDownArrow = False
        Me.dgEnum.Size = New System.Drawing.Size(626, 398)
        Me.dgEnum.TabIndex = 0
        Me.dgEnum.ThemeObjectKey = Nothing
        Me.dgEnum.VirtualMode = True
        '
        'ItemObjectBindingSource
        '
        Me.ItemObjectBindingSource.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn1.HeaderText = "Title"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TheNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = "Table Type"
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheNameDataGridViewTextBoxColumn.Width = 94
        '
        'clnTbTTitle
        '
        Me.clnTbTTitle.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clnTbTTitle.HeaderText = "Table Title"
        Me.clnTbTTitle.Name = "clnTbTTitle"
        '
        'TableTitlesBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "TableTitlesBlock"
        Me.Controls.SetChildIndex(TableLayoutPanel1, 0)
        TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgEnum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemObjectBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgEnum As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clnTbTTitle As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
