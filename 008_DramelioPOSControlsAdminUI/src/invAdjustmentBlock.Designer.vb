<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class invAdjustmentBlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(invAdjustmentBlock))
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.gvAdj = New Dramelio.POS.UI.POSDataGrid
        Me.btnReset = New Dramelio.POS.UI.POSAdminButton
        Me.cboWarehouse = New Dramelio.POS.UI.ComboBoxSelector
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboCat = New Dramelio.POS.UI.ComboBoxSelector
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        TableLayoutPanel1.SuspendLayout()
        CType(Me.gvAdj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.BackColor = System.Drawing.Color.SlateGray
        TableLayoutPanel1.ColumnCount = 3
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.64516!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.35484!))
        TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.gvAdj, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.btnReset, 1, 4)
        TableLayoutPanel1.Controls.Add(Me.cboWarehouse, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.cboCat, 1, 0)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 5
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(681, 467)
        TableLayoutPanel1.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 25)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Warehouse:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'gvAdj
        '
        Me.gvAdj.AllowUserToAddRows = False
        Me.gvAdj.AllowUserToDeleteRows = False
        Me.gvAdj.AllowUserToResizeColumns = False
        Me.gvAdj.AllowUserToResizeRows = False
        Me.gvAdj.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvAdj.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvAdj.ColumnHeadersHeight = 25
        Me.gvAdj.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        TableLayoutPanel1.SetColumnSpan(Me.gvAdj, 3)
        Me.gvAdj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvAdj.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.CSDataGrid
        Me.gvAdj.Location = New System.Drawing.Point(1, 51)
        Me.gvAdj.Margin = New System.Windows.Forms.Padding(1)
        Me.gvAdj.MultiSelect = False
        Me.gvAdj.Name = "gvAdj"
        Me.gvAdj.PrintingHeader = Nothing
        Me.gvAdj.ReadOnly = True
        Me.gvAdj.RowHeadersVisible = False
        TableLayoutPanel1.SetRowSpan(Me.gvAdj, 2)
        Me.gvAdj.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvAdj.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvAdj.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvAdj.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvAdj.RowTemplate.Height = 28
        Me.gvAdj.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvAdj.ShowUpDownArrow = True
        Me.gvAdj.Size = New System.Drawing.Size(679, 386)
        Me.gvAdj.TabIndex = 1
        Me.gvAdj.ThemeObjectKey = Nothing
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.SlateGray
        TableLayoutPanel1.SetColumnSpan(Me.btnReset, 2)
        Me.btnReset.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnReset.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnReset.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnReset.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnReset.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReset.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnReset.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnReset.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.DarkLinearWithLightBorder
        Me.btnReset.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnReset.FadeApperance.IsFaded = True
        Me.btnReset.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnReset.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnReset.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnReset.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReset.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnReset.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnReset.FadeApperance.RoundSize = 60
        Me.btnReset.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReset.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnReset.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnReset.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnReset.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnReset.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnReset.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReset.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnReset.ForeColor = System.Drawing.Color.White
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.Location = New System.Drawing.Point(443, 438)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnReset.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Padding = New System.Windows.Forms.Padding(0)
        Me.btnReset.Size = New System.Drawing.Size(237, 30)
        Me.btnReset.TabIndex = 4
        Me.btnReset.Text = "Reset To Zero All Items"
        '
        'cboWarehouse
        '
        Me.cboWarehouse.AdminMode = False
        Me.cboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarehouse.FocussedColor = System.Drawing.Color.Transparent
        Me.cboWarehouse.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboWarehouse.FormattingEnabled = True
        Me.cboWarehouse.Location = New System.Drawing.Point(83, 28)
        Me.cboWarehouse.Name = "cboWarehouse"
        Me.cboWarehouse.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboWarehouse.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboWarehouse.ShowAllItem = True
        Me.cboWarehouse.Size = New System.Drawing.Size(206, 21)
        Me.cboWarehouse.TabIndex = 19
        Me.cboWarehouse.Type = Dramelio.POS.UI.SelectionListType.Warehouses
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 25)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Category:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCat
        '
        Me.cboCat.AdminMode = False
        Me.cboCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCat.FocussedColor = System.Drawing.Color.Transparent
        Me.cboCat.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCat.FormattingEnabled = True
        Me.cboCat.Location = New System.Drawing.Point(83, 3)
        Me.cboCat.Name = "cboCat"
        Me.cboCat.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboCat.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCat.ShowAllItem = True
        Me.cboCat.Size = New System.Drawing.Size(206, 21)
        Me.cboCat.TabIndex = 19
        Me.cboCat.Type = Dramelio.POS.UI.SelectionListType.ItemCategory
        '
        'invAdjustmentBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "invAdjustmentBlock"
        Me.Size = New System.Drawing.Size(681, 467)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        CType(Me.gvAdj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gvAdj As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents btnReset As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents cboWarehouse As Dramelio.POS.UI.ComboBoxSelector
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCat As Dramelio.POS.UI.ComboBoxSelector
End Class
