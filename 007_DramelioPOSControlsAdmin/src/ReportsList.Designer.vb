<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportsList
    Inherits Dramelio.POS.Controls.BaseAdminControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PosDataGrid1 = New Dramelio.POS.UI.POSDataGrid()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ReportsBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportTitleDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtendedProperitesDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EdotColumnRpt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportsBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PosDataGrid1
        '
        Me.PosDataGrid1.AllowUserToAddRows = False
        Me.PosDataGrid1.AllowUserToDeleteRows = False
        Me.PosDataGrid1.AllowUserToResizeColumns = False
        Me.PosDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle14
        Me.PosDataGrid1.AutoGenerateColumns = False
        Me.PosDataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.PosDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PosDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PosDataGrid1.ColumnHeadersHeight = 30
        Me.PosDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PosDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ReportTitleDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn, Me.GroupTypeDataGridViewTextBoxColumn, Me.EdotColumnRpt})
        Me.PosDataGrid1.DataSource = Me.ReportsBS
        Me.PosDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosDataGrid1.IsLoadingMode = False
        Me.PosDataGrid1.Location = New System.Drawing.Point(0, 43)
        Me.PosDataGrid1.MultiSelect = False
        Me.PosDataGrid1.Name = "PosDataGrid1"
        Me.PosDataGrid1.PrintingHeader = Nothing
        Me.PosDataGrid1.ReadOnly = True
        Me.PosDataGrid1.RowHeadersVisible = False
        Me.PosDataGrid1.RowTemplate.Height = 28
        Me.PosDataGrid1.RowsDefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.PosDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PosDataGrid1.ShowUpDownArrow = False
        Me.PosDataGrid1.Size = New System.Drawing.Size(628, 397)
        Me.PosDataGrid1.TabIndex = 2
        Me.PosDataGrid1.ThemeObjectKey = Nothing
        Me.PosDataGrid1.VirtualMode = True
        '
        'ReportsBS
        '
        Me.ReportsBS.DataSource = GetType(Dramelio.Reports.Report)
        '
        'ReportTitleDataGridViewTextBoxColumn
        '
        Me.ReportTitleDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ReportTitleDataGridViewTextBoxColumn.DataPropertyName = "ReportTitle"
        Me.ReportTitleDataGridViewTextBoxColumn.HeaderText = "Report Title"
        Me.ReportTitleDataGridViewTextBoxColumn.Name = "ReportTitleDataGridViewTextBoxColumn"
        Me.ReportTitleDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TypeDataGridViewTextBoxColumn.Width = 56
        '
        'GroupTypeDataGridViewTextBoxColumn
        '
        Me.GroupTypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GroupTypeDataGridViewTextBoxColumn.HeaderText = "Group Type"
        Me.GroupTypeDataGridViewTextBoxColumn.Name = "GroupTypeDataGridViewTextBoxColumn"
        Me.GroupTypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.GroupTypeDataGridViewTextBoxColumn.Width = 88
        '
        'ExtendedProperitesDataGridViewTextBoxColumn
        '
        Me.ExtendedProperitesDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExtendedProperitesDataGridViewTextBoxColumn.DataPropertyName = "ExtendedProperites"
        Me.ExtendedProperitesDataGridViewTextBoxColumn.HeaderText = "Extended Properites"
        Me.ExtendedProperitesDataGridViewTextBoxColumn.Name = "ExtendedProperitesDataGridViewTextBoxColumn"
        Me.ExtendedProperitesDataGridViewTextBoxColumn.ReadOnly = True
        Me.ExtendedProperitesDataGridViewTextBoxColumn.Width = 127
        '
        'EdotColumnRpt
        '
        Me.EdotColumnRpt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.EdotColumnRpt.HeaderText = ""
        Me.EdotColumnRpt.Name = "EdotColumnRpt"
        Me.EdotColumnRpt.ReadOnly = True
        Me.EdotColumnRpt.Width = 5
        '
        'ReportsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PosDataGrid1)
        Me.Name = "ReportsList"
        Me.TitleText = "Report Generator"
        Me.Controls.SetChildIndex(Me.PosDataGrid1, 0)
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportsBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PosDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents ReportsBS As System.Windows.Forms.BindingSource
    Friend WithEvents ReportTitleDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtendedProperitesDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EdotColumnRpt As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
