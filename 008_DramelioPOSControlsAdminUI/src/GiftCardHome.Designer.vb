Imports Dramelio.POS.UI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GiftCardHome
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GiftCardHome))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCreate = New Dramelio.POS.UI.POSAdminButton()
        Me.btnCreateBulk = New Dramelio.POS.UI.POSAdminButton()
        Me.btnEdit = New Dramelio.POS.UI.POSAdminButton()
        Me.GridDashBlock1 = New GridDashBlock()
        Me.ChartDashBlock1 = New ChartDashBlock()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 74.52153!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.47847!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GridDashBlock1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ChartDashBlock1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(836, 558)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnCreate, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCreateBulk, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnEdit, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(625, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(208, 273)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'btnCreate
        '
        Me.btnCreate.BackColor = System.Drawing.Color.SlateGray
        Me.btnCreate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCreate.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnCreate.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnCreate.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCreate.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnCreate.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCreate.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnCreate.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCreate.FadeApperance.IsFaded = True
        Me.btnCreate.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnCreate.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnCreate.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCreate.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreate.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCreate.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnCreate.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCreate.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnCreate.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCreate.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnCreate.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCreate.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreate.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnCreate.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreate.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCreate.ForeColor = System.Drawing.Color.White
        Me.btnCreate.Image = CType(resources.GetObject("btnCreate.Image"), System.Drawing.Image)
        Me.btnCreate.Location = New System.Drawing.Point(1, 0)
        Me.btnCreate.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnCreate.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCreate.Size = New System.Drawing.Size(206, 60)
        Me.btnCreate.TabIndex = 7
        Me.btnCreate.Text = "Create Gift Card"
        '
        'btnCreateBulk
        '
        Me.btnCreateBulk.BackColor = System.Drawing.Color.SlateGray
        Me.btnCreateBulk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCreateBulk.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnCreateBulk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnCreateBulk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnCreateBulk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCreateBulk.FadeApperance.IsFaded = True
        Me.btnCreateBulk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnCreateBulk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCreateBulk.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnCreateBulk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCreateBulk.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnCreateBulk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCreateBulk.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnCreateBulk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCreateBulk.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCreateBulk.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnCreateBulk.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateBulk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCreateBulk.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCreateBulk.ForeColor = System.Drawing.Color.White
        Me.btnCreateBulk.Image = CType(resources.GetObject("btnCreateBulk.Image"), System.Drawing.Image)
        Me.btnCreateBulk.Location = New System.Drawing.Point(1, 120)
        Me.btnCreateBulk.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnCreateBulk.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnCreateBulk.Name = "btnCreateBulk"
        Me.btnCreateBulk.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCreateBulk.Size = New System.Drawing.Size(206, 60)
        Me.btnCreateBulk.TabIndex = 9
        Me.btnCreateBulk.Text = "Create Bulk Gift Cards"
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.Color.SlateGray
        Me.btnEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEdit.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnEdit.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnEdit.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnEdit.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnEdit.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEdit.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnEdit.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnEdit.FadeApperance.IsFaded = True
        Me.btnEdit.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnEdit.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnEdit.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnEdit.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnEdit.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnEdit.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnEdit.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnEdit.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnEdit.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnEdit.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnEdit.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnEdit.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnEdit.ForeColor = System.Drawing.Color.White
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(1, 60)
        Me.btnEdit.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnEdit.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Padding = New System.Windows.Forms.Padding(1)
        Me.btnEdit.Size = New System.Drawing.Size(206, 60)
        Me.btnEdit.TabIndex = 8
        Me.btnEdit.Text = "Edit Gift Card"
        '
        'GridDashBlock1
        '
        Me.GridDashBlock1.BackColor = System.Drawing.Color.Gainsboro
        Me.GridDashBlock1.DataSource = Nothing
        Me.GridDashBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDashBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridDashBlock1.Location = New System.Drawing.Point(3, 3)
        Me.GridDashBlock1.Name = "GridDashBlock1"
        Me.GridDashBlock1.Size = New System.Drawing.Size(616, 273)
        Me.GridDashBlock1.TabIndex = 9
        Me.GridDashBlock1.TemplateType = BaseDashBoardBlock.DashBordTemplate.GiftCardUsageGrid
        Me.GridDashBlock1.TitleText = "Gift Card Usage"
        '
        'ChartDashBlock1
        '
        Me.ChartDashBlock1.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.SetColumnSpan(Me.ChartDashBlock1, 2)
        Me.ChartDashBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartDashBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChartDashBlock1.Location = New System.Drawing.Point(3, 282)
        Me.ChartDashBlock1.Name = "ChartDashBlock1"
        Me.ChartDashBlock1.Size = New System.Drawing.Size(830, 273)
        Me.ChartDashBlock1.TabIndex = 10
        Me.ChartDashBlock1.TemplateType = BaseDashBoardBlock.DashBordTemplate.GiftCardUsageChart
        Me.ChartDashBlock1.TitleText = Nothing
        '
        'GiftCardHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "GiftCardHome"
        Me.Size = New System.Drawing.Size(836, 598)
        Me.TitleText = "Gift Cards"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btnEdit As POSAdminButton
    Friend WithEvents btnCreate As POSAdminButton
    Friend WithEvents btnCreateBulk As POSAdminButton
    Friend WithEvents GridDashBlock1 As GridDashBlock
    Friend WithEvents ChartDashBlock1 As ChartDashBlock
End Class
