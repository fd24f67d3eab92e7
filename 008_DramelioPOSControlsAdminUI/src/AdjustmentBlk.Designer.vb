<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdjustmentBlk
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdjustmentBlk))
        Me.gvTxns = New Dramelio.POS.UI.POSDataGrid()
        Me.TheNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue2DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TheValue3DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.adjBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.bar = New Dramelio.POS.UI.POSProgressBar()
        Me.btnOk = New Dramelio.POS.UI.POSAdminButton()
        Me.btnCancel = New Dramelio.POS.UI.POSAdminButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ArcEmpCommission1 = New Dramelio.POS.Controls.Admin.UI.ArcEmpCommission()
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.adjBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gvTxns
        '
        Me.gvTxns.AllowUserToAddRows = False
        Me.gvTxns.AllowUserToDeleteRows = False
        Me.gvTxns.AllowUserToResizeColumns = False
        Me.gvTxns.AllowUserToResizeRows = False
        Me.gvTxns.AutoGenerateColumns = False
        Me.gvTxns.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvTxns.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTxns.ColumnHeadersHeight = 25
        Me.gvTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvTxns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TheNameDataGridViewTextBoxColumn, Me.TheValueDataGridViewTextBoxColumn, Me.TheValue2DataGridViewTextBoxColumn, Me.TheValue3DataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvTxns, 4)
        Me.gvTxns.DataSource = Me.adjBS
        Me.gvTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTxns.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.GaEmbossedBlue
        Me.gvTxns.Location = New System.Drawing.Point(1, 131)
        Me.gvTxns.Margin = New System.Windows.Forms.Padding(1)
        Me.gvTxns.MultiSelect = False
        Me.gvTxns.Name = "gvTxns"
        Me.gvTxns.PrintingHeader = Nothing
        Me.gvTxns.ReadOnly = True
        Me.gvTxns.RowHeadersVisible = False
        Me.gvTxns.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.gvTxns.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.gvTxns.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(147, Byte), Integer))
        Me.gvTxns.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Yellow
        Me.gvTxns.RowTemplate.Height = 28
        Me.gvTxns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTxns.Size = New System.Drawing.Size(610, 143)
        Me.gvTxns.TabIndex = 0
        Me.gvTxns.ThemeObjectKey = Nothing
        '
        'TheNameDataGridViewTextBoxColumn
        '
        Me.TheNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TheNameDataGridViewTextBoxColumn.DataPropertyName = "theName"
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(147, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Yellow
        Me.TheNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.TheNameDataGridViewTextBoxColumn.HeaderText = ""
        Me.TheNameDataGridViewTextBoxColumn.Name = "TheNameDataGridViewTextBoxColumn"
        Me.TheNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TheValueDataGridViewTextBoxColumn
        '
        Me.TheValueDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValueDataGridViewTextBoxColumn.DataPropertyName = "theValue"
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(147, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Yellow
        Me.TheValueDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.TheValueDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.TheValueDataGridViewTextBoxColumn.Name = "TheValueDataGridViewTextBoxColumn"
        Me.TheValueDataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValueDataGridViewTextBoxColumn.Width = 80
        '
        'TheValue2DataGridViewTextBoxColumn
        '
        Me.TheValue2DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue2DataGridViewTextBoxColumn.DataPropertyName = "theValue2"
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(147, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Yellow
        Me.TheValue2DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.TheValue2DataGridViewTextBoxColumn.HeaderText = "Adjustment"
        Me.TheValue2DataGridViewTextBoxColumn.Name = "TheValue2DataGridViewTextBoxColumn"
        Me.TheValue2DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue2DataGridViewTextBoxColumn.Width = 104
        '
        'TheValue3DataGridViewTextBoxColumn
        '
        Me.TheValue3DataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TheValue3DataGridViewTextBoxColumn.DataPropertyName = "theValue3"
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(61, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(147, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Yellow
        Me.TheValue3DataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.TheValue3DataGridViewTextBoxColumn.HeaderText = "N. Total"
        Me.TheValue3DataGridViewTextBoxColumn.Name = "TheValue3DataGridViewTextBoxColumn"
        Me.TheValue3DataGridViewTextBoxColumn.ReadOnly = True
        Me.TheValue3DataGridViewTextBoxColumn.Width = 80
        '
        'adjBS
        '
        Me.adjBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'bar
        '
        Me.bar.BackgroundImage = Nothing
        Me.bar.BackgroundImageLayout = Nothing
        Me.bar.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.bar.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.TableLayoutPanel1.SetColumnSpan(Me.bar, 3)
        Me.bar.ContextMenuStrip = Nothing
        Me.bar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bar.GradientColor1 = System.Drawing.Color.PaleGreen
        Me.bar.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.bar.GradientMode = Dramelio.POS.UI.POSProgressBar.GradientModeEnum.GradientRight
        Me.bar.GradientPreset = Dramelio.POS.UI.POSProgressBar.GradientPresetEnum.Default_Green
        Me.bar.Location = New System.Drawing.Point(202, 318)
        Me.bar.Maximum = 9
        Me.bar.Name = "bar"
        Me.bar.OverlayStyle = Dramelio.POS.UI.POSProgressBar.OverlayStyleEnum.None
        Me.bar.OverLayText = Nothing
        Me.bar.RoundCorners = False
        Me.bar.Segmented = False
        Me.bar.SegmentGap = 1
        Me.bar.SegmentSize = 6
        Me.bar.Size = New System.Drawing.Size(407, 21)
        Me.bar.TabIndex = 2
        Me.bar.TextAlign = Dramelio.POS.UI.POSProgressBar.TextAlignEnum.Center
        Me.bar.Value = 9
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GradientHorizontal
        Me.btnOk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.IsFaded = True
        Me.btnOk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnOk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOk.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnOk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(214, 0)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(0)
        Me.btnOk.Size = New System.Drawing.Size(103, 40)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "Confirm"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(317, 0)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(96, 40)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 111.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvTxns, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.bar, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblStatus, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ArcEmpCommission1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(612, 342)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(3, 315)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(193, 27)
        Me.lblStatus.TabIndex = 3
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(199, 275)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(413, 40)
        Me.Panel1.TabIndex = 4
        '
        'ArcEmpCommission1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ArcEmpCommission1, 4)
        Me.ArcEmpCommission1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ArcEmpCommission1.Location = New System.Drawing.Point(0, 0)
        Me.ArcEmpCommission1.Margin = New System.Windows.Forms.Padding(0)
        Me.ArcEmpCommission1.Name = "ArcEmpCommission1"
        Me.ArcEmpCommission1.Size = New System.Drawing.Size(612, 130)
        Me.ArcEmpCommission1.TabIndex = 5
        '
        'AdjustmentBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "AdjustmentBlk"
        Me.Size = New System.Drawing.Size(612, 342)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.adjBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gvTxns As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents btnOk As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents adjBS As System.Windows.Forms.BindingSource
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue2DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValue3DataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents bar As Dramelio.POS.UI.POSProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ArcEmpCommission1 As Dramelio.POS.Controls.Admin.UI.ArcEmpCommission

End Class
