<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class invItemsStatus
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gvItemsBalance = New Dramelio.POS.UI.POSDataGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.CategoryCatalog1 = New Dramelio.POS.Controls.CatalogCategoryViewer()
        Me.SelectorBLK1 = New Dramelio.POS.Controls.SelectorBLK()
        CType(Me.gvItemsBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gvItemsBalance
        '
        Me.gvItemsBalance.AllowUserToAddRows = False
        Me.gvItemsBalance.AllowUserToDeleteRows = False
        Me.gvItemsBalance.AllowUserToOrderColumns = True
        Me.gvItemsBalance.AllowUserToResizeColumns = False
        Me.gvItemsBalance.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvItemsBalance.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvItemsBalance.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.gvItemsBalance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvItemsBalance.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvItemsBalance.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvItemsBalance.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gvItemsBalance.ColumnHeadersHeight = 35
        Me.gvItemsBalance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvItemsBalance, 2)
        Me.gvItemsBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvItemsBalance.GridColor = System.Drawing.Color.LightCyan
        Me.gvItemsBalance.Location = New System.Drawing.Point(0, 0)
        Me.gvItemsBalance.Margin = New System.Windows.Forms.Padding(0)
        Me.gvItemsBalance.MultiSelect = False
        Me.gvItemsBalance.Name = "gvItemsBalance"
        Me.gvItemsBalance.PrintingHeader = Nothing
        Me.gvItemsBalance.ReadOnly = True
        Me.gvItemsBalance.RowHeadersVisible = False
        Me.gvItemsBalance.RowTemplate.Height = 28
        Me.gvItemsBalance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvItemsBalance.ShowUpDownArrow = True
        Me.gvItemsBalance.Size = New System.Drawing.Size(558, 371)
        Me.gvItemsBalance.TabIndex = 10
        Me.gvItemsBalance.ThemeObjectKey = Nothing
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CategoryCatalog1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.gvItemsBalance, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SelectorBLK1, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 78.94737!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.05263!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(558, 470)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'CategoryCatalog1
        '
        Me.CategoryCatalog1.CategoryType = Dramelio.Catalog.CategoryType.Warehouse
        Me.CategoryCatalog1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CategoryCatalog1.Initi = True
        Me.CategoryCatalog1.IsVertical = True
        Me.CategoryCatalog1.ItemsPanel = Nothing
        Me.CategoryCatalog1.ItemsType = Nothing
        Me.CategoryCatalog1.Location = New System.Drawing.Point(3, 374)
        Me.CategoryCatalog1.Mode = Dramelio.POS.Controls.LayoutMode.RowFirst
        Me.CategoryCatalog1.Name = "CategoryCatalog1"
        Me.CategoryCatalog1.ShowAllButton = False
        Me.CategoryCatalog1.Size = New System.Drawing.Size(440, 93)
        Me.CategoryCatalog1.TabIndex = 14
        '
        'SelectorBLK1
        '
        Me.SelectorBLK1.AdminMode = False
        Me.SelectorBLK1.ButtonHeight = 40
        Me.SelectorBLK1.Caption = "Please Select Warehouse "
        Me.SelectorBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK1.ItemID = -1
        Me.SelectorBLK1.Location = New System.Drawing.Point(449, 374)
        Me.SelectorBLK1.Name = "SelectorBLK1"
        Me.SelectorBLK1.SelType = Dramelio.POS.UI.SelectionType.lit
        Me.SelectorBLK1.ShowAllButton = False
        Me.SelectorBLK1.Size = New System.Drawing.Size(106, 93)
        Me.SelectorBLK1.TabIndex = 15
        Me.SelectorBLK1.Type = Dramelio.POS.UI.SelectionListType.Warehouse
        '
        'invItemsStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "invItemsStatus"
        Me.Size = New System.Drawing.Size(558, 470)
        CType(Me.gvItemsBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gvItemsBalance As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CategoryCatalog1 As Dramelio.POS.Controls.CatalogCategoryViewer
    Friend WithEvents SelectorBLK1 As Dramelio.POS.Controls.SelectorBLK

End Class
