<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsNavigatorCenter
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
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.flowTasks = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnNewEmp = New Dramelio.Controls.gButton()
        Me.btnNewRole = New Dramelio.Controls.gButton()
        Me.PosButton2 = New Dramelio.Controls.gButton()
        Me.PosButton4 = New Dramelio.Controls.gButton()
        Me.btnNewGlobalCom = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.flowBtns = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnEmpList = New Dramelio.Controls.gButton()
        Me.btnTimeSheet = New Dramelio.Controls.gButton()
        Me.btnEmpRole = New Dramelio.Controls.gButton()
        Me.btnEmpGlobalcom = New Dramelio.Controls.gButton()
        Me.btnPamt = New Dramelio.Controls.gButton()
        Me.btnstat = New Dramelio.Controls.gButton()
        Me.btnpl = New Dramelio.Controls.gButton()
        Me.btngf = New Dramelio.Controls.gButton()
        Me.btnAdboo = New Dramelio.Controls.gButton()
        Me.btnReminder = New Dramelio.Controls.gButton()
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Dim PosLabel1 As Dramelio.Controls.gLabel = New Dramelio.Controls.gLabel()
        Dim PosLabel2 As Dramelio.Controls.gLabel = New Dramelio.Controls.gLabel()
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
        TableLayoutPanel1.Size = New System.Drawing.Size(876, 625)
        TableLayoutPanel1.TabIndex = 2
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
        PosLabel1.RenderType = Dramelio.Controls.ButtonRenderType.FastLabel
        PosLabel1.Size = New System.Drawing.Size(870, 35)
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
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 443)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 132.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(870, 179)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'flowTasks
        '
        Me.flowTasks.Controls.Add(Me.btnNewEmp)
        Me.flowTasks.Controls.Add(Me.btnNewRole)
        Me.flowTasks.Controls.Add(Me.PosButton2)
        Me.flowTasks.Controls.Add(Me.PosButton4)
        Me.flowTasks.Controls.Add(Me.btnNewGlobalCom)
        Me.flowTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowTasks.Location = New System.Drawing.Point(201, 23)
        Me.flowTasks.Margin = New System.Windows.Forms.Padding(0)
        Me.flowTasks.Name = "flowTasks"
        Me.flowTasks.Size = New System.Drawing.Size(467, 132)
        Me.flowTasks.TabIndex = 1
        '
        'btnNewEmp
        '
        Me.btnNewEmp.BackColor = System.Drawing.Color.Navy
        Me.btnNewEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewEmp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewEmp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Location = New System.Drawing.Point(3, 0)
        Me.btnNewEmp.Name = "btnNewEmp"
        Me.btnNewEmp.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewEmp.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewEmp.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Reflected_Focus
        Me.btnNewEmp.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewEmp.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewEmp.Parameters.UseCompatibletextRendering = True
        Me.btnNewEmp.Parameters.UseMouseDownEffect = True
        Me.btnNewEmp.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnNewEmp.Size = New System.Drawing.Size(146, 57)
        Me.btnNewEmp.TabIndex = 0
        Me.btnNewEmp.Text = "New Station"
        Me.btnNewEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewRole
        '
        Me.btnNewRole.BackColor = System.Drawing.Color.Navy
        Me.btnNewRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRole.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Location = New System.Drawing.Point(155, 0)
        Me.btnNewRole.Name = "btnNewRole"
        Me.btnNewRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewRole.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewRole.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Reflected_Focus
        Me.btnNewRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewRole.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewRole.Parameters.UseCompatibletextRendering = True
        Me.btnNewRole.Parameters.UseMouseDownEffect = True
        Me.btnNewRole.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnNewRole.Size = New System.Drawing.Size(143, 57)
        Me.btnNewRole.TabIndex = 0
        Me.btnNewRole.Text = "New Table"
        Me.btnNewRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton2
        '
        Me.PosButton2.BackColor = System.Drawing.Color.Navy
        Me.PosButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Location = New System.Drawing.Point(304, 0)
        Me.PosButton2.Name = "PosButton2"
        Me.PosButton2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton2.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Reflected_Focus
        Me.PosButton2.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton2.Parameters.UseCompatibletextRendering = True
        Me.PosButton2.Parameters.UseMouseDownEffect = True
        Me.PosButton2.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.PosButton2.Size = New System.Drawing.Size(146, 57)
        Me.PosButton2.TabIndex = 1
        Me.PosButton2.Text = "New Charge"
        Me.PosButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton4
        '
        Me.PosButton4.BackColor = System.Drawing.Color.Navy
        Me.PosButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Location = New System.Drawing.Point(3, 57)
        Me.PosButton4.Name = "PosButton4"
        Me.PosButton4.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton4.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton4.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Reflected_Focus
        Me.PosButton4.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton4.Parameters.UseCompatibletextRendering = True
        Me.PosButton4.Parameters.UseMouseDownEffect = True
        Me.PosButton4.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.PosButton4.Size = New System.Drawing.Size(235, 57)
        Me.PosButton4.TabIndex = 0
        Me.PosButton4.Text = "New Payment Method"
        Me.PosButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewGlobalCom
        '
        Me.btnNewGlobalCom.BackColor = System.Drawing.Color.Navy
        Me.btnNewGlobalCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewGlobalCom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewGlobalCom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Location = New System.Drawing.Point(244, 57)
        Me.btnNewGlobalCom.Name = "btnNewGlobalCom"
        Me.btnNewGlobalCom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Reflected_Focus
        Me.btnNewGlobalCom.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.UseCompatibletextRendering = True
        Me.btnNewGlobalCom.Parameters.UseMouseDownEffect = True
        Me.btnNewGlobalCom.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnNewGlobalCom.Size = New System.Drawing.Size(205, 57)
        Me.btnNewGlobalCom.TabIndex = 0
        Me.btnNewGlobalCom.Text = "New Guest Comment"
        Me.btnNewGlobalCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosLabel2
        '
        PosLabel2.AutoSize = True
        PosLabel2.BackColor = System.Drawing.Color.LightSlateGray
        PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        PosLabel2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PosLabel2.ForeColor = System.Drawing.Color.White
        PosLabel2.Location = New System.Drawing.Point(3, 405)
        PosLabel2.Name = "PosLabel2"
        PosLabel2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray}
        PosLabel2.Parameters.Colors.ForeColor = System.Drawing.Color.White
        PosLabel2.Parameters.FocusColors.BackColors = Nothing
        PosLabel2.Parameters.MouseDownColors.BackColors = Nothing
        PosLabel2.Parameters.MouseHoverColors.BackColors = Nothing
        PosLabel2.Parameters.UseCompatibletextRendering = True
        PosLabel2.RenderType = Dramelio.Controls.ButtonRenderType.FastLabel
        PosLabel2.Size = New System.Drawing.Size(870, 35)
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
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 489.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.flowBtns, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 264.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(870, 364)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'flowBtns
        '
        Me.flowBtns.Controls.Add(Me.btnEmpList)
        Me.flowBtns.Controls.Add(Me.btnTimeSheet)
        Me.flowBtns.Controls.Add(Me.btnEmpRole)
        Me.flowBtns.Controls.Add(Me.btnEmpGlobalcom)
        Me.flowBtns.Controls.Add(Me.btnPamt)
        Me.flowBtns.Controls.Add(Me.btnstat)
        Me.flowBtns.Controls.Add(Me.btnpl)
        Me.flowBtns.Controls.Add(Me.btngf)
        Me.flowBtns.Controls.Add(Me.btnAdboo)
        Me.flowBtns.Controls.Add(Me.btnReminder)
        Me.flowBtns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBtns.Location = New System.Drawing.Point(190, 50)
        Me.flowBtns.Margin = New System.Windows.Forms.Padding(0)
        Me.flowBtns.Name = "flowBtns"
        Me.flowBtns.Size = New System.Drawing.Size(489, 264)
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
        Me.btnEmpList.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnEmpList.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpList.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpList.Parameters.UseCompatibletextRendering = True
        Me.btnEmpList.Parameters.UseMouseDownEffect = True
        Me.btnEmpList.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnEmpList.Size = New System.Drawing.Size(308, 65)
        Me.btnEmpList.TabIndex = 0
        Me.btnEmpList.Tag = "16"
        Me.btnEmpList.Text = "Company Preferences"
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
        Me.btnTimeSheet.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnTimeSheet.Parameters.FocusColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnTimeSheet.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnTimeSheet.Parameters.UseCompatibletextRendering = True
        Me.btnTimeSheet.Parameters.UseMouseDownEffect = True
        Me.btnTimeSheet.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnTimeSheet.Size = New System.Drawing.Size(151, 65)
        Me.btnTimeSheet.TabIndex = 0
        Me.btnTimeSheet.Tag = "20"
        Me.btnTimeSheet.Text = "Guest Comment"
        Me.btnTimeSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpRole
        '
        Me.btnEmpRole.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpRole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpRole.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Location = New System.Drawing.Point(3, 68)
        Me.btnEmpRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpRole.Name = "btnEmpRole"
        Me.btnEmpRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpRole.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpRole.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnEmpRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpRole.Parameters.UseCompatibletextRendering = True
        Me.btnEmpRole.Parameters.UseMouseDownEffect = True
        Me.btnEmpRole.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnEmpRole.Size = New System.Drawing.Size(151, 65)
        Me.btnEmpRole.TabIndex = 0
        Me.btnEmpRole.Tag = "21"
        Me.btnEmpRole.Text = "Charges"
        Me.btnEmpRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpGlobalcom
        '
        Me.btnEmpGlobalcom.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpGlobalcom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpGlobalcom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpGlobalcom.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Location = New System.Drawing.Point(160, 68)
        Me.btnEmpGlobalcom.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpGlobalcom.Name = "btnEmpGlobalcom"
        Me.btnEmpGlobalcom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpGlobalcom.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpGlobalcom.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnEmpGlobalcom.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpGlobalcom.Parameters.UseCompatibletextRendering = True
        Me.btnEmpGlobalcom.Parameters.UseMouseDownEffect = True
        Me.btnEmpGlobalcom.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnEmpGlobalcom.Size = New System.Drawing.Size(151, 65)
        Me.btnEmpGlobalcom.TabIndex = 0
        Me.btnEmpGlobalcom.Tag = "14"
        Me.btnEmpGlobalcom.Text = "Tables"
        Me.btnEmpGlobalcom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPamt
        '
        Me.btnPamt.BackColor = System.Drawing.Color.LightGray
        Me.btnPamt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPamt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPamt.ForeColor = System.Drawing.Color.Black
        Me.btnPamt.Location = New System.Drawing.Point(317, 68)
        Me.btnPamt.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnPamt.Name = "btnPamt"
        Me.btnPamt.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnPamt.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnPamt.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnPamt.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnPamt.Parameters.FocusColors.BackColors = Nothing
        Me.btnPamt.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnPamt.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnPamt.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnPamt.Parameters.UseCompatibletextRendering = True
        Me.btnPamt.Parameters.UseMouseDownEffect = True
        Me.btnPamt.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnPamt.Size = New System.Drawing.Size(151, 65)
        Me.btnPamt.TabIndex = 1
        Me.btnPamt.Tag = "22"
        Me.btnPamt.Text = "Payments"
        Me.btnPamt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnstat
        '
        Me.btnstat.BackColor = System.Drawing.Color.LightGray
        Me.btnstat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnstat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnstat.ForeColor = System.Drawing.Color.Black
        Me.btnstat.Location = New System.Drawing.Point(3, 135)
        Me.btnstat.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnstat.Name = "btnstat"
        Me.btnstat.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnstat.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnstat.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnstat.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnstat.Parameters.FocusColors.BackColors = Nothing
        Me.btnstat.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnstat.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnstat.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnstat.Parameters.UseCompatibletextRendering = True
        Me.btnstat.Parameters.UseMouseDownEffect = True
        Me.btnstat.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnstat.Size = New System.Drawing.Size(151, 65)
        Me.btnstat.TabIndex = 0
        Me.btnstat.Tag = "15"
        Me.btnstat.Text = "Stations"
        Me.btnstat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnpl
        '
        Me.btnpl.BackColor = System.Drawing.Color.LightGray
        Me.btnpl.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnpl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpl.ForeColor = System.Drawing.Color.Black
        Me.btnpl.Location = New System.Drawing.Point(160, 135)
        Me.btnpl.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnpl.Name = "btnpl"
        Me.btnpl.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnpl.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnpl.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnpl.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnpl.Parameters.FocusColors.BackColors = Nothing
        Me.btnpl.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnpl.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnpl.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnpl.Parameters.UseCompatibletextRendering = True
        Me.btnpl.Parameters.UseMouseDownEffect = True
        Me.btnpl.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnpl.Size = New System.Drawing.Size(151, 65)
        Me.btnpl.TabIndex = 0
        Me.btnpl.Tag = "23"
        Me.btnpl.Text = "Price Lists"
        Me.btnpl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btngf
        '
        Me.btngf.BackColor = System.Drawing.Color.LightGray
        Me.btngf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btngf.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngf.ForeColor = System.Drawing.Color.Black
        Me.btngf.Location = New System.Drawing.Point(317, 135)
        Me.btngf.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btngf.Name = "btngf"
        Me.btngf.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btngf.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btngf.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btngf.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btngf.Parameters.FocusColors.BackColors = Nothing
        Me.btngf.Parameters.MouseDownColors.BackColors = Nothing
        Me.btngf.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btngf.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btngf.Parameters.UseCompatibletextRendering = True
        Me.btngf.Parameters.UseMouseDownEffect = True
        Me.btngf.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btngf.Size = New System.Drawing.Size(151, 65)
        Me.btngf.TabIndex = 0
        Me.btngf.Tag = "24"
        Me.btngf.Text = "Gift Cards"
        Me.btngf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdboo
        '
        Me.btnAdboo.BackColor = System.Drawing.Color.LightGray
        Me.btnAdboo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdboo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdboo.ForeColor = System.Drawing.Color.Black
        Me.btnAdboo.Location = New System.Drawing.Point(3, 202)
        Me.btnAdboo.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnAdboo.Name = "btnAdboo"
        Me.btnAdboo.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnAdboo.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnAdboo.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnAdboo.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnAdboo.Parameters.FocusColors.BackColors = Nothing
        Me.btnAdboo.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAdboo.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnAdboo.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnAdboo.Parameters.UseCompatibletextRendering = True
        Me.btnAdboo.Parameters.UseMouseDownEffect = True
        Me.btnAdboo.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnAdboo.Size = New System.Drawing.Size(151, 65)
        Me.btnAdboo.TabIndex = 0
        Me.btnAdboo.Tag = "25"
        Me.btnAdboo.Text = "Address Book"
        Me.btnAdboo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnReminder
        '
        Me.btnReminder.BackColor = System.Drawing.Color.LightGray
        Me.btnReminder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReminder.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReminder.ForeColor = System.Drawing.Color.Black
        Me.btnReminder.Location = New System.Drawing.Point(160, 202)
        Me.btnReminder.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnReminder.Name = "btnReminder"
        Me.btnReminder.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnReminder.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnReminder.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnReminder.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Faded
        Me.btnReminder.Parameters.FocusColors.BackColors = Nothing
        Me.btnReminder.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnReminder.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnReminder.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnReminder.Parameters.UseCompatibletextRendering = True
        Me.btnReminder.Parameters.UseMouseDownEffect = True
        Me.btnReminder.RenderType = Dramelio.Controls.ButtonRenderType.Draw
        Me.btnReminder.Size = New System.Drawing.Size(308, 65)
        Me.btnReminder.TabIndex = 0
        Me.btnReminder.Tag = "26"
        Me.btnReminder.Text = "Reminders"
        Me.btnReminder.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SettingsNavigatorCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "SettingsNavigatorCenter"
        Me.Size = New System.Drawing.Size(876, 625)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.flowTasks.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.flowBtns.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEmpList As Dramelio.Controls.gButton
    Friend WithEvents btnTimeSheet As Dramelio.Controls.gButton
    Friend WithEvents btnEmpRole As Dramelio.Controls.gButton
    Friend WithEvents btnEmpGlobalcom As Dramelio.Controls.gButton
    Friend WithEvents btnPamt As Dramelio.Controls.gButton
    Friend WithEvents btnNewEmp As Dramelio.Controls.gButton
    Friend WithEvents btnNewRole As Dramelio.Controls.gButton
    Friend WithEvents btnNewGlobalCom As Dramelio.Controls.gButton
    Friend WithEvents PosButton2 As Dramelio.Controls.gButton
    Friend WithEvents PosButton4 As Dramelio.Controls.gButton
    Friend WithEvents btnstat As Dramelio.Controls.gButton
    Friend WithEvents btnpl As Dramelio.Controls.gButton
    Friend WithEvents btngf As Dramelio.Controls.gButton
    Friend WithEvents btnAdboo As Dramelio.Controls.gButton
    Friend WithEvents flowBtns As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flowTasks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnReminder As Dramelio.Controls.gButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel

End Class
