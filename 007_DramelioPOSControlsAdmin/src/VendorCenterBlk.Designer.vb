<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorCenterBlk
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Control Designer
    ' It can be modified using the Control Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmVendorsCenter))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvVendors = New Dramelio.POS.UI.POSDataGrid()
        Me.VendorNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Balance = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VendorsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.VendorDetailSummary1 = New Dramelio.POS.Controls.Admin.VendorDetailSummary()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnMakePayment = New Dramelio.POS.UI.POSAdminButton()
        Me.btnAddVendor = New Dramelio.POS.UI.POSAdminButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvVendors, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VendorsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvVendors, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.VendorDetailSummary1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(946, 523)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gvVendors
        '
        Me.gvVendors.AllowUserToAddRows = False
        Me.gvVendors.AllowUserToDeleteRows = False
        Me.gvVendors.AllowUserToResizeColumns = False
        Me.gvVendors.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvVendors.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.gvVendors.AutoGenerateColumns = False
        Me.gvVendors.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gvVendors.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvVendors.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvVendors.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvVendors.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.gvVendors.ColumnHeadersHeight = 35
        Me.gvVendors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvVendors.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.VendorNameColumn, Me.Balance})
        Me.gvVendors.DataSource = Me.VendorsBindingSource
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvVendors.DefaultCellStyle = DataGridViewCellStyle10
        Me.gvVendors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvVendors.EnableHeadersVisualStyles = False
        Me.gvVendors.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Tahoma85
        Me.gvVendors.GridColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.gvVendors.IsLoadingMode = False
        Me.gvVendors.Location = New System.Drawing.Point(3, 3)
        Me.gvVendors.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.gvVendors.MultiSelect = False
        Me.gvVendors.Name = "gvVendors"
        Me.gvVendors.PrintingHeader = Nothing
        Me.gvVendors.ReadOnly = True
        Me.gvVendors.RowHeadersVisible = False
        Me.TableLayoutPanel1.SetRowSpan(Me.gvVendors, 2)
        Me.gvVendors.RowTemplate.Height = 28
        Me.gvVendors.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvVendors.ShowUpDownArrow = False
        Me.gvVendors.Size = New System.Drawing.Size(183, 520)
        Me.gvVendors.TabIndex = 15
        Me.gvVendors.ThemeObjectKey = Nothing
        '
        'VendorNameColumn
        '
        Me.VendorNameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.VendorNameColumn.DataPropertyName = "Name"
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.VendorNameColumn.DefaultCellStyle = DataGridViewCellStyle9
        Me.VendorNameColumn.HeaderText = "Vendor"
        Me.VendorNameColumn.Name = "VendorNameColumn"
        Me.VendorNameColumn.ReadOnly = True
        '
        'Balance
        '
        Me.Balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Balance.DataPropertyName = "Balance"
        Me.Balance.HeaderText = "Balance"
        Me.Balance.Name = "Balance"
        Me.Balance.ReadOnly = True
        Me.Balance.Width = 80
        '
        'VendorsBindingSource
        '
        Me.VendorsBindingSource.DataSource = GetType(Dramelio.Inventory.Vendors)
        '
        'VendorDetailSummary1
        '
        Me.VendorDetailSummary1.BackColor = System.Drawing.Color.SlateGray
        Me.VendorDetailSummary1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.VendorDetailSummary1.dirty = False
        Me.VendorDetailSummary1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VendorDetailSummary1.IgnoreBackGround = False
        Me.VendorDetailSummary1.IsMarked = False
        Me.VendorDetailSummary1.Location = New System.Drawing.Point(189, 35)
        Me.VendorDetailSummary1.Margin = New System.Windows.Forms.Padding(0)
        Me.VendorDetailSummary1.Name = "VendorDetailSummary1"
        Me.VendorDetailSummary1.ShowDelete = False
        Me.VendorDetailSummary1.ShowSaveClose = True
        Me.VendorDetailSummary1.ShowSaveNew = True
        Me.VendorDetailSummary1.Size = New System.Drawing.Size(757, 488)
        Me.VendorDetailSummary1.TabIndex = 18
        Me.VendorDetailSummary1.ThemeObjectKey = Nothing
        Me.VendorDetailSummary1.Vendor = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnMakePayment)
        Me.Panel1.Controls.Add(Me.btnAddVendor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(189, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(757, 35)
        Me.Panel1.TabIndex = 19
        '
        'btnMakePayment
        '
        Me.btnMakePayment.BackColor = System.Drawing.Color.SlateGray
        Me.btnMakePayment.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnMakePayment.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnMakePayment.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMakePayment.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMakePayment.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMakePayment.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnMakePayment.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.MicrosoftGradientRadial
        Me.btnMakePayment.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnMakePayment.FadeApperance.IsFaded = True
        Me.btnMakePayment.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMakePayment.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnMakePayment.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMakePayment.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMakePayment.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMakePayment.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMakePayment.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnMakePayment.FadeApperance.TextStyle.FontOpacity = CType(255, Byte)
        Me.btnMakePayment.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnMakePayment.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMakePayment.FadeApperance.TextStyle.ShadowOpacity = CType(200, Byte)
        Me.btnMakePayment.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMakePayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMakePayment.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnMakePayment.ForeColor = System.Drawing.Color.White
        Me.btnMakePayment.Image = CType(resources.GetObject("btnMakePayment.Image"), System.Drawing.Image)
        Me.btnMakePayment.Location = New System.Drawing.Point(512, 0)
        Me.btnMakePayment.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnMakePayment.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnMakePayment.Name = "btnMakePayment"
        Me.btnMakePayment.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMakePayment.Size = New System.Drawing.Size(123, 35)
        Me.btnMakePayment.TabIndex = 16
        Me.btnMakePayment.Text = "Write Check"
        '
        'btnAddVendor
        '
        Me.btnAddVendor.BackColor = System.Drawing.Color.SlateGray
        Me.btnAddVendor.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddVendor.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnAddVendor.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAddVendor.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAddVendor.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnAddVendor.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnAddVendor.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.MicrosoftGradientRadial
        Me.btnAddVendor.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddVendor.FadeApperance.IsFaded = True
        Me.btnAddVendor.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnAddVendor.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnAddVendor.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAddVendor.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddVendor.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddVendor.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddVendor.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddVendor.FadeApperance.TextStyle.FontOpacity = CType(255, Byte)
        Me.btnAddVendor.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddVendor.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnAddVendor.FadeApperance.TextStyle.ShadowOpacity = CType(200, Byte)
        Me.btnAddVendor.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddVendor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddVendor.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnAddVendor.ForeColor = System.Drawing.Color.White
        Me.btnAddVendor.Image = CType(resources.GetObject("btnAddVendor.Image"), System.Drawing.Image)
        Me.btnAddVendor.Location = New System.Drawing.Point(635, 0)
        Me.btnAddVendor.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnAddVendor.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnAddVendor.Name = "btnAddVendor"
        Me.btnAddVendor.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddVendor.Size = New System.Drawing.Size(122, 35)
        Me.btnAddVendor.TabIndex = 19
        Me.btnAddVendor.Text = "Add Vendor"
        '
        'frmVendorsCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(946, 563)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmVendorsCenter"
        Me.Text = "Vendor Center"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvVendors, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VendorsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvVendors As UI.POSDataGrid
    Friend WithEvents VendorsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents VendorNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnMakePayment As UI.POSAdminButton
    Friend WithEvents btnAddVendor As UI.POSAdminButton
    Friend WithEvents VendorDetailSummary1 As Admin.VendorDetailSummary
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
