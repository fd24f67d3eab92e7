<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewtbItems
    Inherits BaseTableItems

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblTotals = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSubTotal = New Dramelio.Controls.gLabel()
        Me.gvTotals = New Dramelio.POS.Controls.Admin.InvoiceExpensesBlk()
        Me.lblTotal = New Dramelio.Controls.gLabel()
        Me.TbItemsBtns = New Dramelio.POS.Controls.TableItemsButtons()
        Me.gvItems = New Dramelio.POS.Controls.LightDataGrid()
        Me.QtyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClnItemImage = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DisplayNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExtendedPriceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GuestNumberCln = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CaseItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblTotals.SuspendLayout()
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaseItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tblTotals, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TbItemsBtns, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gvItems, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(356, 395)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tblTotals
        '
        Me.tblTotals.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tblTotals.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tblTotals.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.tblTotals, 4)
        Me.tblTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.88636!))
        Me.tblTotals.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.11364!))
        Me.tblTotals.Controls.Add(Me.lblSubTotal, 0, 0)
        Me.tblTotals.Controls.Add(Me.gvTotals, 0, 1)
        Me.tblTotals.Controls.Add(Me.lblTotal, 0, 2)
        Me.tblTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblTotals.Location = New System.Drawing.Point(0, 308)
        Me.tblTotals.Margin = New System.Windows.Forms.Padding(0)
        Me.tblTotals.Name = "tblTotals"
        Me.tblTotals.RowCount = 3
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTotals.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblTotals.Size = New System.Drawing.Size(356, 67)
        Me.tblTotals.TabIndex = 1
        '
        'lblSubTotal
        '
        Me.lblSubTotal.BackColor = System.Drawing.Color.Gainsboro
        Me.tblTotals.SetColumnSpan(Me.lblSubTotal, 2)
        Me.lblSubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSubTotal.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotal.ForeColor = System.Drawing.Color.Maroon
        Me.lblSubTotal.Location = New System.Drawing.Point(1, 1)
        Me.lblSubTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSubTotal.Name = "lblSubTotal"
        Me.lblSubTotal.Parameters.BorderWidth = 0.0!
        Me.lblSubTotal.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Gainsboro}
        Me.lblSubTotal.Parameters.Colors.BorderColor = System.Drawing.Color.Black
        Me.lblSubTotal.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSubTotal.Parameters.Colors.ForeColor = System.Drawing.Color.Maroon
        Me.lblSubTotal.Parameters.FocusColors.BackColors = Nothing
        Me.lblSubTotal.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSubTotal.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblSubTotal.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSubTotal.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblSubTotal.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSubTotal.Parameters.UseCompatibletextRendering = True
        Me.lblSubTotal.RenderType = Dramelio.Controls.ButtonRenderType.[Decorated]
        Me.lblSubTotal.Size = New System.Drawing.Size(354, 20)
        Me.lblSubTotal.TabIndex = 9
        Me.lblSubTotal.Text = "0"
        Me.lblSubTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSubTotal.WaterMarkText = Nothing
        '
        'gvTotals
        '
        Me.gvTotals.CausesValidation = False
        Me.tblTotals.SetColumnSpan(Me.gvTotals, 2)
        Me.gvTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTotals.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.gvTotals.Location = New System.Drawing.Point(2, 23)
        Me.gvTotals.Margin = New System.Windows.Forms.Padding(1)
        Me.gvTotals.Name = "gvTotals"
        Me.gvTotals.ShowSubTotal = False
        Me.gvTotals.Size = New System.Drawing.Size(352, 16)
        Me.gvTotals.TabIndex = 7
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.tblTotals.SetColumnSpan(Me.lblTotal, 2)
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Location = New System.Drawing.Point(1, 41)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblTotal.Parameters.BorderWidth = 0.0!
        Me.lblTotal.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.White}
        Me.lblTotal.Parameters.Colors.BorderColor = System.Drawing.Color.Black
        Me.lblTotal.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTotal.Parameters.Colors.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Parameters.FocusColors.BackColors = Nothing
        Me.lblTotal.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTotal.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblTotal.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTotal.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblTotal.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTotal.Parameters.UseCompatibletextRendering = True
        Me.lblTotal.RenderType = Dramelio.Controls.ButtonRenderType.[Decorated]
        Me.lblTotal.Size = New System.Drawing.Size(354, 25)
        Me.lblTotal.TabIndex = 8
        Me.lblTotal.Text = "Balance"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTotal.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTotal.UseCompatibleTextRendering = True
        Me.lblTotal.WaterMarkText = Nothing
        '
        'TbItemsBtns
        '
        Me.TbItemsBtns.BackColor = System.Drawing.Color.SlateGray
        Me.TbItemsBtns.CanShowBalance = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.TbItemsBtns, 4)
        Me.TbItemsBtns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbItemsBtns.Location = New System.Drawing.Point(3, 378)
        Me.TbItemsBtns.Name = "TbItemsBtns"
        Me.TbItemsBtns.Size = New System.Drawing.Size(350, 14)
        Me.TbItemsBtns.TabIndex = 2
        '
        'gvItems
        '
        Me.gvItems.AllowUserToAddRows = False
        Me.gvItems.AllowUserToDeleteRows = False
        Me.gvItems.AllowUserToResizeColumns = False
        Me.gvItems.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvItems.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvItems.AutoGenerateColumns = False
        Me.gvItems.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvItems.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gvItems.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvItems.ColumnHeadersVisible = False
        Me.gvItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.QtyDataGridViewTextBoxColumn, Me.ClnItemImage, Me.DisplayNameDataGridViewTextBoxColumn, Me.ExtendedPriceDataGridViewTextBoxColumn, Me.AmountDataGridViewTextBoxColumn, Me.GuestNumberCln})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvItems, 4)
        Me.gvItems.DataSource = Me.CaseItemsBindingSource
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvItems.DefaultCellStyle = DataGridViewCellStyle13
        Me.gvItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvItems.Location = New System.Drawing.Point(1, 1)
        Me.gvItems.Margin = New System.Windows.Forms.Padding(1)
        Me.gvItems.MultiSelect = False
        Me.gvItems.Name = "gvItems"
        Me.gvItems.ReadOnly = True
        Me.gvItems.RowHeadersVisible = False
        Me.gvItems.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gvItems.RowTemplate.Height = 33
        Me.gvItems.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.gvItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvItems.ShowUpDownArrow = True
        Me.gvItems.Size = New System.Drawing.Size(354, 266)
        Me.gvItems.TabIndex = 6
        '
        'QtyDataGridViewTextBoxColumn
        '
        Me.QtyDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.QtyDataGridViewTextBoxColumn.DataPropertyName = "Qty"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.QtyDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle14
        Me.QtyDataGridViewTextBoxColumn.HeaderText = "Qty"
        Me.QtyDataGridViewTextBoxColumn.Name = "QtyDataGridViewTextBoxColumn"
        Me.QtyDataGridViewTextBoxColumn.ReadOnly = True
        Me.QtyDataGridViewTextBoxColumn.Width = 5
        '
        'ClnItemImage
        '
        Me.ClnItemImage.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClnItemImage.HeaderText = ""
        Me.ClnItemImage.Name = "ClnItemImage"
        Me.ClnItemImage.ReadOnly = True
        Me.ClnItemImage.Width = 5
        '
        'DisplayNameDataGridViewTextBoxColumn
        '
        Me.DisplayNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DisplayNameDataGridViewTextBoxColumn.DataPropertyName = "DisplayName"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Brown
        Me.DisplayNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle15
        Me.DisplayNameDataGridViewTextBoxColumn.HeaderText = "DisplayName"
        Me.DisplayNameDataGridViewTextBoxColumn.Name = "DisplayNameDataGridViewTextBoxColumn"
        Me.DisplayNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ExtendedPriceDataGridViewTextBoxColumn
        '
        Me.ExtendedPriceDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ExtendedPriceDataGridViewTextBoxColumn.DataPropertyName = "ExtendedPrice"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "C2"
        DataGridViewCellStyle16.NullValue = Nothing
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.ExtendedPriceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle16
        Me.ExtendedPriceDataGridViewTextBoxColumn.HeaderText = "Price"
        Me.ExtendedPriceDataGridViewTextBoxColumn.Name = "ExtendedPriceDataGridViewTextBoxColumn"
        Me.ExtendedPriceDataGridViewTextBoxColumn.ReadOnly = True
        Me.ExtendedPriceDataGridViewTextBoxColumn.Width = 5
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.SeaShell
        DataGridViewCellStyle17.Format = "C2"
        DataGridViewCellStyle17.NullValue = Nothing
        Me.AmountDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle17
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.AmountDataGridViewTextBoxColumn.Width = 5
        '
        'GuestNumberCln
        '
        Me.GuestNumberCln.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GuestNumberCln.DataPropertyName = "GuestNumber"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GuestNumberCln.DefaultCellStyle = DataGridViewCellStyle1
        Me.GuestNumberCln.HeaderText = "G#"
        Me.GuestNumberCln.Name = "GuestNumberCln"
        Me.GuestNumberCln.ReadOnly = True
        Me.GuestNumberCln.Width = 5
        '
        'CaseItemsBindingSource
        '
        Me.CaseItemsBindingSource.DataSource = GetType(Dramelio.Order.OrderItems.CaseItemCollection)
        '
        'NewtbItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "NewtbItems"
        Me.Size = New System.Drawing.Size(356, 395)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tblTotals.ResumeLayout(False)
        CType(Me.gvItems, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaseItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CaseItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvTotals As Dramelio.POS.Controls.Admin.InvoiceExpensesBlk
    Friend WithEvents gvItems As Dramelio.POS.Controls.LightDataGrid
    Friend WithEvents tblTotals As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTotal As Dramelio.Controls.gLabel
    Friend WithEvents lblSubTotal As Dramelio.Controls.gLabel
    Friend WithEvents TbItemsBtns As Dramelio.POS.Controls.TableItemsButtons
    Friend WithEvents QtyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClnItemImage As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents DisplayNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExtendedPriceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GuestNumberCln As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
