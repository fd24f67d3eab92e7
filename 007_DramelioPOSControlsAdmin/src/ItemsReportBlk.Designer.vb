<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsReportBlk
    Inherits Dramelio.POS.Controls.BaseAdminControl

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ReporterOptions1 = New Dramelio.POS.UI.ReporterOptions()
        Me.EmployeesCh = New ZedGraph.ZedGraphControl()
        Me.GaDataGrid1 = New Dramelio.POS.UI.POSDataGrid()
        Me.ItemIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OrderHourDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OnHandQtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SalesQtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImportedQtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReorderQtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemAnalysisItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemAnalysisItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ReporterOptions1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(638, 323)
        Me.TableLayoutPanel1.TabIndex = 0
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.Panel1, 0)
        Me.TableLayoutPanel1.Controls.SetChildIndex(Me.ReporterOptions1, 0)
        '
        'ReporterOptions1
        '
        Me.ReporterOptions1.Chart = Me.EmployeesCh
        Me.ReporterOptions1.ChartProv = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.ReporterOptions1, 2)
        Me.ReporterOptions1.CurrentView = Dramelio.POS.UI.ReporterOptions.ReportView.Active
        Me.ReporterOptions1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReporterOptions1.EndDate = New Date(2008, 11, 1, 23, 59, 59, 0)
        Me.ReporterOptions1.Grid = Me.GaDataGrid1
        Me.ReporterOptions1.GroupDateType = Dramelio.Reminders.DateFrequentlyType.None
        Me.ReporterOptions1.IsDocked = True
        Me.ReporterOptions1.Location = New System.Drawing.Point(3, 47)
        Me.ReporterOptions1.MaxReturn = 10
        Me.ReporterOptions1.Name = "ReporterOptions1"
        Me.ReporterOptions1.ShowArchiveOption = True
        Me.ReporterOptions1.ShowChart = False
        Me.ReporterOptions1.ShowGrouping = False
        Me.ReporterOptions1.ShowMaxReturn = True
        Me.ReporterOptions1.ShowTodayOption = True
        Me.ReporterOptions1.Size = New System.Drawing.Size(632, 40)
        Me.ReporterOptions1.StartDate = New Date(2008, 11, 1, 0, 0, 0, 0)
        Me.ReporterOptions1.TabIndex = 0
        Me.ReporterOptions1.TableBaackColor = System.Drawing.Color.Linen
        Me.ReporterOptions1.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Name
        Me.ReporterOptions1.UseButton = False
        '
        'EmployeesCh
        '
        Me.EmployeesCh.IsEnableSelection = True
        Me.EmployeesCh.Location = New System.Drawing.Point(170, 13)
        Me.EmployeesCh.Margin = New System.Windows.Forms.Padding(1)
        Me.EmployeesCh.Name = "EmployeesCh"
        Me.EmployeesCh.ScrollGrace = 0.0R
        Me.EmployeesCh.ScrollMaxX = 0.0R
        Me.EmployeesCh.ScrollMaxY = 0.0R
        Me.EmployeesCh.ScrollMaxY2 = 0.0R
        Me.EmployeesCh.ScrollMinX = 0.0R
        Me.EmployeesCh.ScrollMinY = 0.0R
        Me.EmployeesCh.ScrollMinY2 = 0.0R
        Me.EmployeesCh.Size = New System.Drawing.Size(411, 393)
        Me.EmployeesCh.TabIndex = 4
        '
        'GaDataGrid1
        '
        Me.GaDataGrid1.AllowUserToAddRows = False
        Me.GaDataGrid1.AllowUserToDeleteRows = False
        Me.GaDataGrid1.AllowUserToResizeColumns = False
        Me.GaDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GaDataGrid1.AutoGenerateColumns = False
        Me.GaDataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.GaDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid1.ColumnHeadersHeight = 30
        Me.GaDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GaDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemIDDataGridViewTextBoxColumn, Me.ItemNameDataGridViewTextBoxColumn, Me.OrderHourDataGridViewTextBoxColumn, Me.OnHandQtyDataGridViewTextBoxColumn, Me.SalesQtyDataGridViewTextBoxColumn, Me.ValueDataGridViewTextBoxColumn, Me.ImportedQtyDataGridViewTextBoxColumn, Me.ReorderQtyDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn})
        Me.GaDataGrid1.DataSource = Me.ItemAnalysisItemBindingSource
        Me.GaDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid1.IsLoadingMode = False
        Me.GaDataGrid1.Location = New System.Drawing.Point(0, 0)
        Me.GaDataGrid1.MultiSelect = False
        Me.GaDataGrid1.Name = "GaDataGrid1"
        Me.GaDataGrid1.PrintingHeader = Nothing
        Me.GaDataGrid1.ReadOnly = True
        Me.GaDataGrid1.RowHeadersVisible = False
        Me.GaDataGrid1.RowTemplate.Height = 28
        Me.GaDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid1.ShowUpDownArrow = False
        Me.GaDataGrid1.Size = New System.Drawing.Size(632, 227)
        Me.GaDataGrid1.TabIndex = 0
        Me.GaDataGrid1.ThemeObjectKey = Nothing
        '
        'ItemIDDataGridViewTextBoxColumn
        '
        Me.ItemIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ItemIDDataGridViewTextBoxColumn.DataPropertyName = "ItemID"
        Me.ItemIDDataGridViewTextBoxColumn.HeaderText = ""
        Me.ItemIDDataGridViewTextBoxColumn.Name = "ItemIDDataGridViewTextBoxColumn"
        Me.ItemIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.ItemIDDataGridViewTextBoxColumn.Width = 19
        '
        'ItemNameDataGridViewTextBoxColumn
        '
        Me.ItemNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ItemNameDataGridViewTextBoxColumn.DataPropertyName = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn.HeaderText = "ItemName"
        Me.ItemNameDataGridViewTextBoxColumn.Name = "ItemNameDataGridViewTextBoxColumn"
        Me.ItemNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.ItemNameDataGridViewTextBoxColumn.Width = 80
        '
        'OrderHourDataGridViewTextBoxColumn
        '
        Me.OrderHourDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OrderHourDataGridViewTextBoxColumn.DataPropertyName = "OrderHour"
        Me.OrderHourDataGridViewTextBoxColumn.HeaderText = "OrderHour"
        Me.OrderHourDataGridViewTextBoxColumn.Name = "OrderHourDataGridViewTextBoxColumn"
        Me.OrderHourDataGridViewTextBoxColumn.ReadOnly = True
        Me.OrderHourDataGridViewTextBoxColumn.Width = 81
        '
        'OnHandQtyDataGridViewTextBoxColumn
        '
        Me.OnHandQtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.OnHandQtyDataGridViewTextBoxColumn.DataPropertyName = "OnHandQty"
        Me.OnHandQtyDataGridViewTextBoxColumn.HeaderText = "OnHandQty"
        Me.OnHandQtyDataGridViewTextBoxColumn.Name = "OnHandQtyDataGridViewTextBoxColumn"
        Me.OnHandQtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.OnHandQtyDataGridViewTextBoxColumn.Width = 88
        '
        'SalesQtyDataGridViewTextBoxColumn
        '
        Me.SalesQtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.SalesQtyDataGridViewTextBoxColumn.DataPropertyName = "SalesQty"
        Me.SalesQtyDataGridViewTextBoxColumn.HeaderText = "SalesQty"
        Me.SalesQtyDataGridViewTextBoxColumn.Name = "SalesQtyDataGridViewTextBoxColumn"
        Me.SalesQtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.SalesQtyDataGridViewTextBoxColumn.Width = 74
        '
        'ValueDataGridViewTextBoxColumn
        '
        Me.ValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ValueDataGridViewTextBoxColumn.DataPropertyName = "Value"
        Me.ValueDataGridViewTextBoxColumn.HeaderText = "Value"
        Me.ValueDataGridViewTextBoxColumn.Name = "ValueDataGridViewTextBoxColumn"
        Me.ValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.ValueDataGridViewTextBoxColumn.Width = 59
        '
        'ImportedQtyDataGridViewTextBoxColumn
        '
        Me.ImportedQtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ImportedQtyDataGridViewTextBoxColumn.DataPropertyName = "ImportedQty"
        Me.ImportedQtyDataGridViewTextBoxColumn.HeaderText = "ImportedQty"
        Me.ImportedQtyDataGridViewTextBoxColumn.Name = "ImportedQtyDataGridViewTextBoxColumn"
        Me.ImportedQtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.ImportedQtyDataGridViewTextBoxColumn.Width = 89
        '
        'ReorderQtyDataGridViewTextBoxColumn
        '
        Me.ReorderQtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ReorderQtyDataGridViewTextBoxColumn.DataPropertyName = "ReorderQty"
        Me.ReorderQtyDataGridViewTextBoxColumn.HeaderText = "ReorderQty"
        Me.ReorderQtyDataGridViewTextBoxColumn.Name = "ReorderQtyDataGridViewTextBoxColumn"
        Me.ReorderQtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.ReorderQtyDataGridViewTextBoxColumn.Width = 86
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescriptionDataGridViewTextBoxColumn.Width = 85
        '
        'ItemAnalysisItemBindingSource
        '
        Me.ItemAnalysisItemBindingSource.DataSource = GetType(Dramelio.Reports.ItemAnalysisItem)
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.EmployeesCh)
        Me.Panel1.Controls.Add(Me.GaDataGrid1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 93)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 227)
        Me.Panel1.TabIndex = 1
        '
        'ItemsReportBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ItemsReportBlk"
        Me.Size = New System.Drawing.Size(638, 323)
        Me.TitleText = "Report"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemAnalysisItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ReporterOptions1 As Dramelio.POS.UI.ReporterOptions
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents GaDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeesCh As ZedGraph.ZedGraphControl
    Friend WithEvents ItemIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OrderHourDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OnHandQtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SalesQtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImportedQtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReorderQtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemAnalysisItemBindingSource As System.Windows.Forms.BindingSource

End Class
