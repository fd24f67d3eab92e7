<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalNavigator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GlobalNavigator))
        Me.tvNav = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GRadioButton7 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton6 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton4 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton3 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton2 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton1 = New Dramelio.Controls.gRadioButton()
        Me.GRadioButton5 = New Dramelio.Controls.gRadioButton()
        Me.CalculatorBox1 = New Dramelio.Controls.CalculatorBox()
        Me.btnDownArrow = New Dramelio.Controls.ComboButton(Me.components)
        Me.pnlMIn = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label1ee = New Dramelio.Controls.gRadioButton()
        Me.GLabel1 = New Dramelio.Controls.gRadioButton()
        Me.GLabel2 = New Dramelio.Controls.gRadioButton()
        Me.GLabel3 = New Dramelio.Controls.gRadioButton()
        Me.GLabel4 = New Dramelio.Controls.gRadioButton()
        Me.GLabel5 = New Dramelio.Controls.gRadioButton()
        Me.chkToggle = New Dramelio.Controls.gCheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.CalculatorBox1.SuspendLayout()
        Me.pnlMIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvNav
        '
        Me.tvNav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvNav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvNav.ImageIndex = 0
        Me.tvNav.ImageList = Me.ImageList1
        Me.tvNav.Location = New System.Drawing.Point(3, 3)
        Me.tvNav.Name = "tvNav"
        Me.tvNav.SelectedImageIndex = 0
        Me.tvNav.Size = New System.Drawing.Size(204, 207)
        Me.tvNav.TabIndex = 16
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "25")
        Me.ImageList1.Images.SetKeyName(1, "Administration.png")
        Me.ImageList1.Images.SetKeyName(2, "28")
        Me.ImageList1.Images.SetKeyName(3, "29")
        Me.ImageList1.Images.SetKeyName(4, "11")
        Me.ImageList1.Images.SetKeyName(5, "12")
        Me.ImageList1.Images.SetKeyName(6, "18")
        Me.ImageList1.Images.SetKeyName(7, "19")
        Me.ImageList1.Images.SetKeyName(8, "24")
        Me.ImageList1.Images.SetKeyName(9, "7")
        Me.ImageList1.Images.SetKeyName(10, "3")
        Me.ImageList1.Images.SetKeyName(11, "6")
        Me.ImageList1.Images.SetKeyName(12, "1")
        Me.ImageList1.Images.SetKeyName(13, "9")
        Me.ImageList1.Images.SetKeyName(14, "26")
        Me.ImageList1.Images.SetKeyName(15, "5")
        Me.ImageList1.Images.SetKeyName(16, "Settings")
        Me.ImageList1.Images.SetKeyName(17, "15")
        Me.ImageList1.Images.SetKeyName(18, "14")
        Me.ImageList1.Images.SetKeyName(19, "4")
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tvNav, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(210, 453)
        Me.TableLayoutPanel1.TabIndex = 17
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton7, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton6, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton4, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GRadioButton1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 216)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(204, 234)
        Me.TableLayoutPanel2.TabIndex = 17
        '
        'GRadioButton7
        '
        Me.GRadioButton7.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton7.AutoSize = True
        Me.GRadioButton7.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton7.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton7.Location = New System.Drawing.Point(0, 120)
        Me.GRadioButton7.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton7.Name = "GRadioButton7"
        Me.GRadioButton7.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton7.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton7.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton7.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton7.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton7.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton7.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton7.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton7.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton7.TabIndex = 6
        Me.GRadioButton7.Text = "  Multi Reports"
        Me.GRadioButton7.UseVisualStyleBackColor = False
        '
        'GRadioButton6
        '
        Me.GRadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton6.AutoSize = True
        Me.GRadioButton6.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton6.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton6.Location = New System.Drawing.Point(0, 150)
        Me.GRadioButton6.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton6.Name = "GRadioButton6"
        Me.GRadioButton6.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton6.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton6.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton6.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton6.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton6.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton6.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton6.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton6.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton6.TabIndex = 5
        Me.GRadioButton6.Text = "  Settings"
        Me.GRadioButton6.UseVisualStyleBackColor = False
        '
        'GRadioButton4
        '
        Me.GRadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton4.AutoSize = True
        Me.GRadioButton4.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton4.Location = New System.Drawing.Point(0, 90)
        Me.GRadioButton4.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton4.Name = "GRadioButton4"
        Me.GRadioButton4.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton4.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton4.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton4.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton4.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton4.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton4.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton4.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton4.TabIndex = 3
        Me.GRadioButton4.Text = "  Transactions"
        Me.GRadioButton4.UseVisualStyleBackColor = False
        '
        'GRadioButton3
        '
        Me.GRadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton3.AutoSize = True
        Me.GRadioButton3.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton3.Location = New System.Drawing.Point(0, 60)
        Me.GRadioButton3.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton3.Name = "GRadioButton3"
        Me.GRadioButton3.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton3.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton3.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton3.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton3.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton3.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton3.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton3.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton3.TabIndex = 2
        Me.GRadioButton3.Text = "  Inventory"
        Me.GRadioButton3.UseVisualStyleBackColor = False
        '
        'GRadioButton2
        '
        Me.GRadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton2.AutoSize = True
        Me.GRadioButton2.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton2.Location = New System.Drawing.Point(0, 30)
        Me.GRadioButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton2.Name = "GRadioButton2"
        Me.GRadioButton2.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton2.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton2.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton2.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton2.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton2.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton2.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton2.TabIndex = 1
        Me.GRadioButton2.Text = "  Employees"
        Me.GRadioButton2.UseVisualStyleBackColor = False
        '
        'GRadioButton1
        '
        Me.GRadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton1.AutoSize = True
        Me.GRadioButton1.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton1.FlatAppearance.BorderSize = 0
        Me.GRadioButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton1.Location = New System.Drawing.Point(0, 0)
        Me.GRadioButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton1.Name = "GRadioButton1"
        Me.GRadioButton1.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton1.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton1.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton1.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton1.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton1.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton1.Size = New System.Drawing.Size(204, 30)
        Me.GRadioButton1.TabIndex = 0
        Me.GRadioButton1.Text = "  Daily Summary"
        Me.GRadioButton1.UseVisualStyleBackColor = False
        '
        'GRadioButton5
        '
        Me.GRadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.GRadioButton5.AutoSize = True
        Me.GRadioButton5.BackColor = System.Drawing.Color.SlateGray
        Me.GRadioButton5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GRadioButton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRadioButton5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton5.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GRadioButton5.Location = New System.Drawing.Point(0, 0)
        Me.GRadioButton5.Margin = New System.Windows.Forms.Padding(0)
        Me.GRadioButton5.Name = "GRadioButton5"
        Me.GRadioButton5.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GRadioButton5.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GRadioButton5.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GRadioButton5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GRadioButton5.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GRadioButton5.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GRadioButton5.Parameters.UseCompatibletextRendering = True
        Me.GRadioButton5.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GRadioButton5.Size = New System.Drawing.Size(210, 453)
        Me.GRadioButton5.TabIndex = 4
        Me.GRadioButton5.Text = "  Report Center"
        Me.GRadioButton5.UseVisualStyleBackColor = False
        Me.GRadioButton5.Visible = False
        '
        'CalculatorBox1
        '
        Me.CalculatorBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CalculatorBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CalculatorBox1.Controls.Add(Me.btnDownArrow)
        Me.CalculatorBox1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CalculatorBox1.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.CalculatorBox1.FunctionColor = System.Drawing.Color.Maroon
        Me.CalculatorBox1.FunctionForeColor = System.Drawing.Color.White
        Me.CalculatorBox1.Location = New System.Drawing.Point(1, 0)
        Me.CalculatorBox1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.CalculatorBox1.Name = "CalculatorBox1"
        Me.CalculatorBox1.PreferedHeight = 250
        Me.CalculatorBox1.PreferedWidth = 250
        Me.CalculatorBox1.ResetColor = System.Drawing.Color.LightSteelBlue
        Me.CalculatorBox1.ResetForeColor = System.Drawing.Color.Empty
        Me.CalculatorBox1.ResultBackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.CalculatorBox1.ResultFont = New System.Drawing.Font("Arial Narrow", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculatorBox1.ResultForeColor = System.Drawing.Color.White
        Me.CalculatorBox1.ShowOnClick = True
        Me.CalculatorBox1.Size = New System.Drawing.Size(38, 50)
        Me.CalculatorBox1.TabIndex = 11
        Me.CalculatorBox1.Value = 0R
        '
        'btnDownArrow
        '
        Me.btnDownArrow.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDownArrow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownArrow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDownArrow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDownArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownArrow.ForeColor = System.Drawing.Color.White
        Me.btnDownArrow.Location = New System.Drawing.Point(0, 0)
        Me.btnDownArrow.MaximumSize = New System.Drawing.Size(62, 0)
        Me.btnDownArrow.Name = "btnDownArrow"
        Me.btnDownArrow.Size = New System.Drawing.Size(36, 48)
        Me.btnDownArrow.TabIndex = 1
        Me.btnDownArrow.UseVisualStyleBackColor = False
        '
        'pnlMIn
        '
        Me.pnlMIn.Controls.Add(Me.CalculatorBox1)
        Me.pnlMIn.Controls.Add(Me.Label1ee)
        Me.pnlMIn.Controls.Add(Me.GLabel1)
        Me.pnlMIn.Controls.Add(Me.GLabel2)
        Me.pnlMIn.Controls.Add(Me.GLabel3)
        Me.pnlMIn.Controls.Add(Me.GLabel4)
        Me.pnlMIn.Controls.Add(Me.GLabel5)
        Me.pnlMIn.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnlMIn.Location = New System.Drawing.Point(0, 0)
        Me.pnlMIn.Name = "pnlMIn"
        Me.pnlMIn.Size = New System.Drawing.Size(40, 480)
        Me.pnlMIn.TabIndex = 19
        Me.pnlMIn.Visible = False
        '
        'Label1ee
        '
        Me.Label1ee.Appearance = System.Windows.Forms.Appearance.Button
        Me.Label1ee.BackColor = System.Drawing.SystemColors.Control
        Me.Label1ee.Checked = True
        Me.Label1ee.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label1ee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1ee.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Label1ee.ImageKey = "Settings"
        Me.Label1ee.Location = New System.Drawing.Point(3, 51)
        Me.Label1ee.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Label1ee.Name = "Label1ee"
        Me.Label1ee.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.Label1ee.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.Label1ee.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.Label1ee.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1ee.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.Label1ee.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.Label1ee.Parameters.MouseHoverColors.BackColors = Nothing
        Me.Label1ee.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.Label1ee.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.Label1ee.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.Label1ee.Parameters.TextTheme.ShadowOpacity = 100
        Me.Label1ee.Parameters.UnCheckedColors.BackColors = Nothing
        Me.Label1ee.Parameters.UseCompatibletextRendering = True
        Me.Label1ee.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.Label1ee.Size = New System.Drawing.Size(40, 70)
        Me.Label1ee.TabIndex = 3
        Me.Label1ee.TabStop = True
        Me.Label1ee.Tag = "32"
        Me.Label1ee.Text = " Summary"
        Me.Label1ee.UseVisualStyleBackColor = False
        Me.Label1ee.WaterMarkText = Nothing
        '
        'GLabel1
        '
        Me.GLabel1.Appearance = System.Windows.Forms.Appearance.Button
        Me.GLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.GLabel1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel1.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GLabel1.ImageIndex = 5
        Me.GLabel1.ImageList = Me.ImageList1
        Me.GLabel1.Location = New System.Drawing.Point(3, 121)
        Me.GLabel1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.GLabel1.Name = "GLabel1"
        Me.GLabel1.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.GLabel1.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GLabel1.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GLabel1.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GLabel1.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GLabel1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.GLabel1.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.GLabel1.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.GLabel1.Parameters.TextTheme.ShadowOpacity = 100
        Me.GLabel1.Parameters.UnCheckedColors.BackColors = Nothing
        Me.GLabel1.Parameters.UseCompatibletextRendering = True
        Me.GLabel1.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GLabel1.Size = New System.Drawing.Size(40, 84)
        Me.GLabel1.TabIndex = 2
        Me.GLabel1.Tag = "30"
        Me.GLabel1.Text = "     Employees"
        Me.GLabel1.UseVisualStyleBackColor = False
        Me.GLabel1.WaterMarkText = Nothing
        '
        'GLabel2
        '
        Me.GLabel2.Appearance = System.Windows.Forms.Appearance.Button
        Me.GLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.GLabel2.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel2.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GLabel2.ImageKey = "6"
        Me.GLabel2.ImageList = Me.ImageList1
        Me.GLabel2.Location = New System.Drawing.Point(3, 205)
        Me.GLabel2.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.GLabel2.Name = "GLabel2"
        Me.GLabel2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.GLabel2.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GLabel2.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GLabel2.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GLabel2.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GLabel2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.GLabel2.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.GLabel2.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.GLabel2.Parameters.TextTheme.ShadowOpacity = 100
        Me.GLabel2.Parameters.UnCheckedColors.BackColors = Nothing
        Me.GLabel2.Parameters.UseCompatibletextRendering = True
        Me.GLabel2.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GLabel2.Size = New System.Drawing.Size(40, 82)
        Me.GLabel2.TabIndex = 2
        Me.GLabel2.Tag = "31"
        Me.GLabel2.Text = "  Invenotry"
        Me.GLabel2.UseVisualStyleBackColor = False
        Me.GLabel2.WaterMarkText = Nothing
        '
        'GLabel3
        '
        Me.GLabel3.Appearance = System.Windows.Forms.Appearance.Button
        Me.GLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.GLabel3.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel3.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GLabel3.ImageKey = "28"
        Me.GLabel3.ImageList = Me.ImageList1
        Me.GLabel3.Location = New System.Drawing.Point(3, 287)
        Me.GLabel3.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.GLabel3.Name = "GLabel3"
        Me.GLabel3.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.GLabel3.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GLabel3.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GLabel3.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GLabel3.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GLabel3.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.GLabel3.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.GLabel3.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.GLabel3.Parameters.TextTheme.ShadowOpacity = 100
        Me.GLabel3.Parameters.UnCheckedColors.BackColors = Nothing
        Me.GLabel3.Parameters.UseCompatibletextRendering = True
        Me.GLabel3.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GLabel3.Size = New System.Drawing.Size(40, 90)
        Me.GLabel3.TabIndex = 2
        Me.GLabel3.Tag = "34"
        Me.GLabel3.Text = "    Transactions"
        Me.GLabel3.UseVisualStyleBackColor = False
        Me.GLabel3.WaterMarkText = Nothing
        '
        'GLabel4
        '
        Me.GLabel4.Appearance = System.Windows.Forms.Appearance.Button
        Me.GLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.GLabel4.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel4.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GLabel4.ImageKey = "9"
        Me.GLabel4.ImageList = Me.ImageList1
        Me.GLabel4.Location = New System.Drawing.Point(3, 377)
        Me.GLabel4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.GLabel4.Name = "GLabel4"
        Me.GLabel4.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.GLabel4.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GLabel4.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GLabel4.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel4.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GLabel4.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GLabel4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel4.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.GLabel4.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.GLabel4.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.GLabel4.Parameters.TextTheme.ShadowOpacity = 100
        Me.GLabel4.Parameters.UnCheckedColors.BackColors = Nothing
        Me.GLabel4.Parameters.UseCompatibletextRendering = True
        Me.GLabel4.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GLabel4.Size = New System.Drawing.Size(40, 70)
        Me.GLabel4.TabIndex = 2
        Me.GLabel4.Tag = "40"
        Me.GLabel4.Text = " Reports"
        Me.GLabel4.UseVisualStyleBackColor = False
        Me.GLabel4.WaterMarkText = Nothing
        '
        'GLabel5
        '
        Me.GLabel5.Appearance = System.Windows.Forms.Appearance.Button
        Me.GLabel5.BackColor = System.Drawing.SystemColors.Control
        Me.GLabel5.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.GLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel5.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.GLabel5.ImageKey = "Settings"
        Me.GLabel5.ImageList = Me.ImageList1
        Me.GLabel5.Location = New System.Drawing.Point(49, 0)
        Me.GLabel5.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.GLabel5.Name = "GLabel5"
        Me.GLabel5.Padding = New System.Windows.Forms.Padding(0, 0, 0, 3)
        Me.GLabel5.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.GLabel5.Parameters.CheckedColors.BorderColor = System.Drawing.Color.Gray
        Me.GLabel5.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GLabel5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.RoundedPillow
        Me.GLabel5.Parameters.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GLabel5.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel5.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.GLabel5.Parameters.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.GLabel5.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.GLabel5.Parameters.TextTheme.ShadowOpacity = 100
        Me.GLabel5.Parameters.UnCheckedColors.BackColors = Nothing
        Me.GLabel5.Parameters.UseCompatibletextRendering = True
        Me.GLabel5.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.GLabel5.Size = New System.Drawing.Size(40, 70)
        Me.GLabel5.TabIndex = 3
        Me.GLabel5.Tag = "32"
        Me.GLabel5.Text = " Settings"
        Me.GLabel5.UseVisualStyleBackColor = False
        Me.GLabel5.WaterMarkText = Nothing
        '
        'chkToggle
        '
        Me.chkToggle.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkToggle.BackColor = System.Drawing.Color.SlateGray
        Me.chkToggle.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.chkToggle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkToggle.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkToggle.Location = New System.Drawing.Point(8, 8)
        Me.chkToggle.Margin = New System.Windows.Forms.Padding(0)
        Me.chkToggle.Name = "chkToggle"
        Me.chkToggle.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.DimGray}
        Me.chkToggle.Parameters.CheckedColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.chkToggle.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkToggle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.chkToggle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkToggle.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.chkToggle.Parameters.TextTheme.ShadowOpacity = 100
        Me.chkToggle.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Gray}
        Me.chkToggle.Parameters.UnCheckedColors.BorderColor = System.Drawing.Color.White
        Me.chkToggle.Parameters.UseCompatibletextRendering = True
        Me.chkToggle.RenderType = Dramelio.Controls.SelectionBoxRenderType.NavTab
        Me.chkToggle.Size = New System.Drawing.Size(31, 22)
        Me.chkToggle.TabIndex = 18
        Me.chkToggle.Text = "<<"
        Me.chkToggle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkToggle.UseVisualStyleBackColor = False
        '
        'GlobalNavigator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMIn)
        Me.Controls.Add(Me.chkToggle)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GRadioButton5)
        Me.Name = "GlobalNavigator"
        Me.Size = New System.Drawing.Size(210, 453)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.CalculatorBox1.ResumeLayout(False)
        Me.CalculatorBox1.PerformLayout()
        Me.pnlMIn.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tvNav As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GRadioButton1 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton6 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton5 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton4 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton3 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton2 As Dramelio.Controls.gRadioButton
    Friend WithEvents GRadioButton7 As Dramelio.Controls.gRadioButton
    Friend WithEvents chkToggle As Dramelio.Controls.gCheckBox
    Friend WithEvents pnlMIn As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents GLabel1 As Dramelio.Controls.gRadioButton
    Friend WithEvents GLabel2 As Dramelio.Controls.gRadioButton
    Friend WithEvents GLabel3 As Dramelio.Controls.gRadioButton
    Friend WithEvents GLabel4 As Dramelio.Controls.gRadioButton
    Friend WithEvents GLabel5 As Dramelio.Controls.gRadioButton
    Friend WithEvents Label1ee As Dramelio.Controls.gRadioButton
    Friend WithEvents btnDownArrow As Dramelio.Controls.ComboButton
    Friend WithEvents CalculatorBox1 As Dramelio.Controls.CalculatorBox = New Dramelio.Controls.CalculatorBox()
End Class
