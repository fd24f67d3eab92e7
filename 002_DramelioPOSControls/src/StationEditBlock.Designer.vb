<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StationEditBlock
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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
        Me.components = New System.ComponentModel.Container()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSelFont = New Dramelio.POS.UI.POSButton()
        Me.cboTemps = New System.Windows.Forms.ComboBox()
        Me.txtFeedNo = New Dramelio.POS.UI.POSTextBox()
        Me.StationBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtLineWidth = New Dramelio.POS.UI.POSTextBox()
        Me.cboPrinters = New System.Windows.Forms.ComboBox()
        Me.txtName = New Dramelio.POS.UI.POSTextBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.CDSCutCodeList = New Dramelio.POS.Controls.PrinterCodeListBlk()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnExport = New Dramelio.POS.UI.POSButton()
        Me.btnTestDrawer = New Dramelio.POS.UI.POSButton()
        Me.btnTestPrint = New Dramelio.POS.UI.POSButton()
        Me.btnAddNewItem = New Dramelio.POS.UI.POSButton()
        Me.btnAddItem = New Dramelio.POS.UI.POSButton()
        Me.cboCodeType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ItemsBs = New System.Windows.Forms.BindingSource(Me.components)
        Me.StationItemsBS = New System.Windows.Forms.BindingSource(Me.components)
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.StationBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ItemsBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StationItemsBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(3, 5)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(42, 14)
        Label1.TabIndex = 0
        Label1.Text = "Name:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 55)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(76, 14)
        Label2.TabIndex = 2
        Label2.Text = "Printer Path:"
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(3, 30)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(39, 14)
        Label3.TabIndex = 3
        Label3.Text = "Type:"
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(3, 80)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(68, 14)
        Label4.TabIndex = 26
        Label4.Text = "Templates:"
        '
        'Label7
        '
        Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(327, 5)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(93, 14)
        Label7.TabIndex = 16
        Label7.Text = "Code Type List:"
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(3, 100)
        Label8.Name = "Label8"
        Label8.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Label8.Size = New System.Drawing.Size(101, 20)
        Label8.TabIndex = 21
        Label8.Text = "Lines After Feed:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 125)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Line Width:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelFont, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cboTemps, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFeedNo, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLineWidth, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboPrinters, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.CDSCutCodeList, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Label8, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Label7, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCodeType, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(699, 301)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnSelFont
        '
        Me.btnSelFont.BackColor = System.Drawing.Color.Black
        Me.btnSelFont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSelFont.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnSelFont.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnSelFont.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnSelFont.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnSelFont.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnSelFont.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSelFont.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnSelFont.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnSelFont.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnSelFont.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSelFont.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSelFont.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSelFont.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelFont.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSelFont.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelFont.Focusable = True
        Me.btnSelFont.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelFont.ForeColor = System.Drawing.Color.White
        Me.btnSelFont.Location = New System.Drawing.Point(131, 153)
        Me.btnSelFont.Margin = New System.Windows.Forms.Padding(3)
        Me.btnSelFont.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSelFont.Name = "btnSelFont"
        Me.btnSelFont.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSelFont.Size = New System.Drawing.Size(190, 26)
        Me.btnSelFont.TabIndex = 29
        Me.btnSelFont.Text = "Select Font"
        '
        'cboTemps
        '
        Me.cboTemps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboTemps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTemps.FormattingEnabled = True
        Me.cboTemps.Items.AddRange(New Object() {"Loading..."})
        Me.cboTemps.Location = New System.Drawing.Point(131, 78)
        Me.cboTemps.Name = "cboTemps"
        Me.cboTemps.Size = New System.Drawing.Size(190, 22)
        Me.cboTemps.TabIndex = 27
        '
        'txtFeedNo
        '
        Me.txtFeedNo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.StationBS, "ExtrFeedLines", True))
        Me.txtFeedNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFeedNo.FocussedColor = System.Drawing.Color.Transparent
        Me.txtFeedNo.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtFeedNo.KeyboardFormTitle = Nothing
        Me.txtFeedNo.Location = New System.Drawing.Point(131, 103)
        Me.txtFeedNo.Name = "txtFeedNo"
        Me.txtFeedNo.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtFeedNo.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtFeedNo.Numeric = True
        Me.txtFeedNo.OpenKeybaordOnFocus = True
        Me.txtFeedNo.Size = New System.Drawing.Size(190, 22)
        Me.txtFeedNo.TabIndex = 22
        Me.txtFeedNo.Text = "0"
        Me.txtFeedNo.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtFeedNo.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFeedNo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'StationBS
        '
        Me.StationBS.DataSource = GetType(Dramelio.Catalog.Station)
        '
        'txtLineWidth
        '
        Me.txtLineWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.StationBS, "LineWidth", True))
        Me.txtLineWidth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLineWidth.FocussedColor = System.Drawing.Color.Transparent
        Me.txtLineWidth.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtLineWidth.KeyboardFormTitle = Nothing
        Me.txtLineWidth.Location = New System.Drawing.Point(131, 128)
        Me.txtLineWidth.Name = "txtLineWidth"
        Me.txtLineWidth.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtLineWidth.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtLineWidth.Numeric = True
        Me.txtLineWidth.OpenKeybaordOnFocus = True
        Me.txtLineWidth.Size = New System.Drawing.Size(190, 22)
        Me.txtLineWidth.TabIndex = 22
        Me.txtLineWidth.Text = "0"
        Me.txtLineWidth.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtLineWidth.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtLineWidth.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboPrinters
        '
        Me.cboPrinters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPrinters.FormattingEnabled = True
        Me.cboPrinters.Location = New System.Drawing.Point(131, 53)
        Me.cboPrinters.Name = "cboPrinters"
        Me.cboPrinters.Size = New System.Drawing.Size(190, 22)
        Me.cboPrinters.TabIndex = 12
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.StationBS, "StationName", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocussedColor = System.Drawing.Color.Transparent
        Me.txtName.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.KeyboardFormTitle = Nothing
        Me.txtName.Location = New System.Drawing.Point(131, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtName.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.OpenKeybaordOnFocus = True
        Me.txtName.Size = New System.Drawing.Size(190, 22)
        Me.txtName.TabIndex = 4
        Me.txtName.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtName.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.StationBS, "Type", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(131, 28)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(190, 22)
        Me.cboType.TabIndex = 6
        '
        'CDSCutCodeList
        '
        Me.CDSCutCodeList.Caption = "Cut Code List"
        Me.CDSCutCodeList.Codes = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.CDSCutCodeList, 2)
        Me.CDSCutCodeList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CDSCutCodeList.Location = New System.Drawing.Point(325, 26)
        Me.CDSCutCodeList.Margin = New System.Windows.Forms.Padding(1)
        Me.CDSCutCodeList.Name = "CDSCutCodeList"
        Me.TableLayoutPanel1.SetRowSpan(Me.CDSCutCodeList, 7)
        Me.CDSCutCodeList.Size = New System.Drawing.Size(373, 187)
        Me.CDSCutCodeList.TabIndex = 23
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.btnExport)
        Me.Panel1.Controls.Add(Me.btnTestDrawer)
        Me.Panel1.Controls.Add(Me.btnTestPrint)
        Me.Panel1.Controls.Add(Me.btnAddNewItem)
        Me.Panel1.Controls.Add(Me.btnAddItem)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(131, 217)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 33)
        Me.Panel1.TabIndex = 11
        '
        'btnExport
        '
        Me.btnExport.BackColor = System.Drawing.Color.Black
        Me.btnExport.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExport.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnExport.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnExport.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnExport.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnExport.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnExport.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnExport.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnExport.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnExport.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnExport.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExport.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnExport.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExport.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnExport.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.Focusable = True
        Me.btnExport.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExport.ForeColor = System.Drawing.Color.White
        Me.btnExport.Location = New System.Drawing.Point(12, 0)
        Me.btnExport.Margin = New System.Windows.Forms.Padding(3)
        Me.btnExport.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Padding = New System.Windows.Forms.Padding(0)
        Me.btnExport.Size = New System.Drawing.Size(168, 33)
        Me.btnExport.TabIndex = 28
        Me.btnExport.Text = "Export Current Stations"
        Me.btnExport.Visible = False
        '
        'btnTestDrawer
        '
        Me.btnTestDrawer.BackColor = System.Drawing.Color.Black
        Me.btnTestDrawer.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTestDrawer.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnTestDrawer.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnTestDrawer.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnTestDrawer.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnTestDrawer.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnTestDrawer.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnTestDrawer.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnTestDrawer.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnTestDrawer.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnTestDrawer.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTestDrawer.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnTestDrawer.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestDrawer.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestDrawer.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnTestDrawer.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestDrawer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestDrawer.Focusable = True
        Me.btnTestDrawer.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestDrawer.ForeColor = System.Drawing.Color.White
        Me.btnTestDrawer.Location = New System.Drawing.Point(180, 0)
        Me.btnTestDrawer.Margin = New System.Windows.Forms.Padding(3)
        Me.btnTestDrawer.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnTestDrawer.Name = "btnTestDrawer"
        Me.btnTestDrawer.Padding = New System.Windows.Forms.Padding(0)
        Me.btnTestDrawer.Size = New System.Drawing.Size(80, 33)
        Me.btnTestDrawer.TabIndex = 12
        Me.btnTestDrawer.Text = "Test Drawer"
        '
        'btnTestPrint
        '
        Me.btnTestPrint.BackColor = System.Drawing.Color.Black
        Me.btnTestPrint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTestPrint.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnTestPrint.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnTestPrint.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnTestPrint.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnTestPrint.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnTestPrint.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnTestPrint.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnTestPrint.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnTestPrint.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnTestPrint.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTestPrint.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnTestPrint.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTestPrint.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestPrint.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnTestPrint.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTestPrint.Focusable = True
        Me.btnTestPrint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTestPrint.ForeColor = System.Drawing.Color.White
        Me.btnTestPrint.Location = New System.Drawing.Point(260, 0)
        Me.btnTestPrint.Margin = New System.Windows.Forms.Padding(3)
        Me.btnTestPrint.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnTestPrint.Name = "btnTestPrint"
        Me.btnTestPrint.Padding = New System.Windows.Forms.Padding(0)
        Me.btnTestPrint.Size = New System.Drawing.Size(101, 33)
        Me.btnTestPrint.TabIndex = 11
        Me.btnTestPrint.Text = "Test Print"
        '
        'btnAddNewItem
        '
        Me.btnAddNewItem.BackColor = System.Drawing.Color.Black
        Me.btnAddNewItem.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNewItem.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnAddNewItem.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnAddNewItem.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnAddNewItem.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnAddNewItem.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnAddNewItem.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddNewItem.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnAddNewItem.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnAddNewItem.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnAddNewItem.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddNewItem.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddNewItem.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNewItem.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewItem.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddNewItem.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNewItem.Focusable = True
        Me.btnAddNewItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewItem.ForeColor = System.Drawing.Color.White
        Me.btnAddNewItem.Location = New System.Drawing.Point(361, 0)
        Me.btnAddNewItem.Margin = New System.Windows.Forms.Padding(3)
        Me.btnAddNewItem.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNewItem.Name = "btnAddNewItem"
        Me.btnAddNewItem.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddNewItem.Size = New System.Drawing.Size(123, 33)
        Me.btnAddNewItem.TabIndex = 10
        Me.btnAddNewItem.Text = "Add New Item"
        Me.btnAddNewItem.Visible = False
        '
        'btnAddItem
        '
        Me.btnAddItem.BackColor = System.Drawing.Color.Black
        Me.btnAddItem.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddItem.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnAddItem.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnAddItem.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnAddItem.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnAddItem.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gradient
        Me.btnAddItem.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddItem.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnAddItem.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnAddItem.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnAddItem.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddItem.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddItem.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddItem.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddItem.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddItem.Focusable = True
        Me.btnAddItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddItem.ForeColor = System.Drawing.Color.White
        Me.btnAddItem.Location = New System.Drawing.Point(484, 0)
        Me.btnAddItem.Margin = New System.Windows.Forms.Padding(3)
        Me.btnAddItem.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddItem.Name = "btnAddItem"
        Me.btnAddItem.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddItem.Size = New System.Drawing.Size(81, 33)
        Me.btnAddItem.TabIndex = 9
        Me.btnAddItem.Text = "Add Item"
        Me.btnAddItem.Visible = False
        '
        'cboCodeType
        '
        Me.cboCodeType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCodeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodeType.FormattingEnabled = True
        Me.cboCodeType.Location = New System.Drawing.Point(432, 3)
        Me.cboCodeType.Name = "cboCodeType"
        Me.cboCodeType.Size = New System.Drawing.Size(264, 22)
        Me.cboCodeType.TabIndex = 25
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(36, 20)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Font:"
        '
        'ItemsBs
        '
        Me.ItemsBs.DataSource = GetType(Dramelio.Catalog.ItemsCollection)
        '
        'StationItemsBS
        '
        Me.StationItemsBS.DataSource = GetType(Dramelio.Catalog.StationItems)
        '
        'StationEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "StationEditBlock"
        Me.Size = New System.Drawing.Size(699, 301)
        Me.TitleText = "Station"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.StationBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ItemsBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StationItemsBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents txtName As Dramelio.POS.UI.POSTextBox
    Friend WithEvents StationBS As System.Windows.Forms.BindingSource
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents ItemsBs As System.Windows.Forms.BindingSource
    Friend WithEvents StationItemsBS As System.Windows.Forms.BindingSource
    Friend WithEvents btnAddItem As Dramelio.POS.UI.POSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAddNewItem As Dramelio.POS.UI.POSButton
    Friend WithEvents cboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents btnTestDrawer As Dramelio.POS.UI.POSButton
    Friend WithEvents btnTestPrint As Dramelio.POS.UI.POSButton
    Friend WithEvents txtFeedNo As Dramelio.POS.UI.POSTextBox
    Friend WithEvents txtLineWidth As Dramelio.POS.UI.POSTextBox
    Friend WithEvents CDSCutCodeList As Dramelio.POS.Controls.PrinterCodeListBlk
    Friend WithEvents cboCodeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboTemps As System.Windows.Forms.ComboBox
    Friend WithEvents btnExport As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSelFont As Dramelio.POS.UI.POSButton
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
