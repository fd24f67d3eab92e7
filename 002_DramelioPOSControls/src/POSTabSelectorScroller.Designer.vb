<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSTabSelectorScroller
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POSTabSelectorScroller))
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.btnAddSpItem = New Dramelio.Controls.gButton()
        Me.gaCancel = New Dramelio.Controls.gButton()
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.catalog = New Dramelio.POS.Controls.CatalogCategoryViewer()
        Me.pnlNums = New System.Windows.Forms.Panel()
        Me.btnAdd = New Dramelio.Controls.gButton()
        Me.lblQtyTitle = New Dramelio.Controls.gLabel()
        Me.tblAll.SuspendLayout()
        Me.pnlNums.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControls
        '
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlControls.Location = New System.Drawing.Point(210, 0)
        Me.pnlControls.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(661, 492)
        Me.pnlControls.TabIndex = 0
        '
        'btnAddSpItem
        '
        Me.btnAddSpItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAddSpItem.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAddSpItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSpItem.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSpItem.ForeColor = System.Drawing.Color.White
        Me.btnAddSpItem.Image = CType(resources.GetObject("btnAddSpItem.Image"), System.Drawing.Image)
        Me.btnAddSpItem.Location = New System.Drawing.Point(0, 412)
        Me.btnAddSpItem.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddSpItem.Name = "btnAddSpItem"
        Me.btnAddSpItem.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.btnAddSpItem.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAddSpItem.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddSpItem.Parameters.FocusColors.BackColors = Nothing
        Me.btnAddSpItem.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAddSpItem.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAddSpItem.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAddSpItem.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAddSpItem.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAddSpItem.Parameters.UseCompatibletextRendering = True
        Me.btnAddSpItem.Parameters.UseMouseDownEffect = True
        Me.btnAddSpItem.RenderType = Dramelio.Controls.ButtonRenderType.Default
        Me.btnAddSpItem.Size = New System.Drawing.Size(45, 40)
        Me.btnAddSpItem.TabIndex = 3
        Me.btnAddSpItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaCancel
        '
        Me.gaCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.gaCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gaCancel.ForeColor = System.Drawing.Color.White
        Me.gaCancel.Image = CType(resources.GetObject("gaCancel.Image"), System.Drawing.Image)
        Me.gaCancel.Location = New System.Drawing.Point(0, 452)
        Me.gaCancel.Margin = New System.Windows.Forms.Padding(0, 0, 13, 0)
        Me.gaCancel.Name = "gaCancel"
        Me.gaCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.gaCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaCancel.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gaCancel.Parameters.FocusColors.BackColors = Nothing
        Me.gaCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaCancel.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaCancel.Parameters.UseCompatibletextRendering = True
        Me.gaCancel.Parameters.UseMouseDownEffect = True
        Me.gaCancel.RenderType = Dramelio.Controls.ButtonRenderType.Default
        Me.gaCancel.Size = New System.Drawing.Size(45, 40)
        Me.gaCancel.TabIndex = 2
        Me.gaCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.gaCancel.Visible = False
        '
        'tblAll
        '
        Me.tblAll.ColumnCount = 3
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.tblAll.Controls.Add(Me.pnlControls, 2, 0)
        Me.tblAll.Controls.Add(Me.catalog, 1, 0)
        Me.tblAll.Controls.Add(Me.pnlNums, 0, 0)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(0, 0)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 1
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.Size = New System.Drawing.Size(871, 492)
        Me.tblAll.TabIndex = 3
        '
        'catalog
        '
        Me.catalog.BarSize = New System.Drawing.Size(5, 5)
        Me.catalog.CategoryType = Dramelio.Catalog.CategoryType.Drilldown
        Me.catalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.catalog.Initi = False
        Me.catalog.IsVertical = True
        Me.catalog.ItemsType = Nothing
        Me.catalog.Location = New System.Drawing.Point(45, 0)
        Me.catalog.Margin = New System.Windows.Forms.Padding(0)
        Me.catalog.Mode = Dramelio.POS.Controls.LayoutMode.View
        Me.catalog.Name = "catalog"
        Me.catalog.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.catalog.ShowAllButton = False
        Me.catalog.Size = New System.Drawing.Size(165, 492)
        Me.catalog.TabIndex = 1
        '
        'pnlNums
        '
        Me.pnlNums.Controls.Add(Me.btnAdd)
        Me.pnlNums.Controls.Add(Me.lblQtyTitle)
        Me.pnlNums.Controls.Add(Me.btnAddSpItem)
        Me.pnlNums.Controls.Add(Me.gaCancel)
        Me.pnlNums.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNums.Location = New System.Drawing.Point(0, 0)
        Me.pnlNums.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlNums.Name = "pnlNums"
        Me.pnlNums.Size = New System.Drawing.Size(45, 492)
        Me.pnlNums.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(0, 372)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.btnAdd.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Parameters.FocusColors.BackColors = Nothing
        Me.btnAdd.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.UseCompatibletextRendering = True
        Me.btnAdd.Parameters.UseMouseDownEffect = True
        Me.btnAdd.RenderType = Dramelio.Controls.ButtonRenderType.Default
        Me.btnAdd.Size = New System.Drawing.Size(45, 40)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQtyTitle
        '
        Me.lblQtyTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblQtyTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblQtyTitle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblQtyTitle.ForeColor = System.Drawing.Color.White
        Me.lblQtyTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblQtyTitle.Name = "lblQtyTitle"
        Me.lblQtyTitle.Parameters.BorderWidth = 0!
        Me.lblQtyTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.lblQtyTitle.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.lblQtyTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblQtyTitle.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblQtyTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblQtyTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblQtyTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblQtyTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblQtyTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblQtyTitle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.lblQtyTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblQtyTitle.Parameters.TextTheme.ShadowOpacity = CType(200, Byte)
        Me.lblQtyTitle.Parameters.UseCompatibletextRendering = True
        Me.lblQtyTitle.RenderType = Dramelio.Controls.ButtonRenderType.Default
        Me.lblQtyTitle.Size = New System.Drawing.Size(45, 27)
        Me.lblQtyTitle.TabIndex = 7
        Me.lblQtyTitle.Text = "Qty"
        Me.lblQtyTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblQtyTitle.WaterMarkText = Nothing
        '
        'POSTabSelectorScroller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tblAll)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "POSTabSelectorScroller"
        Me.Size = New System.Drawing.Size(871, 492)
        Me.tblAll.ResumeLayout(False)
        Me.pnlNums.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents catalog As Dramelio.POS.Controls.CatalogCategoryViewer
    Friend WithEvents pnlControls As System.Windows.Forms.Panel
    Friend WithEvents gaCancel As Dramelio.Controls.gButton
    Friend WithEvents btnAddSpItem As Dramelio.Controls.gButton
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblQtyTitle As Dramelio.Controls.gLabel
    Friend WithEvents pnlNums As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As Dramelio.Controls.gButton

End Class
