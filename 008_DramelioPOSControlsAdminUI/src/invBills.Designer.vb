<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class invBills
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.gvBills = New Dramelio.POS.UI.POSDataGrid
        Me.ReporterOptionsV21 = New Dramelio.POS.UI.ReporterOptionsV2
        Me.btnAddNew = New Dramelio.POS.UI.POSButton
        Me.BillDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BillIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MemoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DueDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DiscountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnPaidAmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DeliveryDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BillsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.gvBills, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BillsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 325.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvBills, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ReporterOptionsV21, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(829, 480)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAddNew)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(507, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(319, 44)
        Me.Panel1.TabIndex = 24
        '
        'gvBills
        '
        Me.gvBills.AllowUserToAddRows = False
        Me.gvBills.AllowUserToDeleteRows = False
        Me.gvBills.AllowUserToResizeColumns = False
        Me.gvBills.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvBills.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvBills.AutoGenerateColumns = False
        Me.gvBills.BackgroundColor = System.Drawing.Color.White
        Me.gvBills.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvBills.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvBills.ColumnHeadersHeight = 30
        Me.gvBills.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvBills.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BillDateDataGridViewTextBoxColumn, Me.BillIDDataGridViewTextBoxColumn, Me.MemoDataGridViewTextBoxColumn, Me.DueDateDataGridViewTextBoxColumn, Me.DiscountDataGridViewTextBoxColumn, Me.TotalDataGridViewTextBoxColumn, Me.UnPaidAmountDataGridViewTextBoxColumn, Me.DeliveryDateDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvBills, 2)
        Me.gvBills.DataSource = Me.BillsBindingSource
        Me.gvBills.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBills.Location = New System.Drawing.Point(0, 50)
        Me.gvBills.Margin = New System.Windows.Forms.Padding(0)
        Me.gvBills.MultiSelect = False
        Me.gvBills.Name = "gvBills"
        Me.gvBills.PrintingHeader = Nothing
        Me.gvBills.ReadOnly = True
        Me.gvBills.RowHeadersVisible = False
        Me.gvBills.RowTemplate.Height = 28
        Me.gvBills.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvBills.Size = New System.Drawing.Size(829, 430)
        Me.gvBills.TabIndex = 22
        Me.gvBills.ThemeObjectKey = Nothing
        '
        'ReporterOptionsV21
        '
        Me.ReporterOptionsV21.Chart = Nothing
        Me.ReporterOptionsV21.ChartProv = Nothing
        Me.ReporterOptionsV21.CurrentView = 0
        Me.ReporterOptionsV21.DateCustomFormat = Nothing
        Me.ReporterOptionsV21.DateFont = Nothing
        Me.ReporterOptionsV21.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ReporterOptionsV21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReporterOptionsV21.EndDate = New Date(2009, 8, 1, 23, 59, 59, 0)
        Me.ReporterOptionsV21.Grid = Nothing
        Me.ReporterOptionsV21.IsDocked = True
        Me.ReporterOptionsV21.Location = New System.Drawing.Point(3, 3)
        Me.ReporterOptionsV21.Name = "ReporterOptionsV21"
        Me.ReporterOptionsV21.ShowArchiveOption = False
        Me.ReporterOptionsV21.ShowGrouping = False
        Me.ReporterOptionsV21.ShowInterval = True
        Me.ReporterOptionsV21.ShowPrint = False
        Me.ReporterOptionsV21.ShowTodayOption = False
        Me.ReporterOptionsV21.Size = New System.Drawing.Size(498, 44)
        Me.ReporterOptionsV21.StartDate = New Date(2009, 8, 1, 0, 0, 0, 0)
        Me.ReporterOptionsV21.TabIndex = 23
        Me.ReporterOptionsV21.TableBaackColor = System.Drawing.Color.Linen
        Me.ReporterOptionsV21.Type = Dramelio.POS.UI.ReporterOptionsV2.OptionType.List
        Me.ReporterOptionsV21.UseButton = False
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
        Me.btnAddNew.Location = New System.Drawing.Point(182, 0)
        Me.btnAddNew.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddNew.Size = New System.Drawing.Size(137, 44)
        Me.btnAddNew.TabIndex = 0
        Me.btnAddNew.Text = "Add New "
        '
        'BillDateDataGridViewTextBoxColumn
        '
        Me.BillDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BillDateDataGridViewTextBoxColumn.DataPropertyName = "BillDate"
        Me.BillDateDataGridViewTextBoxColumn.HeaderText = "Bill Date"
        Me.BillDateDataGridViewTextBoxColumn.Name = "BillDateDataGridViewTextBoxColumn"
        Me.BillDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.BillDateDataGridViewTextBoxColumn.Width = 71
        '
        'BillIDDataGridViewTextBoxColumn
        '
        Me.BillIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BillIDDataGridViewTextBoxColumn.DataPropertyName = "BillID"
        Me.BillIDDataGridViewTextBoxColumn.HeaderText = "Bill #"
        Me.BillIDDataGridViewTextBoxColumn.Name = "BillIDDataGridViewTextBoxColumn"
        Me.BillIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.BillIDDataGridViewTextBoxColumn.Width = 55
        '
        'MemoDataGridViewTextBoxColumn
        '
        Me.MemoDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MemoDataGridViewTextBoxColumn.DataPropertyName = "Memo"
        Me.MemoDataGridViewTextBoxColumn.HeaderText = "Memo"
        Me.MemoDataGridViewTextBoxColumn.Name = "MemoDataGridViewTextBoxColumn"
        Me.MemoDataGridViewTextBoxColumn.ReadOnly = True
        Me.MemoDataGridViewTextBoxColumn.Width = 61
        '
        'DueDateDataGridViewTextBoxColumn
        '
        Me.DueDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DueDateDataGridViewTextBoxColumn.DataPropertyName = "DueDate"
        Me.DueDateDataGridViewTextBoxColumn.HeaderText = "Due Date"
        Me.DueDateDataGridViewTextBoxColumn.Name = "DueDateDataGridViewTextBoxColumn"
        Me.DueDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.DueDateDataGridViewTextBoxColumn.Width = 78
        '
        'DiscountDataGridViewTextBoxColumn
        '
        Me.DiscountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DiscountDataGridViewTextBoxColumn.DataPropertyName = "Discount"
        Me.DiscountDataGridViewTextBoxColumn.HeaderText = "Discount"
        Me.DiscountDataGridViewTextBoxColumn.Name = "DiscountDataGridViewTextBoxColumn"
        Me.DiscountDataGridViewTextBoxColumn.ReadOnly = True
        Me.DiscountDataGridViewTextBoxColumn.Width = 74
        '
        'TotalDataGridViewTextBoxColumn
        '
        Me.TotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalDataGridViewTextBoxColumn.DataPropertyName = "NetTotal"
        Me.TotalDataGridViewTextBoxColumn.HeaderText = "Total"
        Me.TotalDataGridViewTextBoxColumn.Name = "TotalDataGridViewTextBoxColumn"
        Me.TotalDataGridViewTextBoxColumn.ReadOnly = True
        Me.TotalDataGridViewTextBoxColumn.Width = 56
        '
        'UnPaidAmountDataGridViewTextBoxColumn
        '
        Me.UnPaidAmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UnPaidAmountDataGridViewTextBoxColumn.DataPropertyName = "UnPaidAmount"
        Me.UnPaidAmountDataGridViewTextBoxColumn.HeaderText = "Unpaid Amount"
        Me.UnPaidAmountDataGridViewTextBoxColumn.Name = "UnPaidAmountDataGridViewTextBoxColumn"
        Me.UnPaidAmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.UnPaidAmountDataGridViewTextBoxColumn.Width = 105
        '
        'DeliveryDateDataGridViewTextBoxColumn
        '
        Me.DeliveryDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DeliveryDateDataGridViewTextBoxColumn.DataPropertyName = "DeliveryDate"
        Me.DeliveryDateDataGridViewTextBoxColumn.HeaderText = "Delivery Date"
        Me.DeliveryDateDataGridViewTextBoxColumn.Name = "DeliveryDateDataGridViewTextBoxColumn"
        Me.DeliveryDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.DeliveryDateDataGridViewTextBoxColumn.Width = 96
        '
        'BillsBindingSource
        '
        Me.BillsBindingSource.DataSource = GetType(Dramelio.Inventory.Bills)
        '
        'invBills
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "invBills"
        Me.Size = New System.Drawing.Size(829, 480)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.gvBills, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BillsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BillsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvBills As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents BillDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BillIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MemoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DueDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnPaidAmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeliveryDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReporterOptionsV21 As Dramelio.POS.UI.ReporterOptionsV2
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAddNew As Dramelio.POS.UI.POSButton

End Class
