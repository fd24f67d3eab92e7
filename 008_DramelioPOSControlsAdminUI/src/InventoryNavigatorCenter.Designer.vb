<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryNavigatorCenter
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
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.flowBtns = New System.Windows.Forms.FlowLayoutPanel
        Me.btnEmpList = New Dramelio.Controls.gButton
        Me.btnTimeSheet = New Dramelio.Controls.gButton
        Me.PosButton1 = New Dramelio.Controls.gButton
        Me.btnEmpRole = New Dramelio.Controls.gButton
        Me.btnEmpGlobalcom = New Dramelio.Controls.gButton
        Me.btnv = New Dramelio.Controls.gButton
        Me.BtnAdj = New Dramelio.Controls.gButton
        Me.PosButton5 = New Dramelio.Controls.gButton
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.btnNewEmp = New Dramelio.Controls.gButton
        Me.btnNewRole = New Dramelio.Controls.gButton
        Me.btnNewGlobalCom = New Dramelio.Controls.gButton
        Me.PosButton2 = New Dramelio.Controls.gButton
        Me.PosButton3 = New Dramelio.Controls.gButton
        Me.PosButton4 = New Dramelio.Controls.gButton
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel
        Dim FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel = New System.Windows.Forms.FlowLayoutPanel
        Dim PosLabel1 As Dramelio.Controls.gLabel = New Dramelio.Controls.gLabel
        Dim PosLabel2 As Dramelio.Controls.gLabel = New Dramelio.Controls.gLabel
        TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.flowBtns.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 1
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        TableLayoutPanel1.Controls.Add(PosLabel1, 0, 0)
        TableLayoutPanel1.Controls.Add(PosLabel2, 0, 2)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 4
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.72983!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.27017!))
        TableLayoutPanel1.Size = New System.Drawing.Size(793, 616)
        TableLayoutPanel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 571.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.flowBtns, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 38)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 227.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(787, 358)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'flowBtns
        '
        Me.flowBtns.Controls.Add(Me.btnEmpList)
        Me.flowBtns.Controls.Add(Me.btnTimeSheet)
        Me.flowBtns.Controls.Add(Me.PosButton1)
        Me.flowBtns.Controls.Add(Me.btnEmpRole)
        Me.flowBtns.Controls.Add(Me.btnEmpGlobalcom)
        Me.flowBtns.Controls.Add(Me.btnv)
        Me.flowBtns.Controls.Add(Me.BtnAdj)
        Me.flowBtns.Controls.Add(Me.PosButton5)
        Me.flowBtns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowBtns.Location = New System.Drawing.Point(108, 65)
        Me.flowBtns.Margin = New System.Windows.Forms.Padding(0)
        Me.flowBtns.Name = "flowBtns"
        Me.flowBtns.Size = New System.Drawing.Size(571, 227)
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
        Me.btnEmpList.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.btnEmpList.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpList.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpList.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpList.Parameters.UseCompatibletextRendering = True
        Me.btnEmpList.Parameters.UseMouseDownEffect = True
        Me.btnEmpList.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnEmpList.Size = New System.Drawing.Size(370, 74)
        Me.btnEmpList.TabIndex = 0
        Me.btnEmpList.Tag = "1"
        Me.btnEmpList.Text = "Summary"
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
        Me.btnTimeSheet.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.btnTimeSheet.Parameters.FocusColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnTimeSheet.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnTimeSheet.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnTimeSheet.Parameters.UseCompatibletextRendering = True
        Me.btnTimeSheet.Parameters.UseMouseDownEffect = True
        Me.btnTimeSheet.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnTimeSheet.Size = New System.Drawing.Size(182, 74)
        Me.btnTimeSheet.TabIndex = 0
        Me.btnTimeSheet.Tag = "7"
        Me.btnTimeSheet.Text = "Inventory Transfer"
        Me.btnTimeSheet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton1
        '
        Me.PosButton1.BackColor = System.Drawing.Color.LightGray
        Me.PosButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton1.ForeColor = System.Drawing.Color.Black
        Me.PosButton1.Location = New System.Drawing.Point(3, 77)
        Me.PosButton1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton1.Name = "PosButton1"
        Me.PosButton1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.PosButton1.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.PosButton1.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.PosButton1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.PosButton1.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseDownColors.BackColors = Nothing
        Me.PosButton1.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.PosButton1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.PosButton1.Parameters.UseCompatibletextRendering = True
        Me.PosButton1.Parameters.UseMouseDownEffect = True
        Me.PosButton1.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.PosButton1.Size = New System.Drawing.Size(182, 74)
        Me.PosButton1.TabIndex = 0
        Me.PosButton1.Tag = "4"
        Me.PosButton1.Text = "Unit Measures"
        Me.PosButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpRole
        '
        Me.btnEmpRole.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpRole.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpRole.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Location = New System.Drawing.Point(191, 77)
        Me.btnEmpRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpRole.Name = "btnEmpRole"
        Me.btnEmpRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpRole.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpRole.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.btnEmpRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpRole.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpRole.Parameters.UseCompatibletextRendering = True
        Me.btnEmpRole.Parameters.UseMouseDownEffect = True
        Me.btnEmpRole.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnEmpRole.Size = New System.Drawing.Size(182, 74)
        Me.btnEmpRole.TabIndex = 0
        Me.btnEmpRole.Tag = "9"
        Me.btnEmpRole.Text = "Items"
        Me.btnEmpRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnEmpGlobalcom
        '
        Me.btnEmpGlobalcom.BackColor = System.Drawing.Color.LightGray
        Me.btnEmpGlobalcom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmpGlobalcom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmpGlobalcom.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Location = New System.Drawing.Point(379, 77)
        Me.btnEmpGlobalcom.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnEmpGlobalcom.Name = "btnEmpGlobalcom"
        Me.btnEmpGlobalcom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnEmpGlobalcom.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnEmpGlobalcom.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnEmpGlobalcom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.btnEmpGlobalcom.Parameters.FocusColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnEmpGlobalcom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnEmpGlobalcom.Parameters.UseCompatibletextRendering = True
        Me.btnEmpGlobalcom.Parameters.UseMouseDownEffect = True
        Me.btnEmpGlobalcom.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnEmpGlobalcom.Size = New System.Drawing.Size(182, 74)
        Me.btnEmpGlobalcom.TabIndex = 0
        Me.btnEmpGlobalcom.Tag = "8"
        Me.btnEmpGlobalcom.Text = "Purchase Orders"
        Me.btnEmpGlobalcom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnv
        '
        Me.btnv.BackColor = System.Drawing.Color.LightGray
        Me.btnv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnv.ForeColor = System.Drawing.Color.Black
        Me.btnv.Location = New System.Drawing.Point(3, 153)
        Me.btnv.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnv.Name = "btnv"
        Me.btnv.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnv.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnv.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnv.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.btnv.Parameters.FocusColors.BackColors = Nothing
        Me.btnv.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnv.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnv.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnv.Parameters.UseCompatibletextRendering = True
        Me.btnv.Parameters.UseMouseDownEffect = True
        Me.btnv.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnv.Size = New System.Drawing.Size(182, 74)
        Me.btnv.TabIndex = 1
        Me.btnv.Tag = "10"
        Me.btnv.Text = "Vendors"
        Me.btnv.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnAdj
        '
        Me.BtnAdj.BackColor = System.Drawing.Color.LightGray
        Me.BtnAdj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAdj.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAdj.ForeColor = System.Drawing.Color.Black
        Me.BtnAdj.Location = New System.Drawing.Point(191, 153)
        Me.BtnAdj.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.BtnAdj.Name = "BtnAdj"
        Me.BtnAdj.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.BtnAdj.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.BtnAdj.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.BtnAdj.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.BtnAdj.Parameters.FocusColors.BackColors = Nothing
        Me.BtnAdj.Parameters.MouseDownColors.BackColors = Nothing
        Me.BtnAdj.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.BtnAdj.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.BtnAdj.Parameters.UseCompatibletextRendering = True
        Me.BtnAdj.Parameters.UseMouseDownEffect = True
        Me.BtnAdj.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.BtnAdj.Size = New System.Drawing.Size(182, 74)
        Me.BtnAdj.TabIndex = 0
        Me.BtnAdj.Tag = "6"
        Me.BtnAdj.Text = "Adjust Stock"
        Me.BtnAdj.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton5
        '
        Me.PosButton5.BackColor = System.Drawing.Color.LightGray
        Me.PosButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton5.ForeColor = System.Drawing.Color.Black
        Me.PosButton5.Location = New System.Drawing.Point(379, 153)
        Me.PosButton5.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton5.Name = "PosButton5"
        Me.PosButton5.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.PosButton5.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.PosButton5.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.PosButton5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalCenter
        Me.PosButton5.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton5.Parameters.MouseDownColors.BackColors = Nothing
        Me.PosButton5.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.PosButton5.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.PosButton5.Parameters.UseCompatibletextRendering = True
        Me.PosButton5.Parameters.UseMouseDownEffect = True
        Me.PosButton5.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.PosButton5.Size = New System.Drawing.Size(182, 74)
        Me.PosButton5.TabIndex = 0
        Me.PosButton5.Tag = "2"
        Me.PosButton5.Text = "Warehouses"
        Me.PosButton5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 500.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(FlowLayoutPanel2, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 437)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 123.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(787, 176)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'FlowLayoutPanel2
        '
        FlowLayoutPanel2.Controls.Add(Me.btnNewEmp)
        FlowLayoutPanel2.Controls.Add(Me.btnNewRole)
        FlowLayoutPanel2.Controls.Add(Me.btnNewGlobalCom)
        FlowLayoutPanel2.Controls.Add(Me.PosButton2)
        FlowLayoutPanel2.Controls.Add(Me.PosButton3)
        FlowLayoutPanel2.Controls.Add(Me.PosButton4)
        FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        FlowLayoutPanel2.Location = New System.Drawing.Point(143, 26)
        FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        FlowLayoutPanel2.Size = New System.Drawing.Size(500, 123)
        FlowLayoutPanel2.TabIndex = 1
        '
        'btnNewEmp
        '
        Me.btnNewEmp.BackColor = System.Drawing.Color.Navy
        Me.btnNewEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewEmp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewEmp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Location = New System.Drawing.Point(3, 1)
        Me.btnNewEmp.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewEmp.Name = "btnNewEmp"
        Me.btnNewEmp.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewEmp.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewEmp.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewEmp.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.btnNewEmp.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewEmp.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewEmp.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewEmp.Parameters.UseCompatibletextRendering = True
        Me.btnNewEmp.Parameters.UseMouseDownEffect = True
        Me.btnNewEmp.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnNewEmp.Size = New System.Drawing.Size(160, 60)
        Me.btnNewEmp.TabIndex = 0
        Me.btnNewEmp.Text = "New Category"
        Me.btnNewEmp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewRole
        '
        Me.btnNewRole.BackColor = System.Drawing.Color.Navy
        Me.btnNewRole.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewRole.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewRole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Location = New System.Drawing.Point(169, 1)
        Me.btnNewRole.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewRole.Name = "btnNewRole"
        Me.btnNewRole.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewRole.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewRole.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewRole.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.btnNewRole.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewRole.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewRole.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewRole.Parameters.UseCompatibletextRendering = True
        Me.btnNewRole.Parameters.UseMouseDownEffect = True
        Me.btnNewRole.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnNewRole.Size = New System.Drawing.Size(160, 60)
        Me.btnNewRole.TabIndex = 0
        Me.btnNewRole.Text = "New Purchase Order"
        Me.btnNewRole.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNewGlobalCom
        '
        Me.btnNewGlobalCom.BackColor = System.Drawing.Color.Navy
        Me.btnNewGlobalCom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewGlobalCom.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewGlobalCom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Location = New System.Drawing.Point(335, 1)
        Me.btnNewGlobalCom.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.btnNewGlobalCom.Name = "btnNewGlobalCom"
        Me.btnNewGlobalCom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.btnNewGlobalCom.Parameters.FocusColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnNewGlobalCom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNewGlobalCom.Parameters.UseCompatibletextRendering = True
        Me.btnNewGlobalCom.Parameters.UseMouseDownEffect = True
        Me.btnNewGlobalCom.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.btnNewGlobalCom.Size = New System.Drawing.Size(160, 60)
        Me.btnNewGlobalCom.TabIndex = 0
        Me.btnNewGlobalCom.Text = "New Vendor"
        Me.btnNewGlobalCom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton2
        '
        Me.PosButton2.BackColor = System.Drawing.Color.Navy
        Me.PosButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Location = New System.Drawing.Point(3, 63)
        Me.PosButton2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton2.Name = "PosButton2"
        Me.PosButton2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton2.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.PosButton2.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton2.Parameters.UseCompatibletextRendering = True
        Me.PosButton2.Parameters.UseMouseDownEffect = True
        Me.PosButton2.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.PosButton2.Size = New System.Drawing.Size(160, 60)
        Me.PosButton2.TabIndex = 1
        Me.PosButton2.Text = "New Item"
        Me.PosButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton3
        '
        Me.PosButton3.BackColor = System.Drawing.Color.Navy
        Me.PosButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton3.Location = New System.Drawing.Point(169, 63)
        Me.PosButton3.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton3.Name = "PosButton3"
        Me.PosButton3.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton3.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton3.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.PosButton3.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton3.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton3.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton3.Parameters.UseCompatibletextRendering = True
        Me.PosButton3.Parameters.UseMouseDownEffect = True
        Me.PosButton3.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.PosButton3.Size = New System.Drawing.Size(160, 60)
        Me.PosButton3.TabIndex = 0
        Me.PosButton3.Text = "New Warehouse"
        Me.PosButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PosButton4
        '
        Me.PosButton4.BackColor = System.Drawing.Color.Navy
        Me.PosButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Location = New System.Drawing.Point(335, 63)
        Me.PosButton4.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.PosButton4.Name = "PosButton4"
        Me.PosButton4.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.PosButton4.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PosButton4.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosButton4.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalFilledButtonCenter
        Me.PosButton4.Parameters.FocusColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.PosButton4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosButton4.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton4.Parameters.UseCompatibletextRendering = True
        Me.PosButton4.Parameters.UseMouseDownEffect = True
        Me.PosButton4.RenderType = Dramelio.Controls.ButtonRenderType.Styled
        Me.PosButton4.Size = New System.Drawing.Size(160, 60)
        Me.PosButton4.TabIndex = 0
        Me.PosButton4.Text = "New Unit Measure"
        Me.PosButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        PosLabel1.RenderType = Dramelio.Controls.ButtonRenderType.[Default]
        PosLabel1.Size = New System.Drawing.Size(787, 35)
        PosLabel1.TabIndex = 0
        PosLabel1.Text = "View"
        PosLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        PosLabel1.UseCompatibleTextRendering = True
        PosLabel1.WaterMarkText = Nothing
        '
        'PosLabel2
        '
        PosLabel2.AutoSize = True
        PosLabel2.BackColor = System.Drawing.Color.LightSlateGray
        PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        PosLabel2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PosLabel2.ForeColor = System.Drawing.Color.White
        PosLabel2.Location = New System.Drawing.Point(3, 399)
        PosLabel2.Name = "PosLabel2"
        PosLabel2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray}
        PosLabel2.Parameters.Colors.ForeColor = System.Drawing.Color.White
        PosLabel2.Parameters.FocusColors.BackColors = Nothing
        PosLabel2.Parameters.MouseDownColors.BackColors = Nothing
        PosLabel2.Parameters.MouseHoverColors.BackColors = Nothing
        PosLabel2.Parameters.UseCompatibletextRendering = True
        PosLabel2.RenderType = Dramelio.Controls.ButtonRenderType.[Default]
        PosLabel2.Size = New System.Drawing.Size(787, 35)
        PosLabel2.TabIndex = 0
        PosLabel2.Text = "Tasks"
        PosLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        PosLabel2.UseCompatibleTextRendering = True
        PosLabel2.WaterMarkText = Nothing
        '
        'InventoryNavigatorCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(TableLayoutPanel1)
        Me.Name = "InventoryNavigatorCenter"
        Me.Size = New System.Drawing.Size(793, 616)
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.flowBtns.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnEmpList As Dramelio.Controls.gButton
    Friend WithEvents btnTimeSheet As Dramelio.Controls.gButton
    Friend WithEvents btnEmpRole As Dramelio.Controls.gButton
    Friend WithEvents btnEmpGlobalcom As Dramelio.Controls.gButton
    Friend WithEvents btnNewEmp As Dramelio.Controls.gButton
    Friend WithEvents btnNewRole As Dramelio.Controls.gButton
    Friend WithEvents btnNewGlobalCom As Dramelio.Controls.gButton
    Friend WithEvents btnv As Dramelio.Controls.gButton
    Friend WithEvents PosButton2 As Dramelio.Controls.gButton
    Friend WithEvents PosButton3 As Dramelio.Controls.gButton
    Friend WithEvents PosButton4 As Dramelio.Controls.gButton
    Friend WithEvents BtnAdj As Dramelio.Controls.gButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents flowBtns As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PosButton1 As Dramelio.Controls.gButton
    Friend WithEvents PosButton5 As Dramelio.Controls.gButton

End Class
