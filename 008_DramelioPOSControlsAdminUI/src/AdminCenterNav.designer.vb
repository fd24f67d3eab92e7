<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminCenterNav
    Inherits Dramelio.POS.Controls.BaseNavigatorCenter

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
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.flowTasks = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnNewEmp = New Dramelio.Controls.gButton()
        Me.btnNewRole = New Dramelio.Controls.gButton()
        Me.PosButton2 = New Dramelio.Controls.gButton()
        Me.PosButton4 = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.flowBtns = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnEmpList = New Dramelio.Controls.gButton()
        Me.btnTimeSheet = New Dramelio.Controls.gButton()
        Me.btnEmpRole = New Dramelio.Controls.gButton()
        Me.btnPamt = New Dramelio.Controls.gButton()
        Me.PosButton1 = New Dramelio.Controls.gButton()
        Me.PosButton3 = New Dramelio.Controls.gButton()
        Me.PosButton5 = New Dramelio.Controls.gButton()
        Me.GButton1 = New Dramelio.Controls.gButton()
        Me.GButton2 = New Dramelio.Controls.gButton()
        Me.GButton3 = New Dramelio.Controls.gButton()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim PosLabel1 As Dramelio.Controls.gLabel
        Dim PosLabel2 As Dramelio.Controls.gLabel
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        PosLabel1 = New Dramelio.Controls.gLabel()
        PosLabel2 = New Dramelio.Controls.gLabel()
        TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.flowTasks.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.flowBtns.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Controls.Add(PosLabel1, 0, 0)
        TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        TableLayoutPanel1.Controls.Add(PosLabel2, 0, 2)
        TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 4
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.75567!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.24433!))
        TableLayoutPanel1.Size = New System.Drawing.Size(793, 502)
        TableLayoutPanel1.TabIndex = 3
        '
        'PosLabel1
        '
        PosLabel1.AutoSize = True
        PosLabel1.BackColor = System.Drawing.Color.LightSlateGray
        PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        PosLabel1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PosLabel1.ForeColor = System.Drawing.Color.White
        PosLabel1.Location = New System.Drawing.Point(3, 0)
        PosLabel1.Name = "PosLabel1"
        PosLabel1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray}
        PosLabel1.Parameters.Colors.ForeColor = System.Drawing.Color.White
        PosLabel1.Parameters.FocusColors.BackColors = Nothing
        PosLabel1.Parameters.MouseDownColors.BackColors = Nothing
        PosLabel1.Parameters.MouseHoverColors.BackColors = Nothing
        PosLabel1.Parameters.UseCompatibletextRendering = True
        PosLabel1.RenderType = Dramelio.Controls.ButtonRenderType.Style2
        PosLabel1.Size = New System.Drawing.Size(787, 35)
        PosLabel1.TabIndex = 0
        PosLabel1.Text = "View"
        PosLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        PosLabel1.UseCompatibleTextRendering = True
        PosLabel1.WaterMarkText = Nothing
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 467.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.flowTasks, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 361)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(787, 138)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'flowTasks
        '
        Me.flowTasks.Controls.Add(Me.btnNewEmp)
        Me.flowTasks.Controls.Add(Me.btnNewRole)
        Me.flowTasks.Controls.Add(Me.PosButton2)
        Me.flowTasks.Controls.Add(Me.PosButton4)
        Me.flowTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowTasks.Location = New System.Drawing.Point(160, 3)
        Me.flowTasks.Margin = New System.Windows.Forms.Padding(0)
        Me.flowTasks.Name = "flowTasks"
        Me.flowTasks.Size = New System.Drawing.Size(467, 132)
        Me.flowTasks.TabIndex = 1
        '
        'btnNewEmp
        '
        Me.btnNewEmp.BackColor = System.Drawing.Color.Navy
        Me.btnNewEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewEmp.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnNewEmp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Location = New System.Drawing.Point(3, 1)
        Me.btnNewEmp.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewEmp.Name = "btnNewEmp"
        Me.btnNewEmp.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewEmp.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewEmp.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewEmp.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewEmp.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnNewEmp.Parameters.TextTheme.ShadowOpacity = 100
        Me.btnNewEmp.Parameters.UseCompatibletextRendering = True
        Me.btnNewEmp.Parameters.UseMouseDownEffect = True
        Me.btnNewEmp.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnNewEmp.Size = New System.Drawing.Size(146, 57)
        Me.btnNewEmp.TabIndex = 0
        Me.btnNewEmp.Tag = "42"
        Me.btnNewEmp.Text = "Register"
        Me.btnNewEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewRole
        '
        Me.btnNewRole.BackColor = System.Drawing.Color.Navy
        Me.btnNewRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRole.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnNewRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Location = New System.Drawing.Point(155, 1)
        Me.btnNewRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewRole.Name = "btnNewRole"
        Me.btnNewRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewRole.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewRole.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewRole.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewRole.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnNewRole.Parameters.TextTheme.ShadowOpacity = 100
        Me.btnNewRole.Parameters.UseCompatibletextRendering = True
        Me.btnNewRole.Parameters.UseMouseDownEffect = True
        Me.btnNewRole.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnNewRole.Size = New System.Drawing.Size(143, 57)
        Me.btnNewRole.TabIndex = 0
        Me.btnNewRole.Text = "New Payment"
        Me.btnNewRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton2
        '
        Me.PosButton2.BackColor = System.Drawing.Color.Navy
        Me.PosButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PosButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Location = New System.Drawing.Point(304, 1)
        Me.PosButton2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton2.Name = "PosButton2"
        Me.PosButton2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton2.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton2.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.PosButton2.Parameters.TextTheme.ShadowOpacity = 100
        Me.PosButton2.Parameters.UseCompatibletextRendering = True
        Me.PosButton2.Parameters.UseMouseDownEffect = True
        Me.PosButton2.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.PosButton2.Size = New System.Drawing.Size(146, 57)
        Me.PosButton2.TabIndex = 1
        Me.PosButton2.Tag = "43"
        Me.PosButton2.Text = "Transfer Funds"
        Me.PosButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton4
        '
        Me.PosButton4.BackColor = System.Drawing.Color.Navy
        Me.PosButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PosButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Location = New System.Drawing.Point(3, 60)
        Me.PosButton4.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton4.Name = "PosButton4"
        Me.PosButton4.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton4.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton4.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton4.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.PosButton4.Parameters.TextTheme.ShadowOpacity = 100
        Me.PosButton4.Parameters.UseCompatibletextRendering = True
        Me.PosButton4.Parameters.UseMouseDownEffect = True
        Me.PosButton4.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.PosButton4.Size = New System.Drawing.Size(447, 57)
        Me.PosButton4.TabIndex = 0
        Me.PosButton4.Text = "Search Transactions"
        Me.PosButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosLabel2
        '
        PosLabel2.AutoSize = True
        PosLabel2.BackColor = System.Drawing.Color.LightSlateGray
        PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        PosLabel2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PosLabel2.ForeColor = System.Drawing.Color.White
        PosLabel2.Location = New System.Drawing.Point(3, 323)
        PosLabel2.Name = "PosLabel2"
        PosLabel2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray}
        PosLabel2.Parameters.Colors.ForeColor = System.Drawing.Color.White
        PosLabel2.Parameters.FocusColors.BackColors = Nothing
        PosLabel2.Parameters.MouseDownColors.BackColors = Nothing
        PosLabel2.Parameters.MouseHoverColors.BackColors = Nothing
        PosLabel2.Parameters.UseCompatibletextRendering = True
        PosLabel2.RenderType = Dramelio.Controls.ButtonRenderType.Style2
        PosLabel2.Size = New System.Drawing.Size(787, 35)
        PosLabel2.TabIndex = 0
        PosLabel2.Text = "Tasks"
        PosLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        PosLabel2.UseCompatibleTextRendering = True
        PosLabel2.WaterMarkText = Nothing
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 478.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.flowBtns, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(787, 282)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'flowBtns
        '
        Me.flowBtns.Controls.Add(Me.btnEmpList)
        Me.flowBtns.Controls.Add(Me.btnTimeSheet)
        Me.flowBtns.Controls.Add(Me.btnEmpRole)
        Me.flowBtns.Controls.Add(Me.btnPamt)
        Me.flowBtns.Controls.Add(Me.PosButton1)
        Me.flowBtns.Controls.Add(Me.PosButton3)
        Me.flowBtns.Controls.Add(Me.PosButton5)
        Me.flowBtns.Controls.Add(Me.GButton1)
        Me.flowBtns.Controls.Add(Me.GButton2)
        Me.flowBtns.Controls.Add(Me.GButton3)
        Me.flowBtns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBtns.Location = New System.Drawing.Point(154, 41)
        Me.flowBtns.Margin = New System.Windows.Forms.Padding(0)
        Me.flowBtns.Name = "flowBtns"
        Me.flowBtns.Size = New System.Drawing.Size(478, 200)
        Me.flowBtns.TabIndex = 1
        '
        'btnEmpList
        '
        Me.btnEmpList.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpList.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpList.ForeColor = System.Drawing.Color.Black
        Me.btnEmpList.Location = New System.Drawing.Point(3, 1)
        Me.btnEmpList.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpList.Name = "btnEmpList"
        Me.btnEmpList.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpList.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpList.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpList.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.btnEmpList.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpList.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpList.Parameters.UseCompatibletextRendering = True
        Me.btnEmpList.Parameters.UseMouseDownEffect = True
        Me.btnEmpList.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnEmpList.Size = New System.Drawing.Size(308, 47)
        Me.btnEmpList.TabIndex = 0
        Me.btnEmpList.Tag = "27"
        Me.btnEmpList.Text = "Summary"
        Me.btnEmpList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTimeSheet
        '
        Me.btnTimeSheet.BackColor = System.Drawing.Color.LightGray
        Me.btnTimeSheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeSheet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeSheet.ForeColor = System.Drawing.Color.Black
        Me.btnTimeSheet.Location = New System.Drawing.Point(317, 1)
        Me.btnTimeSheet.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnTimeSheet.Name = "btnTimeSheet"
        Me.btnTimeSheet.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnTimeSheet.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnTimeSheet.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnTimeSheet.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.btnTimeSheet.Parameters.FocusColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnTimeSheet.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnTimeSheet.Parameters.UseCompatibletextRendering = True
        Me.btnTimeSheet.Parameters.UseMouseDownEffect = True
        Me.btnTimeSheet.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnTimeSheet.Size = New System.Drawing.Size(151, 48)
        Me.btnTimeSheet.TabIndex = 0
        Me.btnTimeSheet.Tag = "28"
        Me.btnTimeSheet.Text = "Credit Card Transaction Log"
        Me.btnTimeSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpRole
        '
        Me.btnEmpRole.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpRole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpRole.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Location = New System.Drawing.Point(3, 51)
        Me.btnEmpRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpRole.Name = "btnEmpRole"
        Me.btnEmpRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpRole.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpRole.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.btnEmpRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpRole.Parameters.UseCompatibletextRendering = True
        Me.btnEmpRole.Parameters.UseMouseDownEffect = True
        Me.btnEmpRole.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnEmpRole.Size = New System.Drawing.Size(151, 47)
        Me.btnEmpRole.TabIndex = 0
        Me.btnEmpRole.Tag = "35"
        Me.btnEmpRole.Text = "Expenses Accounts"
        Me.btnEmpRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPamt
        '
        Me.btnPamt.BackColor = System.Drawing.Color.LightGray
        Me.btnPamt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPamt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPamt.ForeColor = System.Drawing.Color.Black
        Me.btnPamt.Location = New System.Drawing.Point(160, 51)
        Me.btnPamt.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnPamt.Name = "btnPamt"
        Me.btnPamt.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnPamt.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnPamt.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnPamt.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.btnPamt.Parameters.FocusColors.BackColors = Nothing
        Me.btnPamt.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnPamt.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnPamt.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnPamt.Parameters.UseCompatibletextRendering = True
        Me.btnPamt.Parameters.UseMouseDownEffect = True
        Me.btnPamt.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.btnPamt.Size = New System.Drawing.Size(151, 47)
        Me.btnPamt.TabIndex = 1
        Me.btnPamt.Tag = "22"
        Me.btnPamt.Text = "Payments"
        Me.btnPamt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton1
        '
        Me.PosButton1.BackColor = System.Drawing.Color.LightGray
        Me.PosButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton1.ForeColor = System.Drawing.Color.Black
        Me.PosButton1.Location = New System.Drawing.Point(317, 51)
        Me.PosButton1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton1.Name = "PosButton1"
        Me.PosButton1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.PosButton1.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.PosButton1.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.PosButton1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.PosButton1.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseDownColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.PosButton1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.PosButton1.Parameters.UseCompatibletextRendering = True
        Me.PosButton1.Parameters.UseMouseDownEffect = True
        Me.PosButton1.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.PosButton1.Size = New System.Drawing.Size(151, 47)
        Me.PosButton1.TabIndex = 2
        Me.PosButton1.Tag = "21"
        Me.PosButton1.Text = "Charges"
        Me.PosButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton3
        '
        Me.PosButton3.BackColor = System.Drawing.Color.LightGray
        Me.PosButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton3.ForeColor = System.Drawing.Color.Black
        Me.PosButton3.Location = New System.Drawing.Point(3, 100)
        Me.PosButton3.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton3.Name = "PosButton3"
        Me.PosButton3.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.PosButton3.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.PosButton3.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.PosButton3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.PosButton3.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton3.Parameters.MouseDownColors.BackColors = Nothing
        Me.PosButton3.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.PosButton3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.PosButton3.Parameters.UseCompatibletextRendering = True
        Me.PosButton3.Parameters.UseMouseDownEffect = True
        Me.PosButton3.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.PosButton3.Size = New System.Drawing.Size(151, 47)
        Me.PosButton3.TabIndex = 3
        Me.PosButton3.Tag = "37"
        Me.PosButton3.Text = "Sync. QuickBooks"
        Me.PosButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton5
        '
        Me.PosButton5.BackColor = System.Drawing.Color.LightGray
        Me.PosButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton5.ForeColor = System.Drawing.Color.Black
        Me.PosButton5.Location = New System.Drawing.Point(160, 100)
        Me.PosButton5.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton5.Name = "PosButton5"
        Me.PosButton5.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.PosButton5.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.PosButton5.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.PosButton5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.PosButton5.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton5.Parameters.MouseDownColors.BackColors = Nothing
        Me.PosButton5.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.PosButton5.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.PosButton5.Parameters.UseCompatibletextRendering = True
        Me.PosButton5.Parameters.UseMouseDownEffect = True
        Me.PosButton5.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.PosButton5.Size = New System.Drawing.Size(308, 47)
        Me.PosButton5.TabIndex = 4
        Me.PosButton5.Tag = "36"
        Me.PosButton5.Text = "Split Business Day"
        Me.PosButton5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GButton1
        '
        Me.GButton1.BackColor = System.Drawing.Color.LightGray
        Me.GButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GButton1.ForeColor = System.Drawing.Color.Black
        Me.GButton1.Location = New System.Drawing.Point(3, 149)
        Me.GButton1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GButton1.Name = "GButton1"
        Me.GButton1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GButton1.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.GButton1.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.GButton1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.GButton1.Parameters.FocusColors.BackColors = Nothing
        Me.GButton1.Parameters.MouseDownColors.BackColors = Nothing
        Me.GButton1.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.GButton1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.GButton1.Parameters.UseCompatibletextRendering = True
        Me.GButton1.Parameters.UseMouseDownEffect = True
        Me.GButton1.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.GButton1.Size = New System.Drawing.Size(151, 47)
        Me.GButton1.TabIndex = 5
        Me.GButton1.Tag = "45"
        Me.GButton1.Text = "Cash Drawers"
        Me.GButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GButton2
        '
        Me.GButton2.BackColor = System.Drawing.Color.LightGray
        Me.GButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GButton2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GButton2.ForeColor = System.Drawing.Color.Black
        Me.GButton2.Location = New System.Drawing.Point(160, 149)
        Me.GButton2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GButton2.Name = "GButton2"
        Me.GButton2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GButton2.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.GButton2.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.GButton2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.GButton2.Parameters.FocusColors.BackColors = Nothing
        Me.GButton2.Parameters.MouseDownColors.BackColors = Nothing
        Me.GButton2.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.GButton2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.GButton2.Parameters.UseCompatibletextRendering = True
        Me.GButton2.Parameters.UseMouseDownEffect = True
        Me.GButton2.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.GButton2.Size = New System.Drawing.Size(151, 47)
        Me.GButton2.TabIndex = 5
        Me.GButton2.Tag = "47"
        Me.GButton2.Text = "Safe Boxes"
        Me.GButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GButton3
        '
        Me.GButton3.BackColor = System.Drawing.Color.LightGray
        Me.GButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GButton3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GButton3.ForeColor = System.Drawing.Color.Black
        Me.GButton3.Location = New System.Drawing.Point(317, 149)
        Me.GButton3.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.GButton3.Name = "GButton3"
        Me.GButton3.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.GButton3.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.GButton3.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.GButton3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Silver
        Me.GButton3.Parameters.FocusColors.BackColors = Nothing
        Me.GButton3.Parameters.MouseDownColors.BackColors = Nothing
        Me.GButton3.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.GButton3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.GButton3.Parameters.UseCompatibletextRendering = True
        Me.GButton3.Parameters.UseMouseDownEffect = True
        Me.GButton3.RenderType = Dramelio.Controls.ButtonRenderType.Style1
        Me.GButton3.Size = New System.Drawing.Size(151, 47)
        Me.GButton3.TabIndex = 5
        Me.GButton3.Tag = "46"
        Me.GButton3.Text = "Credit Card Machines"
        Me.GButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AdminCenterNav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "AdminCenterNav"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.flowTasks.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.flowBtns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flowTasks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnNewEmp As Dramelio.Controls.gButton
    Friend WithEvents btnNewRole As Dramelio.Controls.gButton
    Friend WithEvents PosButton2 As Dramelio.Controls.gButton
    Friend WithEvents PosButton4 As Dramelio.Controls.gButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flowBtns As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnEmpList As Dramelio.Controls.gButton
    Friend WithEvents btnTimeSheet As Dramelio.Controls.gButton
    Friend WithEvents btnEmpRole As Dramelio.Controls.gButton
    Friend WithEvents btnPamt As Dramelio.Controls.gButton
    Friend WithEvents PosButton1 As Dramelio.Controls.gButton
    Friend WithEvents PosButton3 As Dramelio.Controls.gButton
    Friend WithEvents PosButton5 As Dramelio.Controls.gButton
    Friend WithEvents GButton1 As Dramelio.Controls.gButton
    Friend WithEvents GButton2 As Dramelio.Controls.gButton
    Friend WithEvents GButton3 As Dramelio.Controls.gButton

End Class
