<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrinterCodeListBlk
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
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnTestCode = New Dramelio.Controls.gButton()
        Me.lblTitle = New Dramelio.Controls.gLabel()
        Me.CodeListBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAdd = New Dramelio.Controls.gButton()
        Me.btnRemove = New Dramelio.Controls.gButton()
        Me.pnlAdding = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.XpCaption1 = New Dramelio.Controls.gLabel()
        Me.btnOk = New Dramelio.Controls.gButton()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.CodeBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.txtName = New Dramelio.POS.UI.POSTextBox()
        Me.gvCodeList = New Dramelio.POS.UI.POSDataGrid()
        Me.CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CodeListBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlAdding.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.CodeBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvCodeList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(3, 32)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(35, 13)
        Label1.TabIndex = 28
        Label1.Text = "Code:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 59)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(37, 13)
        Label2.TabIndex = 29
        Label2.Text = "Type :"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnTestCode, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gvCodeList, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAdd, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRemove, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(416, 244)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnTestCode
        '
        Me.btnTestCode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnTestCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTestCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTestCode.Location = New System.Drawing.Point(303, 215)
        Me.btnTestCode.Margin = New System.Windows.Forms.Padding(1)
        Me.btnTestCode.MinimumSize = New System.Drawing.Size(30, 10)
        Me.btnTestCode.Name = "btnTestCode"
        Me.btnTestCode.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnTestCode.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnTestCode.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTestCode.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.btnTestCode.Parameters.FocusColors.BackColors = Nothing
        Me.btnTestCode.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnTestCode.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnTestCode.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnTestCode.Parameters.UseCompatibletextRendering = True
        Me.btnTestCode.Parameters.UseMouseDownEffect = True
        Me.btnTestCode.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.btnTestCode.Size = New System.Drawing.Size(112, 28)
        Me.btnTestCode.TabIndex = 34
        Me.btnTestCode.Text = "Test Code"
        Me.btnTestCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 3)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(1, 1)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.lblTitle.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.lblTitle.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glass
        Me.lblTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))}
        Me.lblTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.lblTitle.Parameters.UseCompatibletextRendering = True
        Me.lblTitle.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.lblTitle.Size = New System.Drawing.Size(414, 23)
        Me.lblTitle.TabIndex = 27
        Me.lblTitle.Text = "Station Information"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.WaterMarkText = Nothing
        '
        'CodeListBs
        '
        Me.CodeListBs.DataSource = GetType(Dramelio.Catalog.Station.CodeItem)
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.Location = New System.Drawing.Point(1, 215)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(30, 10)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnAdd.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnAdd.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.btnAdd.Parameters.FocusColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnAdd.Parameters.UseCompatibletextRendering = True
        Me.btnAdd.Parameters.UseMouseDownEffect = True
        Me.btnAdd.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.btnAdd.Size = New System.Drawing.Size(149, 28)
        Me.btnAdd.TabIndex = 25
        Me.btnAdd.Text = "Add Code"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRemove
        '
        Me.btnRemove.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemove.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRemove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove.Location = New System.Drawing.Point(152, 215)
        Me.btnRemove.Margin = New System.Windows.Forms.Padding(1)
        Me.btnRemove.MinimumSize = New System.Drawing.Size(30, 10)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnRemove.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnRemove.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemove.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.btnRemove.Parameters.FocusColors.BackColors = Nothing
        Me.btnRemove.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnRemove.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnRemove.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnRemove.Parameters.UseCompatibletextRendering = True
        Me.btnRemove.Parameters.UseMouseDownEffect = True
        Me.btnRemove.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.btnRemove.Size = New System.Drawing.Size(149, 28)
        Me.btnRemove.TabIndex = 26
        Me.btnRemove.Text = "Remove Code"
        Me.btnRemove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlAdding
        '
        Me.pnlAdding.Controls.Add(Me.TableLayoutPanel2)
        Me.pnlAdding.Location = New System.Drawing.Point(27, 13)
        Me.pnlAdding.Name = "pnlAdding"
        Me.pnlAdding.Size = New System.Drawing.Size(351, 183)
        Me.pnlAdding.TabIndex = 28
        Me.pnlAdding.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 98.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.XpCaption1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnOk, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Label1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Label2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtName, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cboType, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(351, 183)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'XpCaption1
        '
        Me.XpCaption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.TableLayoutPanel2.SetColumnSpan(Me.XpCaption1, 3)
        Me.XpCaption1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpCaption1.Location = New System.Drawing.Point(1, 1)
        Me.XpCaption1.Margin = New System.Windows.Forms.Padding(1)
        Me.XpCaption1.Name = "XpCaption1"
        Me.XpCaption1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.XpCaption1.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.XpCaption1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpCaption1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Glass
        Me.XpCaption1.Parameters.FocusColors.BackColors = Nothing
        Me.XpCaption1.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))}
        Me.XpCaption1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.XpCaption1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.XpCaption1.Parameters.UseCompatibletextRendering = True
        Me.XpCaption1.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.XpCaption1.Size = New System.Drawing.Size(349, 23)
        Me.XpCaption1.TabIndex = 32
        Me.XpCaption1.Text = "Add Code"
        Me.XpCaption1.WaterMarkText = Nothing
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Black
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Location = New System.Drawing.Point(160, 154)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnOk.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnOk.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.btnOk.Parameters.FocusColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnOk.Parameters.UseCompatibletextRendering = True
        Me.btnOk.Parameters.UseMouseDownEffect = True
        Me.btnOk.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.btnOk.Size = New System.Drawing.Size(92, 28)
        Me.btnOk.TabIndex = 27
        Me.btnOk.Text = "Ok"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Black
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Location = New System.Drawing.Point(254, 154)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.Report
        Me.btnCancel.Size = New System.Drawing.Size(96, 28)
        Me.btnCancel.TabIndex = 26
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CodeBs
        '
        Me.CodeBs.DataSource = GetType(Dramelio.Catalog.Station.CodeItem)
        '
        'cboType
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cboType, 2)
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CodeBs, "Type", True))
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(162, 56)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(121, 21)
        Me.cboType.TabIndex = 31
        '
        'txtName
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtName, 2)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CodeBs, "Code", True))
        Me.txtName.FocussedColor = System.Drawing.Color.Transparent
        Me.txtName.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.KeyboardFormTitle = Nothing
        Me.txtName.Location = New System.Drawing.Point(162, 28)
        Me.txtName.Name = "txtName"
        Me.txtName.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtName.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.Numeric = False
        Me.txtName.OpenKeybaordOnFocus = True
        Me.txtName.Size = New System.Drawing.Size(121, 20)
        Me.txtName.TabIndex = 30
        Me.txtName.Text = "0"
        Me.txtName.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtName.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'gvCodeList
        '
        Me.gvCodeList.AllowUserToAddRows = False
        Me.gvCodeList.AllowUserToDeleteRows = False
        Me.gvCodeList.AllowUserToResizeColumns = False
        Me.gvCodeList.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCodeList.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvCodeList.AutoGenerateColumns = False
        Me.gvCodeList.BackgroundColor = System.Drawing.Color.White
        Me.gvCodeList.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvCodeList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gvCodeList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.gvCodeList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvCodeList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodeDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvCodeList, 3)
        Me.gvCodeList.DataSource = Me.CodeListBs
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvCodeList.DefaultCellStyle = DataGridViewCellStyle3
        Me.gvCodeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCodeList.Location = New System.Drawing.Point(1, 26)
        Me.gvCodeList.Margin = New System.Windows.Forms.Padding(1)
        Me.gvCodeList.MultiSelect = False
        Me.gvCodeList.Name = "gvCodeList"
        Me.gvCodeList.PrintingHeader = Nothing
        Me.gvCodeList.ReadOnly = True
        Me.gvCodeList.RowHeadersVisible = False
        Me.gvCodeList.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvCodeList.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Yellow
        Me.gvCodeList.RowTemplate.Height = 28
        Me.gvCodeList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCodeList.Size = New System.Drawing.Size(414, 187)
        Me.gvCodeList.TabIndex = 24
        Me.gvCodeList.ThemeObjectKey = Nothing
        '
        'CodeDataGridViewTextBoxColumn
        '
        Me.CodeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CodeDataGridViewTextBoxColumn.DataPropertyName = "Code"
        Me.CodeDataGridViewTextBoxColumn.HeaderText = "Code"
        Me.CodeDataGridViewTextBoxColumn.Name = "CodeDataGridViewTextBoxColumn"
        Me.CodeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PrinterCodeListBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlAdding)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "PrinterCodeListBlk"
        Me.Size = New System.Drawing.Size(416, 244)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.CodeListBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlAdding.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.CodeBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvCodeList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvCodeList As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents btnAdd As Dramelio.Controls.gButton
    Friend WithEvents btnRemove As Dramelio.Controls.gButton
    Friend WithEvents pnlAdding As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOk As Dramelio.Controls.gButton
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents txtName As Dramelio.POS.UI.POSTextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents CodeListBs As System.Windows.Forms.BindingSource
    Public WithEvents CodeBs As System.Windows.Forms.BindingSource
    Friend WithEvents lblTitle As Dramelio.Controls.gLabel
    Friend WithEvents XpCaption1 As Dramelio.Controls.gLabel
    Friend WithEvents btnTestCode As Dramelio.Controls.gButton

End Class
