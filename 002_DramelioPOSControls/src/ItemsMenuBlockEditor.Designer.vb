<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsMenuBlockEditor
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
    Friend WithEvents btnAddItem As Dramelio.Controls.gButton
    Friend WithEvents btnEditMenuCategory As Dramelio.Controls.gButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemsMenuBlockEditor))
        Me.tblGeneralSEt = New System.Windows.Forms.TableLayoutPanel
        Me.Counter1 = New Dramelio.Controls.Counter
        Me.Label1 = New System.Windows.Forms.Label
        Me.FlatTabControl1 = New Dramelio.Controls.Containers.FlatTabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.btnAddMenuCategory = New Dramelio.Controls.gButton
        Me.btnAddItem = New Dramelio.Controls.gButton
        Me.btnEditMenuCategory = New Dramelio.Controls.gButton
        Me.MenuItems = New Dramelio.POS.Controls.POSTabSelectorScroller
        Me.InventoryItems = New Dramelio.POS.Controls.POSTabSelectorScroller
        Me.tblGeneralSEt.SuspendLayout()
        Me.FlatTabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblGeneralSEt
        '
        Me.tblGeneralSEt.ColumnCount = 2
        Me.tblGeneralSEt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 187.0!))
        Me.tblGeneralSEt.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblGeneralSEt.Controls.Add(Me.Counter1, 1, 0)
        Me.tblGeneralSEt.Controls.Add(Me.Label1, 0, 0)
        Me.tblGeneralSEt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblGeneralSEt.Location = New System.Drawing.Point(3, 3)
        Me.tblGeneralSEt.Name = "tblGeneralSEt"
        Me.tblGeneralSEt.RowCount = 2
        Me.tblGeneralSEt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tblGeneralSEt.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblGeneralSEt.Size = New System.Drawing.Size(903, 594)
        Me.tblGeneralSEt.TabIndex = 4
        '
        'btnEditMenuCategory
        '
        Me.btnEditMenuCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditMenuCategory.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnEditMenuCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEditMenuCategory.Location = New System.Drawing.Point(200, 0)
        Me.btnEditMenuCategory.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnEditMenuCategory.Name = "btnEditMenuCategory"
        Me.btnEditMenuCategory.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnEditMenuCategory.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnEditMenuCategory.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEditMenuCategory.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Style2
        Me.btnEditMenuCategory.Parameters.FocusColors.BackColors = Nothing
        Me.btnEditMenuCategory.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEditMenuCategory.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnEditMenuCategory.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnEditMenuCategory.Parameters.UseCompatibletextRendering = True
        Me.btnEditMenuCategory.Parameters.UseMouseDownEffect = True
        Me.btnEditMenuCategory.RenderType = Dramelio.Controls.ButtonRenderType.Style2
        Me.btnEditMenuCategory.Size = New System.Drawing.Size(140, 32)
        Me.btnEditMenuCategory.TabIndex = 7
        Me.btnEditMenuCategory.Text = "Edit Category"
        Me.btnEditMenuCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddItem
        '
        Me.btnAddItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddItem.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddItem.Location = New System.Drawing.Point(200, 0)
        Me.btnAddItem.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnAddItem.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnAddItem.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddItem.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Style2
        Me.btnAddItem.Parameters.FocusColors.BackColors = Nothing
        Me.btnAddItem.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAddItem.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAddItem.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnAddItem.Parameters.UseCompatibletextRendering = True
        Me.btnAddItem.Parameters.UseMouseDownEffect = True
        Me.btnAddItem.RenderType = Dramelio.Controls.ButtonRenderType.Style2
        Me.btnAddItem.Size = New System.Drawing.Size(140, 32)
        Me.btnAddItem.TabIndex = 7
        Me.btnAddItem.Text = "Add Item"
        Me.btnAddItem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Counter1
        '
        Me.Counter1.ButtonsBackground = System.Drawing.Color.Transparent
        Me.Counter1.ButtonsFlatApperance = Nothing
        Me.Counter1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Counter1.FlipImageAndArrow = False
        Me.Counter1.Image = Nothing
        Me.Counter1.ImageDown = CType(resources.GetObject("Counter1.ImageDown"), System.Drawing.Image)
        Me.Counter1.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.Counter1.ImageUp = CType(resources.GetObject("Counter1.ImageUp"), System.Drawing.Image)
        Me.Counter1.ImageWidth = 48
        Me.Counter1.Increameant = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Counter1.Location = New System.Drawing.Point(190, 3)
        Me.Counter1.Max = 200
        Me.Counter1.Min = 40
        Me.Counter1.Name = "Counter1"
        Me.Counter1.ShowImage = False
        Me.Counter1.Size = New System.Drawing.Size(180, 34)
        Me.Counter1.TabIndex = 2
        Me.Counter1.Type = Dramelio.Controls.Counter.CounterType.HorizontalArrow
        Me.Counter1.Value = "40"
        Me.Counter1.ValueFont = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 40)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Category Button Height:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlatTabControl1
        '
        Me.FlatTabControl1.Controls.Add(Me.TabPage1)
        Me.FlatTabControl1.Controls.Add(Me.TabPage2)
        Me.FlatTabControl1.Controls.Add(Me.TabPage3)
        Me.FlatTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlatTabControl1.ItemSize = New System.Drawing.Size(88, 30)
        Me.FlatTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.FlatTabControl1.myBackColor = System.Drawing.Color.SlateGray
        Me.FlatTabControl1.Name = "FlatTabControl1"
        Me.FlatTabControl1.SelectedIndex = 0
        Me.FlatTabControl1.Size = New System.Drawing.Size(917, 638)
        Me.FlatTabControl1.TabIndex = 6
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(133, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.MenuItems)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(909, 600)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Menu Items"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(73, Byte), Integer), CType(CType(85, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.InventoryItems)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(909, 600)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Inventory Items"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(19, Byte), Integer), CType(CType(33, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.tblGeneralSEt)
        Me.TabPage3.Location = New System.Drawing.Point(4, 34)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(909, 600)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "General Settings"
        '
        'btnAddMenuCategory
        '
        Me.btnAddMenuCategory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddMenuCategory.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddMenuCategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddMenuCategory.Location = New System.Drawing.Point(392, 0)
        Me.btnAddMenuCategory.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnAddMenuCategory.Name = "btnAddMenuCategory"
        Me.btnAddMenuCategory.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnAddMenuCategory.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnAddMenuCategory.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddMenuCategory.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Style2
        Me.btnAddMenuCategory.Parameters.FocusColors.BackColors = Nothing
        Me.btnAddMenuCategory.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAddMenuCategory.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAddMenuCategory.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnAddMenuCategory.Parameters.UseCompatibletextRendering = True
        Me.btnAddMenuCategory.Parameters.UseMouseDownEffect = True
        Me.btnAddMenuCategory.RenderType = Dramelio.Controls.ButtonRenderType.Style2
        Me.btnAddMenuCategory.Size = New System.Drawing.Size(220, 32)
        Me.btnAddMenuCategory.TabIndex = 7
        Me.btnAddMenuCategory.Text = "Add Category"
        Me.btnAddMenuCategory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenuItems
        '
        Me.MenuItems.BackColor = System.Drawing.Color.DimGray
        Me.MenuItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MenuItems.CategoryType = Dramelio.Catalog.CategoryType.MenuItems
        Me.MenuItems.ColorStyle = Dramelio.POS.Controls.POSTabSelectorScroller.TabSelColorStyle.Style2
        Me.MenuItems.crQuantity = 1
        Me.MenuItems.DialogResult = System.Windows.Forms.DialogResult.None
        Me.MenuItems.dirty = False
        Me.MenuItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuItems.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuItems.ForeColor = System.Drawing.Color.White
        Me.MenuItems.HideNumbers = True
        Me.MenuItems.IgnoreBackGround = True
        Me.MenuItems.IsMarked = False
        Me.MenuItems.Location = New System.Drawing.Point(3, 3)
        Me.MenuItems.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MenuItems.Mode = Dramelio.POS.Controls.LayoutMode.Items
        Me.MenuItems.Name = "MenuItems"
        Me.MenuItems.ShowDelete = False
        Me.MenuItems.ShowSaveClose = True
        Me.MenuItems.ShowSaveNew = True
        Me.MenuItems.Size = New System.Drawing.Size(903, 594)
        Me.MenuItems.SpecialItemText = " Add Category"
        Me.MenuItems.TabIndex = 0
        Me.MenuItems.ThemeObjectKey = Nothing
        '
        'InventoryItems
        '
        Me.InventoryItems.BackColor = System.Drawing.Color.DimGray
        Me.InventoryItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.InventoryItems.CategoryType = Dramelio.Catalog.CategoryType.MenuItems
        Me.InventoryItems.ColorStyle = Dramelio.POS.Controls.POSTabSelectorScroller.TabSelColorStyle.Style2
        Me.InventoryItems.crQuantity = 1
        Me.InventoryItems.DialogResult = System.Windows.Forms.DialogResult.None
        Me.InventoryItems.dirty = False
        Me.InventoryItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InventoryItems.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InventoryItems.ForeColor = System.Drawing.Color.White
        Me.InventoryItems.HideNumbers = True
        Me.InventoryItems.IgnoreBackGround = True
        Me.InventoryItems.IsMarked = False
        Me.InventoryItems.Location = New System.Drawing.Point(3, 3)
        Me.InventoryItems.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.InventoryItems.Mode = Dramelio.POS.Controls.LayoutMode.Items
        Me.InventoryItems.Name = "InventoryItems"
        Me.InventoryItems.ShowDelete = False
        Me.InventoryItems.ShowSaveClose = True
        Me.InventoryItems.ShowSaveNew = True
        Me.InventoryItems.Size = New System.Drawing.Size(903, 594)
        Me.InventoryItems.SpecialItemText = " Add Category"
        Me.InventoryItems.TabIndex = 0
        Me.InventoryItems.ThemeObjectKey = Nothing
        Me.InventoryItems.Visible = False
        '
        'ItemsMenuBlockEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnAddMenuCategory)
        Me.Controls.Add(Me.btnEditMenuCategory)
        Me.Controls.Add(Me.btnAddItem)
        Me.Controls.Add(Me.FlatTabControl1)
        Me.Name = "ItemsMenuBlockEditor"
        Me.Size = New System.Drawing.Size(917, 638)
        Me.TitleText = "Items "
        Me.Controls.SetChildIndex(Me.FlatTabControl1, 0)
        Me.Controls.SetChildIndex(Me.btnAddMenuCategory, 0)
        Me.tblGeneralSEt.ResumeLayout(False)
        Me.tblGeneralSEt.PerformLayout()
        Me.FlatTabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuItems As Dramelio.POS.Controls.POSTabSelectorScroller
    Friend WithEvents tblGeneralSEt As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Counter1 As Dramelio.Controls.Counter
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InventoryItems As Dramelio.POS.Controls.POSTabSelectorScroller
    Friend WithEvents FlatTabControl1 As Dramelio.Controls.Containers.FlatTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnAddMenuCategory As Dramelio.Controls.gButton
End Class
