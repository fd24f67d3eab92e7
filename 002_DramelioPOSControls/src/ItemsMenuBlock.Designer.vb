Partial Class ItemsMenuBlock
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim DefaultContainerRenderer2 As Dramelio.Controls.ContainerRenders.DefaultContainerRenderer = New Dramelio.Controls.ContainerRenders.DefaultContainerRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemsMenuBlock))
        Me.tblItems = New Dramelio.POS.Controls.ScrollerTable
        Me.spMain = New System.Windows.Forms.SplitContainer
        Me.spNums = New System.Windows.Forms.SplitContainer
        Me.spNumsContainer = New System.Windows.Forms.SplitContainer
        Me.lblNum = New System.Windows.Forms.Label
        Me.btnAddSpItem = New Dramelio.POS.UI.POSButton
        Me.gaCancel = New Dramelio.POS.UI.POSButton
        Me.btnAdd = New Dramelio.POS.UI.POSButton
        Me.tbAll = New System.Windows.Forms.TableLayoutPanel
        Me.Catalog = New Dramelio.POS.Controls.CatalogCategoryViewer
        Me.spMain.Panel1.SuspendLayout()
        Me.spMain.Panel2.SuspendLayout()
        Me.spMain.SuspendLayout()
        Me.spNums.Panel1.SuspendLayout()
        Me.spNums.Panel2.SuspendLayout()
        Me.spNums.SuspendLayout()
        Me.spNumsContainer.Panel1.SuspendLayout()
        Me.spNumsContainer.SuspendLayout()
        Me.tbAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblItems
        '
        Me.tblItems.AlphabetBarSize = 30
        Me.tblItems.BackColor = System.Drawing.Color.SlateGray
        Me.tblItems.ColumnCount = 5
        Me.tblItems.ControlsVisible = True
        Me.tblItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblItems.IsDocked = True
        Me.tblItems.IsGradiant = True
        Me.tblItems.IsVertical = False
        Me.tblItems.Location = New System.Drawing.Point(1, 1)
        Me.tblItems.Margin = New System.Windows.Forms.Padding(1)
        Me.tblItems.Name = "tblItems"
        Me.tblItems.Render = DefaultContainerRenderer2
        Me.tblItems.RowHeight = 40
        Me.tblItems.RowsCount = 2
        Me.tblItems.ShowAlphabetBar = True
        Me.tblItems.ShowButtons = False
        Me.tblItems.ShowFunctions = False
        Me.tblItems.Size = New System.Drawing.Size(886, 388)
        Me.tblItems.TabIndex = 0
        Me.tblItems.WaterMarkImage = Nothing
        '
        'spMain
        '
        Me.spMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spMain.Location = New System.Drawing.Point(0, 0)
        Me.spMain.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.spMain.Name = "spMain"
        '
        'spMain.Panel1
        '
        Me.spMain.Panel1.Controls.Add(Me.spNums)
        '
        'spMain.Panel2
        '
        Me.spMain.Panel2.Controls.Add(Me.tbAll)
        Me.spMain.Size = New System.Drawing.Size(940, 542)
        Me.spMain.SplitterWidth = 2
        Me.spMain.TabIndex = 1
        '
        'spNums
        '
        Me.spNums.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spNums.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spNums.Location = New System.Drawing.Point(0, 0)
        Me.spNums.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.spNums.Name = "spNums"
        Me.spNums.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spNums.Panel1
        '
        Me.spNums.Panel1.Controls.Add(Me.spNumsContainer)
        '
        'spNums.Panel2
        '
        Me.spNums.Panel2.Controls.Add(Me.btnAddSpItem)
        Me.spNums.Panel2.Controls.Add(Me.gaCancel)
        Me.spNums.Panel2.Controls.Add(Me.btnAdd)
        Me.spNums.Size = New System.Drawing.Size(50, 542)
        Me.spNums.SplitterDistance = 426
        Me.spNums.SplitterWidth = 1
        Me.spNums.TabIndex = 0
        '
        'spNumsContainer
        '
        Me.spNumsContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spNumsContainer.Location = New System.Drawing.Point(0, 0)
        Me.spNumsContainer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.spNumsContainer.Name = "spNumsContainer"
        Me.spNumsContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spNumsContainer.Panel1
        '
        Me.spNumsContainer.Panel1.Controls.Add(Me.lblNum)
        Me.spNumsContainer.Size = New System.Drawing.Size(50, 426)
        Me.spNumsContainer.SplitterDistance = 41
        Me.spNumsContainer.SplitterWidth = 2
        Me.spNumsContainer.TabIndex = 0
        '
        'lblNum
        '
        Me.lblNum.BackColor = System.Drawing.Color.SlateGray
        Me.lblNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNum.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNum.ForeColor = System.Drawing.Color.White
        Me.lblNum.Location = New System.Drawing.Point(0, 0)
        Me.lblNum.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblNum.Name = "lblNum"
        Me.lblNum.Size = New System.Drawing.Size(50, 41)
        Me.lblNum.TabIndex = 0
        Me.lblNum.Text = "1"
        Me.lblNum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddSpItem
        '
        Me.btnAddSpItem.BackColor = System.Drawing.Color.Transparent
        Me.btnAddSpItem.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnAddSpItem.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnAddSpItem.FadeApperance.BorderWidth = 0
        Me.btnAddSpItem.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddSpItem.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnAddSpItem.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddSpItem.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddSpItem.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddSpItem.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSpItem.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddSpItem.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSpItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddSpItem.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddSpItem.ForeColor = System.Drawing.Color.White
        Me.btnAddSpItem.Image = CType(resources.GetObject("btnAddSpItem.Image"), System.Drawing.Image)
        Me.btnAddSpItem.Location = New System.Drawing.Point(0, 48)
        Me.btnAddSpItem.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAddSpItem.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddSpItem.Name = "btnAddSpItem"
        Me.btnAddSpItem.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddSpItem.Size = New System.Drawing.Size(0, 48)
        Me.btnAddSpItem.TabIndex = 2
        '
        'gaCancel
        '
        Me.gaCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.gaCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.gaCancel.FadeApperance.BorderWidth = 0
        Me.gaCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.gaCancel.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.gaCancel.FadeApperance.IsFaded = True
        Me.gaCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(95, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(141, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.gaCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.gaCancel.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.SlateGray
        Me.gaCancel.FadeApperance.MouseHoverColors.BackColorDark = System.Drawing.Color.LightSlateGray
        Me.gaCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.gaCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gaCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.gaCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gaCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gaCancel.ForeColor = System.Drawing.Color.White
        Me.gaCancel.Image = CType(resources.GetObject("gaCancel.Image"), System.Drawing.Image)
        Me.gaCancel.Location = New System.Drawing.Point(0, 48)
        Me.gaCancel.Margin = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.gaCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.gaCancel.Name = "gaCancel"
        Me.gaCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.gaCancel.Size = New System.Drawing.Size(50, 67)
        Me.gaCancel.TabIndex = 1
        Me.gaCancel.Visible = False
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnAdd.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnAdd.FadeApperance.BorderColor = System.Drawing.Color.DarkGreen
        Me.btnAdd.FadeApperance.BorderWidth = 0
        Me.btnAdd.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAdd.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnAdd.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAdd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(0, 0)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(0)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAdd.Size = New System.Drawing.Size(50, 48)
        Me.btnAdd.TabIndex = 0
        '
        'tbAll
        '
        Me.tbAll.ColumnCount = 1
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAll.Controls.Add(Me.tblItems, 0, 0)
        Me.tbAll.Controls.Add(Me.Catalog, 0, 1)
        Me.tbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAll.Location = New System.Drawing.Point(0, 0)
        Me.tbAll.Margin = New System.Windows.Forms.Padding(0)
        Me.tbAll.Name = "tbAll"
        Me.tbAll.RowCount = 2
        Me.tbAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 72.0!))
        Me.tbAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.tbAll.Size = New System.Drawing.Size(888, 542)
        Me.tbAll.TabIndex = 1
        '
        'Catalog
        '
        Me.Catalog.CategoryType = CType(0, Dramelio.Catalog.CategoryType)
        Me.Catalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Catalog.Initi = False
        Me.Catalog.IsVertical = True
        Me.Catalog.ItemsType = Nothing
        Me.Catalog.Location = New System.Drawing.Point(4, 393)
        Me.Catalog.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Catalog.Mode = CType(0, Dramelio.POS.Controls.LayoutMode)
        Me.Catalog.Name = "Catalog"
        Me.Catalog.ShowAllButton = False
        Me.Catalog.Size = New System.Drawing.Size(880, 146)
        Me.Catalog.TabIndex = 1
        '
        'ItemsMenuBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.spMain)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "ItemsMenuBlock"
        Me.Size = New System.Drawing.Size(940, 542)
        Me.spMain.Panel1.ResumeLayout(False)
        Me.spMain.Panel2.ResumeLayout(False)
        Me.spMain.ResumeLayout(False)
        Me.spNums.Panel1.ResumeLayout(False)
        Me.spNums.Panel2.ResumeLayout(False)
        Me.spNums.ResumeLayout(False)
        Me.spNumsContainer.Panel1.ResumeLayout(False)
        Me.spNumsContainer.ResumeLayout(False)
        Me.tbAll.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents spMain As System.Windows.Forms.SplitContainer
    Friend WithEvents spNums As System.Windows.Forms.SplitContainer
    Friend WithEvents btnAdd As Dramelio.POS.UI.POSButton
    Friend WithEvents spNumsContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents lblNum As System.Windows.Forms.Label
    Friend WithEvents gaCancel As Dramelio.POS.UI.POSButton
    Friend WithEvents btnAddSpItem As Dramelio.POS.UI.POSButton
    Friend WithEvents tblItems As Dramelio.POS.Controls.ScrollerTable
    Friend WithEvents tbAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Catalog As Dramelio.POS.Controls.CatalogCategoryViewer
End Class
