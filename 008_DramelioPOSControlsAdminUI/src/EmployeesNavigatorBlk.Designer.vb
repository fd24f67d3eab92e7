<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeesNavigatorBlk
    Inherits Dramelio.POS.Controls.BaseNavigatorCenter

    'Form overrides dispose to clean up the component list.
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
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim PosLabel1 As Dramelio.Controls.gLabel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.btnNewEmp = New Dramelio.Controls.gButton
        Me.btnNewGlobalCom = New Dramelio.Controls.gButton
        Me.PosButton1 = New Dramelio.Controls.gButton
        Me.btnEditEmployee = New Dramelio.Controls.gButton
        Me.btnNewRole = New Dramelio.Controls.gButton
        Dim PosLabel2 As Dramelio.Controls.gLabel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.flowBtns = New System.Windows.Forms.FlowLayoutPanel
        Me.btnEmpList = New Dramelio.Controls.gButton
        Me.btnTimeSheet = New Dramelio.Controls.gButton
        Me.btnEmpRole = New Dramelio.Controls.gButton
        Me.btnEmpGlobalcom = New Dramelio.Controls.gButton
        Me.btnActionLog = New Dramelio.Controls.gButton
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        PosLabel1 = New Dramelio.Controls.gLabel
        Dim FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
        FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        PosLabel2 = New Dramelio.Controls.gLabel
        TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        FlowLayoutPanel2.SuspendLayout()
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
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.67191!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.32808!))
        TableLayoutPanel1.Size = New System.Drawing.Size(813, 537)
        TableLayoutPanel1.TabIndex = 0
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
        PosLabel1.RenderType = Dramelio.Controls.ButtonRenderType.Panel
        PosLabel1.Size = New System.Drawing.Size(807, 35)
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
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 502.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(FlowLayoutPanel2, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 384)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 129.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(807, 150)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'FlowLayoutPanel2
        '
        FlowLayoutPanel2.Controls.Add(Me.btnNewEmp)
        FlowLayoutPanel2.Controls.Add(Me.btnNewGlobalCom)
        FlowLayoutPanel2.Controls.Add(Me.PosButton1)
        FlowLayoutPanel2.Controls.Add(Me.btnEditEmployee)
        FlowLayoutPanel2.Controls.Add(Me.btnNewRole)
        FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        FlowLayoutPanel2.Location = New System.Drawing.Point(152, 10)
        FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        FlowLayoutPanel2.Size = New System.Drawing.Size(502, 129)
        FlowLayoutPanel2.TabIndex = 1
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
        Me.btnNewEmp.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InvertedShine
        Me.btnNewEmp.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewEmp.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewEmp.Parameters.UseCompatibletextRendering = True
        Me.btnNewEmp.Parameters.UseMouseDownEffect = True
        Me.btnNewEmp.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnNewEmp.Size = New System.Drawing.Size(271, 62)
        Me.btnNewEmp.TabIndex = 0
        Me.btnNewEmp.Text = "New Employee"
        Me.btnNewEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewGlobalCom
        '
        Me.btnNewGlobalCom.BackColor = System.Drawing.Color.Navy
        Me.btnNewGlobalCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewGlobalCom.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnNewGlobalCom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Location = New System.Drawing.Point(280, 1)
        Me.btnNewGlobalCom.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewGlobalCom.Name = "btnNewGlobalCom"
        Me.btnNewGlobalCom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InvertedShine
        Me.btnNewGlobalCom.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.UseCompatibletextRendering = True
        Me.btnNewGlobalCom.Parameters.UseMouseDownEffect = True
        Me.btnNewGlobalCom.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnNewGlobalCom.Size = New System.Drawing.Size(185, 62)
        Me.btnNewGlobalCom.TabIndex = 0
        Me.btnNewGlobalCom.Text = "New Global Commission"
        Me.btnNewGlobalCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton1
        '
        Me.PosButton1.BackColor = System.Drawing.Color.Navy
        Me.PosButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PosButton1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton1.Location = New System.Drawing.Point(3, 65)
        Me.PosButton1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton1.Name = "PosButton1"
        Me.PosButton1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton1.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InvertedShine
        Me.PosButton1.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton1.Parameters.UseCompatibletextRendering = True
        Me.PosButton1.Parameters.UseMouseDownEffect = True
        Me.PosButton1.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.PosButton1.Size = New System.Drawing.Size(130, 62)
        Me.PosButton1.TabIndex = 1
        Me.PosButton1.Text = "New Payment"
        Me.PosButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEditEmployee
        '
        Me.btnEditEmployee.BackColor = System.Drawing.Color.Navy
        Me.btnEditEmployee.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditEmployee.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnEditEmployee.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEditEmployee.Location = New System.Drawing.Point(139, 65)
        Me.btnEditEmployee.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEditEmployee.Name = "btnEditEmployee"
        Me.btnEditEmployee.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnEditEmployee.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnEditEmployee.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEditEmployee.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InvertedShine
        Me.btnEditEmployee.Parameters.FocusColors.BackColors = Nothing
        Me.btnEditEmployee.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnEditEmployee.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnEditEmployee.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnEditEmployee.Parameters.UseCompatibletextRendering = True
        Me.btnEditEmployee.Parameters.UseMouseDownEffect = True
        Me.btnEditEmployee.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnEditEmployee.Size = New System.Drawing.Size(135, 62)
        Me.btnEditEmployee.TabIndex = 2
        Me.btnEditEmployee.Tag = "48"
        Me.btnEditEmployee.Text = "Edit Employee"
        Me.btnEditEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewRole
        '
        Me.btnNewRole.BackColor = System.Drawing.Color.Navy
        Me.btnNewRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRole.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnNewRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Location = New System.Drawing.Point(280, 65)
        Me.btnNewRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewRole.Name = "btnNewRole"
        Me.btnNewRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewRole.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewRole.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.InvertedShine
        Me.btnNewRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewRole.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewRole.Parameters.UseCompatibletextRendering = True
        Me.btnNewRole.Parameters.UseMouseDownEffect = True
        Me.btnNewRole.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnNewRole.Size = New System.Drawing.Size(185, 62)
        Me.btnNewRole.TabIndex = 0
        Me.btnNewRole.Text = "New Role"
        Me.btnNewRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosLabel2
        '
        PosLabel2.AutoSize = True
        PosLabel2.BackColor = System.Drawing.Color.LightSlateGray
        PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        PosLabel2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PosLabel2.ForeColor = System.Drawing.Color.White
        PosLabel2.Location = New System.Drawing.Point(3, 346)
        PosLabel2.Name = "PosLabel2"
        PosLabel2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray}
        PosLabel2.Parameters.Colors.ForeColor = System.Drawing.Color.White
        PosLabel2.Parameters.FocusColors.BackColors = Nothing
        PosLabel2.Parameters.MouseDownColors.BackColors = Nothing
        PosLabel2.Parameters.MouseHoverColors.BackColors = Nothing
        PosLabel2.Parameters.UseCompatibletextRendering = True
        PosLabel2.RenderType = Dramelio.Controls.ButtonRenderType.Panel
        PosLabel2.Size = New System.Drawing.Size(807, 35)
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
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 567.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.flowBtns, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(807, 305)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'flowBtns
        '
        Me.flowBtns.Controls.Add(Me.btnEmpList)
        Me.flowBtns.Controls.Add(Me.btnTimeSheet)
        Me.flowBtns.Controls.Add(Me.btnEmpRole)
        Me.flowBtns.Controls.Add(Me.btnEmpGlobalcom)
        Me.flowBtns.Controls.Add(Me.btnActionLog)
        Me.flowBtns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBtns.Location = New System.Drawing.Point(120, 66)
        Me.flowBtns.Margin = New System.Windows.Forms.Padding(0)
        Me.flowBtns.Name = "flowBtns"
        Me.flowBtns.Size = New System.Drawing.Size(567, 173)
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
        Me.btnEmpList.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnEmpList.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpList.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpList.Parameters.UseCompatibletextRendering = True
        Me.btnEmpList.Parameters.UseMouseDownEffect = True
        Me.btnEmpList.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnEmpList.Size = New System.Drawing.Size(370, 81)
        Me.btnEmpList.TabIndex = 0
        Me.btnEmpList.Tag = "12"
        Me.btnEmpList.Text = "Employees"
        Me.btnEmpList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTimeSheet
        '
        Me.btnTimeSheet.BackColor = System.Drawing.Color.LightGray
        Me.btnTimeSheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTimeSheet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTimeSheet.ForeColor = System.Drawing.Color.Black
        Me.btnTimeSheet.Location = New System.Drawing.Point(379, 1)
        Me.btnTimeSheet.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnTimeSheet.Name = "btnTimeSheet"
        Me.btnTimeSheet.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnTimeSheet.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnTimeSheet.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnTimeSheet.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnTimeSheet.Parameters.FocusColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnTimeSheet.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnTimeSheet.Parameters.UseCompatibletextRendering = True
        Me.btnTimeSheet.Parameters.UseMouseDownEffect = True
        Me.btnTimeSheet.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnTimeSheet.Size = New System.Drawing.Size(182, 81)
        Me.btnTimeSheet.TabIndex = 0
        Me.btnTimeSheet.Tag = "33"
        Me.btnTimeSheet.Text = "Time Sheet"
        Me.btnTimeSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpRole
        '
        Me.btnEmpRole.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpRole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpRole.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Location = New System.Drawing.Point(3, 84)
        Me.btnEmpRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpRole.Name = "btnEmpRole"
        Me.btnEmpRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpRole.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpRole.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnEmpRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpRole.Parameters.UseCompatibletextRendering = True
        Me.btnEmpRole.Parameters.UseMouseDownEffect = True
        Me.btnEmpRole.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnEmpRole.Size = New System.Drawing.Size(182, 81)
        Me.btnEmpRole.TabIndex = 0
        Me.btnEmpRole.Tag = "17"
        Me.btnEmpRole.Text = "Roles"
        Me.btnEmpRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpGlobalcom
        '
        Me.btnEmpGlobalcom.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpGlobalcom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpGlobalcom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpGlobalcom.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Location = New System.Drawing.Point(191, 84)
        Me.btnEmpGlobalcom.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpGlobalcom.Name = "btnEmpGlobalcom"
        Me.btnEmpGlobalcom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpGlobalcom.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpGlobalcom.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnEmpGlobalcom.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpGlobalcom.Parameters.UseCompatibletextRendering = True
        Me.btnEmpGlobalcom.Parameters.UseMouseDownEffect = True
        Me.btnEmpGlobalcom.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnEmpGlobalcom.Size = New System.Drawing.Size(182, 81)
        Me.btnEmpGlobalcom.TabIndex = 0
        Me.btnEmpGlobalcom.Tag = "19"
        Me.btnEmpGlobalcom.Text = "Global Commissions"
        Me.btnEmpGlobalcom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnActionLog
        '
        Me.btnActionLog.BackColor = System.Drawing.Color.LightGray
        Me.btnActionLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnActionLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActionLog.ForeColor = System.Drawing.Color.Black
        Me.btnActionLog.Location = New System.Drawing.Point(379, 84)
        Me.btnActionLog.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnActionLog.Name = "btnActionLog"
        Me.btnActionLog.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnActionLog.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnActionLog.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnActionLog.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnActionLog.Parameters.FocusColors.BackColors = Nothing
        Me.btnActionLog.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnActionLog.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnActionLog.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnActionLog.Parameters.UseCompatibletextRendering = True
        Me.btnActionLog.Parameters.UseMouseDownEffect = True
        Me.btnActionLog.RenderType = Dramelio.Controls.ButtonRenderType.Hard
        Me.btnActionLog.Size = New System.Drawing.Size(182, 81)
        Me.btnActionLog.TabIndex = 1
        Me.btnActionLog.Tag = "41"
        Me.btnActionLog.Text = "View Activities Log"
        Me.btnActionLog.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EmployeesNavigatorBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "EmployeesNavigatorBlk"
        Me.Size = New System.Drawing.Size(813, 537)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        FlowLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.flowBtns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEmpList As Dramelio.Controls.gButton
    Friend WithEvents btnTimeSheet As Dramelio.Controls.gButton
    Friend WithEvents btnEmpRole As Dramelio.Controls.gButton
    Friend WithEvents btnNewEmp As Dramelio.Controls.gButton
    Friend WithEvents btnNewRole As Dramelio.Controls.gButton
    Friend WithEvents btnNewGlobalCom As Dramelio.Controls.gButton
    Friend WithEvents btnEmpGlobalcom As Dramelio.Controls.gButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flowBtns As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PosButton1 As Dramelio.Controls.gButton
    Friend WithEvents btnActionLog As Dramelio.Controls.gButton
    Friend WithEvents btnEditEmployee As Dramelio.Controls.gButton
End Class
