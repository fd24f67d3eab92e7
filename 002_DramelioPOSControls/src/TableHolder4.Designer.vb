<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableHolder4
    Inherits BaseTableLayout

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
    Private components As System.ComponentModel.IContainer
    Friend WithEvents panelCatalogHolder As System.Windows.Forms.Panel

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panelCatalogHolder = New System.Windows.Forms.Panel()
        Me.MenuCatalog = New Dramelio.POS.Controls.POSTabSelectorScroller()
        Me.tblMain = New System.Windows.Forms.TableLayoutPanel()
        Me.JHeader1 = New Dramelio.POS.Controls.JHeader()
        Me.ItemsList = New Dramelio.POS.Controls.NewtbItems()
        Me.Navigator = New Dramelio.POS.Controls.TableNav2()
        Me.pnlSign = New System.Windows.Forms.Panel()
        Me.CardReader1 = New Dramelio.Controls.CardReader()
        Me.CcSignSlipBLK2 = New Dramelio.POS.Controls.CCSignSlipBlock()
        Me.tblMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuCatalog
        '
        Me.MenuCatalog.BackColor = System.Drawing.Color.DimGray
        Me.MenuCatalog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MenuCatalog.CategoryType = Dramelio.Catalog.CategoryType.Symbol
        Me.MenuCatalog.ColorStyle = Dramelio.POS.Controls.POSTabSelectorScroller.TabSelColorStyle.Style2
        Me.MenuCatalog.crQuantity = 1
        Me.MenuCatalog.DialogResult = System.Windows.Forms.DialogResult.None
        Me.MenuCatalog.dirty = False
        Me.MenuCatalog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuCatalog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuCatalog.IgnoreBackGround = True
        Me.MenuCatalog.IsMarked = False
        Me.MenuCatalog.Location = New System.Drawing.Point(287, 0)
        Me.MenuCatalog.Margin = New System.Windows.Forms.Padding(4, 0, 0, 0)
        Me.MenuCatalog.Mode = Dramelio.POS.Controls.LayoutMode.Normal
        Me.MenuCatalog.Name = "MenuCatalog"
        Me.panelCatalogHolder.Controls.Add(Me.MenuCatalog)
        Me.panelCatalogHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuCatalog.ShowDelete = False
        Me.MenuCatalog.ShowSaveClose = True
        Me.MenuCatalog.ShowSaveNew = True
        Me.MenuCatalog.Size = New System.Drawing.Size(536, 506)
        Me.MenuCatalog.TabIndex = 2
        Me.MenuCatalog.ThemeObjectKey = Nothing
        '
        'tblMain
        '
        Me.tblMain.BackColor = System.Drawing.Color.Transparent
        Me.tblMain.ColumnCount = 3
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.tblMain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.tblMain.Controls.Add(Me.panelCatalogHolder, 2, 0)
        Me.tblMain.SetRowSpan(Me.panelCatalogHolder, 2)
        Me.tblMain.Controls.Add(Me.JHeader1, 1, 0)
        Me.tblMain.Controls.Add(Me.ItemsList, 1, 1)
        Me.tblMain.Controls.Add(Me.Navigator, 0, 0)
        Me.tblMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblMain.Location = New System.Drawing.Point(0, 0)
        Me.tblMain.Margin = New System.Windows.Forms.Padding(0)
        Me.tblMain.Name = "tblMain"
        Me.tblMain.RowCount = 1
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblMain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblMain.Size = New System.Drawing.Size(823, 506)
        Me.tblMain.TabIndex = 2
        '
        'JHeader1
        '
        Me.JHeader1.BackColor = System.Drawing.Color.White
        Me.JHeader1.CurrentGuestNumber = 1
        Me.JHeader1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JHeader1.Location = New System.Drawing.Point(52, 1)
        Me.JHeader1.Margin = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.JHeader1.Mode = Dramelio.POS.UI.ControlMode.Browse
        Me.JHeader1.Name = "JHeader1"
        Me.JHeader1.Padding = New System.Windows.Forms.Padding(3)
        Me.JHeader1.ParentController = Nothing
        Me.JHeader1.ParentNavigator = Nothing
        Me.JHeader1.Size = New System.Drawing.Size(231, 61)
        Me.JHeader1.TabIndex = 4
        '
        'ItemsList
        '
        Me.ItemsList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsList.ItemsAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.ItemsList.Location = New System.Drawing.Point(52, 62)
        Me.ItemsList.Margin = New System.Windows.Forms.Padding(0)
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.SelectedIndex = -1
        Me.ItemsList.SelectedItem = Nothing
        Me.ItemsList.Size = New System.Drawing.Size(231, 444)
        Me.ItemsList.TabIndex = 5
        '
        'Navigator
        '
        Me.Navigator.BackColor = System.Drawing.Color.Transparent
        Me.Navigator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Navigator.IsEmployeeCanChangeOtherChecks = False
        Me.Navigator.IsManageable = False
        Me.Navigator.IsPrintable = False
        Me.Navigator.IsSettelableCash = False
        Me.Navigator.IsSettelableCC = False
        Me.Navigator.IsVoidable = False
        Me.Navigator.ItemsAlignment = System.Windows.Forms.HorizontalAlignment.Left
        Me.Navigator.Location = New System.Drawing.Point(1, 1)
        Me.Navigator.Margin = New System.Windows.Forms.Padding(1)
        Me.Navigator.Name = "Navigator"
        Me.Navigator.ParentHolder = Nothing
        Me.tblMain.SetRowSpan(Me.Navigator, 2)
        Me.Navigator.Size = New System.Drawing.Size(50, 504)
        Me.Navigator.TabIndex = 8
        Me.Navigator.UseTran = False
        '
        'pnlSign
        '
        Me.pnlSign.Location = New System.Drawing.Point(0, 0)
        Me.pnlSign.Name = "pnlSign"
        Me.pnlSign.Size = New System.Drawing.Size(200, 100)
        Me.pnlSign.TabIndex = 0
        '
        'CardReader1
        '
        Me.CardReader1.Location = New System.Drawing.Point(0, 0)
        Me.CardReader1.Name = "CardReader1"
        Me.CardReader1.Size = New System.Drawing.Size(113, 22)
        Me.CardReader1.TabIndex = 4
        Me.CardReader1.Visible = False
        '
        'CcSignSlipBLK2
        '
        Me.CcSignSlipBLK2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CcSignSlipBLK2.Location = New System.Drawing.Point(0, 0)
        Me.CcSignSlipBLK2.Name = "CcSignSlipBLK2"
        Me.CcSignSlipBLK2.ParentHolder = Nothing
        Me.CcSignSlipBLK2.Size = New System.Drawing.Size(771, 445)
        Me.CcSignSlipBLK2.TabIndex = 5
        '
        'TableHolder4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.CardReader1)
        Me.Controls.Add(Me.tblMain)
        Me.Controls.Add(Me.CcSignSlipBLK2)
        Me.Name = "TableHolder4"
        Me.Size = New System.Drawing.Size(800, 600)
        Me.tblMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MenuCatalog As Dramelio.POS.Controls.POSTabSelectorScroller
    Friend WithEvents tblMain As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents JHeader1 As JHeader
    Friend WithEvents ItemsList As NewtbItems
    Friend WithEvents Navigator As TableNav2
    Friend WithEvents CardReader1 As Dramelio.Controls.CardReader
    Friend WithEvents pnlSign As System.Windows.Forms.Panel
    Friend WithEvents CcSignSlipBLK2 As Dramelio.POS.Controls.CCSignSlipBlock

End Class
