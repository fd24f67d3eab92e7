<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReceivedBillBlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReceivedBillBlock))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.BillItemsViewer = New Dramelio.POS.Controls.Admin.VendorBillItemsBlk()
        Me.ItemsMenuBlock1 = New Dramelio.POS.Controls.POSTabSelectorScroller()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSettleCustom = New Dramelio.POS.UI.POSButton()
        Me.btnSettle = New Dramelio.POS.UI.POSButton()
        Me.btnPrint = New Dramelio.POS.UI.POSButton()
        Me.btnVoid = New Dramelio.POS.UI.POSButton()
        Me.btnBack = New Dramelio.POS.UI.POSButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.63403!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.36597!))
        Me.TableLayoutPanel1.Controls.Add(Me.BillItemsViewer, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ItemsMenuBlock1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(688, 546)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BillItemsViewer
        '
        Me.BillItemsViewer.BackColor = System.Drawing.Color.SlateGray
        Me.BillItemsViewer.CrBill = Nothing
        Me.BillItemsViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BillItemsViewer.Location = New System.Drawing.Point(66, 1)
        Me.BillItemsViewer.Margin = New System.Windows.Forms.Padding(1)
        Me.BillItemsViewer.Name = "BillItemsViewer"
        Me.TableLayoutPanel1.SetRowSpan(Me.BillItemsViewer, 2)
        Me.BillItemsViewer.Size = New System.Drawing.Size(220, 544)
        Me.BillItemsViewer.TabIndex = 1
        '
        'ItemsMenuBlock1
        '
        Me.ItemsMenuBlock1.BackColor = System.Drawing.Color.SlateGray
        Me.ItemsMenuBlock1.CategoryType = Dramelio.Catalog.CategoryType.ITEM
        Me.ItemsMenuBlock1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.ItemsMenuBlock1.dirty = False
        Me.ItemsMenuBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsMenuBlock1.IgnoreBackGround = True
        Me.ItemsMenuBlock1.IsMarked = False
        Me.ItemsMenuBlock1.Location = New System.Drawing.Point(288, 1)
        Me.ItemsMenuBlock1.Margin = New System.Windows.Forms.Padding(1)
        Me.ItemsMenuBlock1.Mode = Dramelio.POS.Controls.LayoutMode.Catgories
        Me.ItemsMenuBlock1.Name = "ItemsMenuBlock1"
        Me.TableLayoutPanel1.SetRowSpan(Me.ItemsMenuBlock1, 2)
        Me.ItemsMenuBlock1.ShowDelete = False
        Me.ItemsMenuBlock1.ShowSaveClose = True
        Me.ItemsMenuBlock1.ShowSaveNew = True
        Me.ItemsMenuBlock1.Size = New System.Drawing.Size(399, 544)
        Me.ItemsMenuBlock1.SpecialItemText = ""
        Me.ItemsMenuBlock1.TabIndex = 0
        Me.ItemsMenuBlock1.ThemeObjectKey = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSettleCustom)
        Me.Panel1.Controls.Add(Me.btnSettle)
        Me.Panel1.Controls.Add(Me.btnPrint)
        Me.Panel1.Controls.Add(Me.btnVoid)
        Me.Panel1.Controls.Add(Me.btnBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel1, 2)
        Me.Panel1.Size = New System.Drawing.Size(63, 544)
        Me.Panel1.TabIndex = 2
        '
        'btnSettleCustom
        '
        Me.btnSettleCustom.BackColor = System.Drawing.Color.SlateGray
        Me.btnSettleCustom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnSettleCustom.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnSettleCustom.FadeApperance.BorderWidth = 0
        Me.btnSettleCustom.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSettleCustom.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnSettleCustom.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSettleCustom.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSettleCustom.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettleCustom.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSettleCustom.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettleCustom.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSettleCustom.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettleCustom.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettleCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettleCustom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettleCustom.ForeColor = System.Drawing.Color.White
        Me.btnSettleCustom.Image = CType(resources.GetObject("btnSettleCustom.Image"), System.Drawing.Image)
        Me.btnSettleCustom.Location = New System.Drawing.Point(0, 344)
        Me.btnSettleCustom.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSettleCustom.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSettleCustom.Name = "btnSettleCustom"
        Me.btnSettleCustom.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSettleCustom.Size = New System.Drawing.Size(63, 50)
        Me.btnSettleCustom.TabIndex = 22
        Me.btnSettleCustom.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettleCustom.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnSettle
        '
        Me.btnSettle.BackColor = System.Drawing.Color.Transparent
        Me.btnSettle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnSettle.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnSettle.FadeApperance.BorderWidth = 0
        Me.btnSettle.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSettle.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnSettle.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSettle.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSettle.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettle.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSettle.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSettle.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettle.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle.ForeColor = System.Drawing.Color.White
        Me.btnSettle.Image = CType(resources.GetObject("btnSettle.Image"), System.Drawing.Image)
        Me.btnSettle.Location = New System.Drawing.Point(0, 394)
        Me.btnSettle.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSettle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSettle.Name = "btnSettle"
        Me.btnSettle.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSettle.Size = New System.Drawing.Size(63, 50)
        Me.btnSettle.TabIndex = 19
        Me.btnSettle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSettle.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnPrint.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.FadeApperance.BorderWidth = 0
        Me.btnPrint.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnPrint.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnPrint.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPrint.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrint.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrint.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrint.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnPrint.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrint.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.White
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.Location = New System.Drawing.Point(0, 444)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPrint.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrint.Size = New System.Drawing.Size(63, 50)
        Me.btnPrint.TabIndex = 20
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnVoid
        '
        Me.btnVoid.BackColor = System.Drawing.Color.Transparent
        Me.btnVoid.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnVoid.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnVoid.FadeApperance.BorderWidth = 0
        Me.btnVoid.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnVoid.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnVoid.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVoid.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVoid.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVoid.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.ForeColor = System.Drawing.Color.White
        Me.btnVoid.Image = CType(resources.GetObject("btnVoid.Image"), System.Drawing.Image)
        Me.btnVoid.Location = New System.Drawing.Point(0, 0)
        Me.btnVoid.Margin = New System.Windows.Forms.Padding(4)
        Me.btnVoid.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnVoid.Name = "btnVoid"
        Me.btnVoid.Padding = New System.Windows.Forms.Padding(0)
        Me.btnVoid.Size = New System.Drawing.Size(63, 50)
        Me.btnVoid.TabIndex = 21
        Me.btnVoid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnBack
        '
        Me.btnBack.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnBack.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.btnBack.FadeApperance.BorderWidth = 0
        Me.btnBack.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnBack.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Transparent
        Me.btnBack.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBack.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnBack.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBack.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnBack.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBack.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.ForeColor = System.Drawing.Color.White
        Me.btnBack.Location = New System.Drawing.Point(0, 494)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4)
        Me.btnBack.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Padding = New System.Windows.Forms.Padding(0)
        Me.btnBack.Size = New System.Drawing.Size(63, 50)
        Me.btnBack.TabIndex = 18
        Me.btnBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ReceivedBillBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ReceivedBillBlock"
        Me.Size = New System.Drawing.Size(688, 546)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemsMenuBlock1 As POSTabSelectorScroller
    Friend WithEvents BillItemsViewer As Admin.VendorBillItemsBlk
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSettleCustom As UI.POSButton
    Friend WithEvents btnSettle As UI.POSButton
    Friend WithEvents btnPrint As UI.POSButton
    Friend WithEvents btnVoid As UI.POSButton
    Friend WithEvents btnBack As UI.POSButton

End Class
