<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupWizard
    Inherits Dramelio.POS.UI.Forms.frmMaster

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupWizard))
        Dim TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
        Dim TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
        Dim PictureBox1 As System.Windows.Forms.PictureBox
        Dim PictureBox2 As System.Windows.Forms.PictureBox
        Dim PictureBox3 As System.Windows.Forms.PictureBox
        Dim PictureBox4 As System.Windows.Forms.PictureBox
        Dim PictureBox5 As System.Windows.Forms.PictureBox
        Dim PictureBox6 As System.Windows.Forms.PictureBox
        Dim PictureBox7 As System.Windows.Forms.PictureBox
        Dim PictureBox8 As System.Windows.Forms.PictureBox
        Dim PictureBox9 As System.Windows.Forms.PictureBox
        Dim PictureBox10 As System.Windows.Forms.PictureBox
        Dim PictureBox11 As System.Windows.Forms.PictureBox
        Dim PictureBox12 As System.Windows.Forms.PictureBox
        Dim PictureBox13 As System.Windows.Forms.PictureBox
        Dim XpCaption10 As Dramelio.Controls.gLabel
        Dim XpCaption11 As Dramelio.Controls.gLabel
        Dim XpCaption12 As Dramelio.Controls.gLabel
        Dim XpCaption13 As Dramelio.Controls.gLabel
        Dim XpCaption3 As Dramelio.Controls.gLabel
        Dim XpCaption1 As Dramelio.Controls.gLabel
        Dim XpCaption2 As Dramelio.Controls.gLabel
        Dim XpCaption4 As Dramelio.Controls.gLabel
        Dim XpCaption5 As Dramelio.Controls.gLabel
        Dim XpCaption6 As Dramelio.Controls.gLabel
        Dim XpCaption7 As Dramelio.Controls.gLabel
        Dim XpCaption8 As Dramelio.Controls.gLabel
        Dim XpCaption9 As Dramelio.Controls.gLabel
        Me.btnBack = New Dramelio.POS.UI.POSAdminButton()
        Me.btnNext = New Dramelio.POS.UI.POSAdminButton()
        Me.tbWz = New System.Windows.Forms.TabControl()
        Me.tbDrawers = New System.Windows.Forms.TabPage()
        Me.selDrawers = New SelectorBLK()
        Me.tbSafeBoxes = New System.Windows.Forms.TabPage()
        Me.selSafeBoxes = New SelectorBLK()
        Me.tbEmps = New System.Windows.Forms.TabPage()
        Me.selEmps = New SelectorBLK()
        Me.tbTaxes = New System.Windows.Forms.TabPage()
        Me.tbTables = New System.Windows.Forms.TabPage()
        Me.TableLayout1 = New TableLayout()
        Me.tbCharges = New System.Windows.Forms.TabPage()
        Me.selCharges = New SelectorBLK()
        Me.tbVendors = New System.Windows.Forms.TabPage()
        Me.selVendors = New SelectorBLK()
        Me.tbBankAccount = New System.Windows.Forms.TabPage()
        Me.selBankAccs = New SelectorBLK()
        Me.tbWarehouses = New System.Windows.Forms.TabPage()
        Me.selWarehouses = New SelectorBLK()
        Me.tbEmpsRoles = New System.Windows.Forms.TabPage()
        Me.SelectorBLK1 = New SelectorBLK()
        Me.tbItems = New System.Windows.Forms.TabPage()
        Me.ItemsMenuBlock1 = New ItemsMenuBlock()
        Me.tbStationss = New System.Windows.Forms.TabPage()
        Me.SelectorBLK2 = New SelectorBLK()
        Me.tbMachine = New System.Windows.Forms.TabPage()
        Me.GaSettings1 = New GASettings()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        XpCaption3 = New Dramelio.Controls.gLabel()
        XpCaption1 = New Dramelio.Controls.gLabel()
        XpCaption2 = New Dramelio.Controls.gLabel()
        XpCaption4 = New Dramelio.Controls.gLabel()
        XpCaption5 = New Dramelio.Controls.gLabel()
        XpCaption6 = New Dramelio.Controls.gLabel()
        XpCaption7 = New Dramelio.Controls.gLabel()
        XpCaption8 = New Dramelio.Controls.gLabel()
        XpCaption9 = New Dramelio.Controls.gLabel()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox1 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox2 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox3 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox4 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox5 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox6 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox7 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox8 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        PictureBox9 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        XpCaption10 = New Dramelio.Controls.gLabel()
        PictureBox10 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        XpCaption11 = New Dramelio.Controls.gLabel()
        PictureBox11 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        XpCaption12 = New Dramelio.Controls.gLabel()
        PictureBox12 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        XpCaption13 = New Dramelio.Controls.gLabel()
        PictureBox13 = New System.Windows.Forms.PictureBox()
        TableLayoutPanel1.SuspendLayout()
        Me.tbWz.SuspendLayout()
        Me.tbDrawers.SuspendLayout()
        TableLayoutPanel2.SuspendLayout()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbSafeBoxes.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbEmps.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbTaxes.SuspendLayout()
        TableLayoutPanel5.SuspendLayout()
        CType(PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbTables.SuspendLayout()
        TableLayoutPanel6.SuspendLayout()
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbCharges.SuspendLayout()
        TableLayoutPanel7.SuspendLayout()
        CType(PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbVendors.SuspendLayout()
        TableLayoutPanel8.SuspendLayout()
        CType(PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbBankAccount.SuspendLayout()
        TableLayoutPanel9.SuspendLayout()
        CType(PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbWarehouses.SuspendLayout()
        TableLayoutPanel10.SuspendLayout()
        CType(PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbEmpsRoles.SuspendLayout()
        TableLayoutPanel11.SuspendLayout()
        CType(PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbItems.SuspendLayout()
        TableLayoutPanel12.SuspendLayout()
        CType(PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbStationss.SuspendLayout()
        TableLayoutPanel13.SuspendLayout()
        CType(PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbMachine.SuspendLayout()
        TableLayoutPanel14.SuspendLayout()
        CType(PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GaSettings1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpCaption1
        '
        XpCaption1.ForeColor = System.Drawing.Color.White
        XpCaption1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption2
        '
        XpCaption2.ForeColor = System.Drawing.Color.White
        XpCaption2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption3
        '
        XpCaption3.ForeColor = System.Drawing.Color.White
        XpCaption3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption4
        '
        XpCaption4.ForeColor = System.Drawing.Color.White
        XpCaption4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption5
        '
        XpCaption5.ForeColor = System.Drawing.Color.White
        XpCaption5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption6
        '
        XpCaption6.ForeColor = System.Drawing.Color.White
        XpCaption6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption7
        '
        XpCaption7.ForeColor = System.Drawing.Color.White
        XpCaption7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption8
        '
        XpCaption8.ForeColor = System.Drawing.Color.White
        XpCaption8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption9
        '
        XpCaption9.ForeColor = System.Drawing.Color.White
        XpCaption9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption7
        '
        XpCaption7.ForeColor = System.Drawing.Color.White
        XpCaption7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'XpCaption3
        '
        XpCaption3.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption3.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption3.Location = New System.Drawing.Point(169, 3)
        XpCaption3.Name = "XpCaption3"
        XpCaption3.Size = New System.Drawing.Size(782, 44)
        XpCaption3.TabIndex = 3
        XpCaption3.Text = "Setup Drawers"
        '
        'XpCaption1
        '
        XpCaption1.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption1.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption1.Location = New System.Drawing.Point(169, 3)
        XpCaption1.Name = "XpCaption1"
        XpCaption1.Size = New System.Drawing.Size(782, 44)
        XpCaption1.TabIndex = 3
        XpCaption1.Text = "Setup Safe Boxes"
        '
        'XpCaption2
        '
        XpCaption2.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption2.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption2.Location = New System.Drawing.Point(169, 3)
        XpCaption2.Name = "XpCaption2"
        XpCaption2.Size = New System.Drawing.Size(782, 44)
        XpCaption2.TabIndex = 3
        XpCaption2.Text = "Setup Employees"
        '
        'XpCaption4
        '
        XpCaption4.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption4.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption4.Location = New System.Drawing.Point(169, 3)
        XpCaption4.Name = "XpCaption4"
        XpCaption4.Size = New System.Drawing.Size(782, 44)
        XpCaption4.TabIndex = 3
        XpCaption4.Text = "Setup Sales Taxes"
        '
        'XpCaption5
        '
        XpCaption5.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption5.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption5.Location = New System.Drawing.Point(169, 3)
        XpCaption5.Name = "XpCaption5"
        XpCaption5.Size = New System.Drawing.Size(782, 44)
        XpCaption5.TabIndex = 3
        XpCaption5.Text = "Setup Tables"
        '
        'XpCaption6
        '
        XpCaption6.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption6.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption6.Location = New System.Drawing.Point(169, 3)
        XpCaption6.Name = "XpCaption6"
        XpCaption6.Size = New System.Drawing.Size(782, 44)
        XpCaption6.TabIndex = 3
        XpCaption6.Text = "Setup Charges"
        '
        'XpCaption7
        '
        XpCaption7.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption7.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption7.Location = New System.Drawing.Point(169, 3)
        XpCaption7.Name = "XpCaption7"
        XpCaption7.Size = New System.Drawing.Size(782, 44)
        XpCaption7.TabIndex = 3
        XpCaption7.Text = "Setup Vendors"
        '
        'XpCaption8
        '
        XpCaption8.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption8.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption8.Location = New System.Drawing.Point(169, 3)
        XpCaption8.Name = "XpCaption8"
        XpCaption8.Size = New System.Drawing.Size(782, 44)
        XpCaption8.TabIndex = 3
        XpCaption8.Text = "Setup Bank Accounts"
        '
        'XpCaption9
        '
        XpCaption9.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption9.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption9.Location = New System.Drawing.Point(169, 3)
        XpCaption9.Name = "XpCaption9"
        XpCaption9.Size = New System.Drawing.Size(782, 44)
        XpCaption9.TabIndex = 3
        XpCaption9.Text = "Setup Warehouses"
        '
        'TableLayoutPanel1
        '
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        TableLayoutPanel1.Controls.Add(Me.btnBack, 0, 1)
        TableLayoutPanel1.Controls.Add(Me.btnNext, 1, 1)
        TableLayoutPanel1.Controls.Add(Me.tbWz, 0, 0)
        TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 2
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        TableLayoutPanel1.Size = New System.Drawing.Size(984, 504)
        TableLayoutPanel1.TabIndex = 0
        '
        'btnBack
        '
        Me.btnBack.AutoSize = True
        Me.btnBack.BackColor = System.Drawing.Color.AliceBlue
        Me.btnBack.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBack.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Image = CType(resources.GetObject("btnBack.Image"), System.Drawing.Image)
        Me.btnBack.Location = New System.Drawing.Point(700, 444)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(0)
        Me.btnBack.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(144, 60)
        Me.btnBack.TabIndex = 12
        Me.btnBack.Text = "Back"
        Me.btnBack.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.BackColor = System.Drawing.Color.AliceBlue
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.Image = CType(resources.GetObject("btnNext.Image"), System.Drawing.Image)
        Me.btnNext.Location = New System.Drawing.Point(844, 444)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNext.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(140, 60)
        Me.btnNext.TabIndex = 11
        Me.btnNext.Text = "Next"
        Me.btnNext.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tbWz
        '
        TableLayoutPanel1.SetColumnSpan(Me.tbWz, 2)
        Me.tbWz.Controls.Add(Me.tbDrawers)
        Me.tbWz.Controls.Add(Me.tbSafeBoxes)
        Me.tbWz.Controls.Add(Me.tbEmps)
        Me.tbWz.Controls.Add(Me.tbTaxes)
        Me.tbWz.Controls.Add(Me.tbTables)
        Me.tbWz.Controls.Add(Me.tbCharges)
        Me.tbWz.Controls.Add(Me.tbVendors)
        Me.tbWz.Controls.Add(Me.tbBankAccount)
        Me.tbWz.Controls.Add(Me.tbWarehouses)
        Me.tbWz.Controls.Add(Me.tbEmpsRoles)
        Me.tbWz.Controls.Add(Me.tbItems)
        Me.tbWz.Controls.Add(Me.tbStationss)
        Me.tbWz.Controls.Add(Me.tbMachine)
        Me.tbWz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbWz.ItemSize = New System.Drawing.Size(75, 15)
        Me.tbWz.Location = New System.Drawing.Point(2, 2)
        Me.tbWz.Margin = New System.Windows.Forms.Padding(2)
        Me.tbWz.Name = "tbWz"
        Me.tbWz.Padding = New System.Drawing.Point(5, 4)
        Me.tbWz.SelectedIndex = 0
        Me.tbWz.Size = New System.Drawing.Size(980, 440)
        Me.tbWz.TabIndex = 13
        '
        'tbDrawers
        '
        Me.tbDrawers.Controls.Add(TableLayoutPanel2)
        Me.tbDrawers.Location = New System.Drawing.Point(4, 19)
        Me.tbDrawers.Name = "tbDrawers"
        Me.tbDrawers.Padding = New System.Windows.Forms.Padding(3)
        Me.tbDrawers.Size = New System.Drawing.Size(972, 417)
        Me.tbDrawers.TabIndex = 0
        Me.tbDrawers.Text = "tbDrawers"
        Me.tbDrawers.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        TableLayoutPanel2.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel2.Controls.Add(XpCaption3, 1, 0)
        TableLayoutPanel2.Controls.Add(PictureBox1, 0, 0)
        TableLayoutPanel2.Controls.Add(Me.selDrawers, 1, 1)
        TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel2.RowCount = 2
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel2.TabIndex = 0
        '
        'PictureBox1
        '
        PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox1.Location = New System.Drawing.Point(1, 1)
        PictureBox1.Margin = New System.Windows.Forms.Padding(1)
        PictureBox1.Name = "PictureBox1"
        TableLayoutPanel2.SetRowSpan(PictureBox1, 2)
        PictureBox1.Size = New System.Drawing.Size(164, 409)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        '
        'selDrawers
        '
        Me.selDrawers.AdminMode = True
        Me.selDrawers.ButtonHeight = 40
        Me.selDrawers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selDrawers.ItemID = -1
        Me.selDrawers.Location = New System.Drawing.Point(169, 53)
        Me.selDrawers.Name = "selDrawers"
        Me.selDrawers.Size = New System.Drawing.Size(782, 355)
        Me.selDrawers.TabIndex = 4
        Me.selDrawers.Type = Dramelio.POS.UI.SelectionListType.Drawer
        '
        'tbSafeBoxes
        '
        Me.tbSafeBoxes.Controls.Add(TableLayoutPanel3)
        Me.tbSafeBoxes.Location = New System.Drawing.Point(4, 19)
        Me.tbSafeBoxes.Name = "tbSafeBoxes"
        Me.tbSafeBoxes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSafeBoxes.Size = New System.Drawing.Size(972, 417)
        Me.tbSafeBoxes.TabIndex = 1
        Me.tbSafeBoxes.Text = "tbSafeBoxes"
        Me.tbSafeBoxes.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel3.ColumnCount = 2
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel3.Controls.Add(Me.selSafeBoxes, 0, 1)
        TableLayoutPanel3.Controls.Add(XpCaption1, 1, 0)
        TableLayoutPanel3.Controls.Add(PictureBox2, 0, 0)
        TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel3.RowCount = 2
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel3.TabIndex = 1
        '
        'selSafeBoxes
        '
        Me.selSafeBoxes.AdminMode = True
        Me.selSafeBoxes.ButtonHeight = 40
        Me.selSafeBoxes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selSafeBoxes.ItemID = -1
        Me.selSafeBoxes.Location = New System.Drawing.Point(169, 53)
        Me.selSafeBoxes.Name = "selSafeBoxes"
        Me.selSafeBoxes.Size = New System.Drawing.Size(782, 355)
        Me.selSafeBoxes.TabIndex = 5
        Me.selSafeBoxes.Type = Dramelio.POS.UI.SelectionListType.SafeBox
        '
        'PictureBox2
        '
        PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox2.Location = New System.Drawing.Point(1, 1)
        PictureBox2.Margin = New System.Windows.Forms.Padding(1)
        PictureBox2.Name = "PictureBox2"
        TableLayoutPanel3.SetRowSpan(PictureBox2, 2)
        PictureBox2.Size = New System.Drawing.Size(164, 409)
        PictureBox2.TabIndex = 0
        PictureBox2.TabStop = False
        '
        'tbEmps
        '
        Me.tbEmps.Controls.Add(TableLayoutPanel4)
        Me.tbEmps.Location = New System.Drawing.Point(4, 19)
        Me.tbEmps.Name = "tbEmps"
        Me.tbEmps.Padding = New System.Windows.Forms.Padding(3)
        Me.tbEmps.Size = New System.Drawing.Size(972, 417)
        Me.tbEmps.TabIndex = 2
        Me.tbEmps.Text = "tbEmps"
        Me.tbEmps.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        TableLayoutPanel4.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel4.Controls.Add(Me.selEmps, 0, 1)
        TableLayoutPanel4.Controls.Add(XpCaption2, 1, 0)
        TableLayoutPanel4.Controls.Add(PictureBox3, 0, 0)
        TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel4.RowCount = 2
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel4.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel4.TabIndex = 1
        '
        'selEmps
        '
        Me.selEmps.AdminMode = True
        Me.selEmps.ButtonHeight = 40
        Me.selEmps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selEmps.ItemID = -1
        Me.selEmps.Location = New System.Drawing.Point(169, 53)
        Me.selEmps.Name = "selEmps"
        Me.selEmps.Size = New System.Drawing.Size(782, 355)
        Me.selEmps.TabIndex = 5
        Me.selEmps.Type = Dramelio.POS.UI.SelectionListType.Employee
        '
        'PictureBox3
        '
        PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox3.Location = New System.Drawing.Point(1, 1)
        PictureBox3.Margin = New System.Windows.Forms.Padding(1)
        PictureBox3.Name = "PictureBox3"
        TableLayoutPanel4.SetRowSpan(PictureBox3, 2)
        PictureBox3.Size = New System.Drawing.Size(164, 409)
        PictureBox3.TabIndex = 0
        PictureBox3.TabStop = False
        '
        'tbTaxes
        '
        Me.tbTaxes.Controls.Add(TableLayoutPanel5)
        Me.tbTaxes.Location = New System.Drawing.Point(4, 19)
        Me.tbTaxes.Name = "tbTaxes"
        Me.tbTaxes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTaxes.Size = New System.Drawing.Size(972, 417)
        Me.tbTaxes.TabIndex = 3
        Me.tbTaxes.Text = "tbTaxes"
        Me.tbTaxes.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        TableLayoutPanel5.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel5.ColumnCount = 2
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel5.Controls.Add(XpCaption4, 1, 0)
        TableLayoutPanel5.Controls.Add(PictureBox4, 0, 0)
        TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel5.RowCount = 2
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel5.TabIndex = 2
        '
        'PictureBox4
        '
        PictureBox4.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox4.Location = New System.Drawing.Point(1, 1)
        PictureBox4.Margin = New System.Windows.Forms.Padding(1)
        PictureBox4.Name = "PictureBox4"
        TableLayoutPanel5.SetRowSpan(PictureBox4, 2)
        PictureBox4.Size = New System.Drawing.Size(164, 409)
        PictureBox4.TabIndex = 0
        PictureBox4.TabStop = False
        '
        'tbTables
        '
        Me.tbTables.Controls.Add(TableLayoutPanel6)
        Me.tbTables.Location = New System.Drawing.Point(4, 19)
        Me.tbTables.Name = "tbTables"
        Me.tbTables.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTables.Size = New System.Drawing.Size(972, 417)
        Me.tbTables.TabIndex = 4
        Me.tbTables.Text = "tbTables"
        Me.tbTables.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        TableLayoutPanel6.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel6.ColumnCount = 2
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel6.Controls.Add(XpCaption5, 1, 0)
        TableLayoutPanel6.Controls.Add(PictureBox5, 0, 0)
        TableLayoutPanel6.Controls.Add(Me.TableLayout1, 1, 1)
        TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel6.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel6.Name = "TableLayoutPanel6"
        TableLayoutPanel6.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel6.RowCount = 2
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel6.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel6.TabIndex = 3
        '
        'PictureBox5
        '
        PictureBox5.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox5.Location = New System.Drawing.Point(1, 1)
        PictureBox5.Margin = New System.Windows.Forms.Padding(1)
        PictureBox5.Name = "PictureBox5"
        TableLayoutPanel6.SetRowSpan(PictureBox5, 2)
        PictureBox5.Size = New System.Drawing.Size(164, 409)
        PictureBox5.TabIndex = 0
        PictureBox5.TabStop = False
        '
        'TableLayout1
        '
        Me.TableLayout1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TableLayout1.dirty = False
        Me.TableLayout1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayout1.Location = New System.Drawing.Point(170, 53)
        Me.TableLayout1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayout1.Mode = LayoutMode.Admin
        Me.TableLayout1.Name = "TableLayout1"
        Me.TableLayout1.SelectedTableID = -1
        Me.TableLayout1.ShowDelete = False
        Me.TableLayout1.ShowSaveClose = True
        Me.TableLayout1.ShowSaveNew = True
        Me.TableLayout1.Size = New System.Drawing.Size(780, 355)
        Me.TableLayout1.TabIndex = 4
        '
        'tbCharges
        '
        Me.tbCharges.Controls.Add(TableLayoutPanel7)
        Me.tbCharges.Location = New System.Drawing.Point(4, 19)
        Me.tbCharges.Name = "tbCharges"
        Me.tbCharges.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCharges.Size = New System.Drawing.Size(972, 417)
        Me.tbCharges.TabIndex = 5
        Me.tbCharges.Text = "tbCharges"
        Me.tbCharges.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        TableLayoutPanel7.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel7.ColumnCount = 2
        TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel7.Controls.Add(Me.selCharges, 0, 1)
        TableLayoutPanel7.Controls.Add(XpCaption6, 1, 0)
        TableLayoutPanel7.Controls.Add(PictureBox6, 0, 0)
        TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel7.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel7.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel7.Name = "TableLayoutPanel7"
        TableLayoutPanel7.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel7.RowCount = 2
        TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel7.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel7.TabIndex = 4
        '
        'selCharges
        '
        Me.selCharges.AdminMode = False
        Me.selCharges.ButtonHeight = 40
        Me.selCharges.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selCharges.ItemID = -1
        Me.selCharges.Location = New System.Drawing.Point(169, 53)
        Me.selCharges.Name = "selCharges"
        Me.selCharges.Size = New System.Drawing.Size(782, 355)
        Me.selCharges.TabIndex = 5
        Me.selCharges.Type = Dramelio.POS.UI.SelectionListType.Drawer
        '
        'PictureBox6
        '
        PictureBox6.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox6.Location = New System.Drawing.Point(1, 1)
        PictureBox6.Margin = New System.Windows.Forms.Padding(1)
        PictureBox6.Name = "PictureBox6"
        TableLayoutPanel7.SetRowSpan(PictureBox6, 2)
        PictureBox6.Size = New System.Drawing.Size(164, 409)
        PictureBox6.TabIndex = 0
        PictureBox6.TabStop = False
        '
        'tbVendors
        '
        Me.tbVendors.Controls.Add(TableLayoutPanel8)
        Me.tbVendors.Location = New System.Drawing.Point(4, 19)
        Me.tbVendors.Name = "tbVendors"
        Me.tbVendors.Padding = New System.Windows.Forms.Padding(3)
        Me.tbVendors.Size = New System.Drawing.Size(972, 417)
        Me.tbVendors.TabIndex = 6
        Me.tbVendors.Text = "tbVendors"
        Me.tbVendors.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        TableLayoutPanel8.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel8.ColumnCount = 2
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel8.Controls.Add(Me.selVendors, 0, 1)
        TableLayoutPanel8.Controls.Add(XpCaption7, 1, 0)
        TableLayoutPanel8.Controls.Add(PictureBox7, 0, 0)
        TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel8.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel8.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel8.Name = "TableLayoutPanel8"
        TableLayoutPanel8.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel8.RowCount = 2
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel8.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel8.TabIndex = 5
        '
        'selVendors
        '
        Me.selVendors.AdminMode = True
        Me.selVendors.ButtonHeight = 40
        Me.selVendors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selVendors.ItemID = -1
        Me.selVendors.Location = New System.Drawing.Point(169, 53)
        Me.selVendors.Name = "selVendors"
        Me.selVendors.Size = New System.Drawing.Size(782, 355)
        Me.selVendors.TabIndex = 5
        Me.selVendors.Type = Dramelio.POS.UI.SelectionListType.Vendor
        '
        'PictureBox7
        '
        PictureBox7.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox7.Location = New System.Drawing.Point(1, 1)
        PictureBox7.Margin = New System.Windows.Forms.Padding(1)
        PictureBox7.Name = "PictureBox7"
        TableLayoutPanel8.SetRowSpan(PictureBox7, 2)
        PictureBox7.Size = New System.Drawing.Size(164, 409)
        PictureBox7.TabIndex = 0
        PictureBox7.TabStop = False
        '
        'tbBankAccount
        '
        Me.tbBankAccount.Controls.Add(TableLayoutPanel9)
        Me.tbBankAccount.Location = New System.Drawing.Point(4, 19)
        Me.tbBankAccount.Name = "tbBankAccount"
        Me.tbBankAccount.Padding = New System.Windows.Forms.Padding(3)
        Me.tbBankAccount.Size = New System.Drawing.Size(972, 417)
        Me.tbBankAccount.TabIndex = 7
        Me.tbBankAccount.Text = "tbBankAccount"
        Me.tbBankAccount.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel9
        '
        TableLayoutPanel9.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel9.ColumnCount = 2
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel9.Controls.Add(Me.selBankAccs, 0, 1)
        TableLayoutPanel9.Controls.Add(XpCaption8, 1, 0)
        TableLayoutPanel9.Controls.Add(PictureBox8, 0, 0)
        TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel9.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel9.Name = "TableLayoutPanel9"
        TableLayoutPanel9.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel9.RowCount = 2
        TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel9.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel9.TabIndex = 6
        '
        'selBankAccs
        '
        Me.selBankAccs.AdminMode = True
        Me.selBankAccs.ButtonHeight = 40
        Me.selBankAccs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selBankAccs.ItemID = -1
        Me.selBankAccs.Location = New System.Drawing.Point(169, 53)
        Me.selBankAccs.Name = "selBankAccs"
        Me.selBankAccs.Size = New System.Drawing.Size(782, 355)
        Me.selBankAccs.TabIndex = 5
        Me.selBankAccs.Type = Dramelio.POS.UI.SelectionListType.BankAccounts
        '
        'PictureBox8
        '
        PictureBox8.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox8.Location = New System.Drawing.Point(1, 1)
        PictureBox8.Margin = New System.Windows.Forms.Padding(1)
        PictureBox8.Name = "PictureBox8"
        TableLayoutPanel9.SetRowSpan(PictureBox8, 2)
        PictureBox8.Size = New System.Drawing.Size(164, 409)
        PictureBox8.TabIndex = 0
        PictureBox8.TabStop = False
        '
        'tbWarehouses
        '
        Me.tbWarehouses.Controls.Add(TableLayoutPanel10)
        Me.tbWarehouses.Location = New System.Drawing.Point(4, 19)
        Me.tbWarehouses.Name = "tbWarehouses"
        Me.tbWarehouses.Padding = New System.Windows.Forms.Padding(3)
        Me.tbWarehouses.Size = New System.Drawing.Size(972, 417)
        Me.tbWarehouses.TabIndex = 8
        Me.tbWarehouses.Text = "tbWarehouses"
        Me.tbWarehouses.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        TableLayoutPanel10.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel10.ColumnCount = 2
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel10.Controls.Add(Me.selWarehouses, 0, 1)
        TableLayoutPanel10.Controls.Add(XpCaption9, 1, 0)
        TableLayoutPanel10.Controls.Add(PictureBox9, 0, 0)
        TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel10.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel10.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel10.Name = "TableLayoutPanel10"
        TableLayoutPanel10.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel10.RowCount = 2
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel10.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel10.TabIndex = 6
        '
        'selWarehouses
        '
        Me.selWarehouses.AdminMode = True
        Me.selWarehouses.ButtonHeight = 40
        Me.selWarehouses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selWarehouses.ItemID = -1
        Me.selWarehouses.Location = New System.Drawing.Point(169, 53)
        Me.selWarehouses.Name = "selWarehouses"
        Me.selWarehouses.Size = New System.Drawing.Size(782, 355)
        Me.selWarehouses.TabIndex = 5
        Me.selWarehouses.Type = Dramelio.POS.UI.SelectionListType.WareHouse
        '
        'PictureBox9
        '
        PictureBox9.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox9.Location = New System.Drawing.Point(1, 1)
        PictureBox9.Margin = New System.Windows.Forms.Padding(1)
        PictureBox9.Name = "PictureBox9"
        TableLayoutPanel10.SetRowSpan(PictureBox9, 2)
        PictureBox9.Size = New System.Drawing.Size(164, 409)
        PictureBox9.TabIndex = 0
        PictureBox9.TabStop = False
        '
        'tbEmpsRoles
        '
        Me.tbEmpsRoles.Controls.Add(TableLayoutPanel11)
        Me.tbEmpsRoles.Location = New System.Drawing.Point(4, 19)
        Me.tbEmpsRoles.Name = "tbEmpsRoles"
        Me.tbEmpsRoles.Padding = New System.Windows.Forms.Padding(3)
        Me.tbEmpsRoles.Size = New System.Drawing.Size(972, 417)
        Me.tbEmpsRoles.TabIndex = 9
        Me.tbEmpsRoles.Text = "tbEmpsRoles"
        Me.tbEmpsRoles.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        TableLayoutPanel11.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel11.ColumnCount = 2
        TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel11.Controls.Add(Me.SelectorBLK1, 0, 1)
        TableLayoutPanel11.Controls.Add(XpCaption10, 1, 0)
        TableLayoutPanel11.Controls.Add(PictureBox10, 0, 0)
        TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel11.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel11.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel11.Name = "TableLayoutPanel11"
        TableLayoutPanel11.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel11.RowCount = 2
        TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel11.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel11.TabIndex = 2
        '
        'SelectorBLK1
        '
        Me.SelectorBLK1.AdminMode = True
        Me.SelectorBLK1.ButtonHeight = 40
        Me.SelectorBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK1.ItemID = -1
        Me.SelectorBLK1.Location = New System.Drawing.Point(169, 53)
        Me.SelectorBLK1.Name = "SelectorBLK1"
        Me.SelectorBLK1.Size = New System.Drawing.Size(782, 355)
        Me.SelectorBLK1.TabIndex = 5
        Me.SelectorBLK1.Type = Dramelio.POS.UI.SelectionListType.EmployeeRoles
        '
        'XpCaption10
        '
        XpCaption10.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption10.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption10.Location = New System.Drawing.Point(169, 3)
        XpCaption10.Name = "XpCaption10"
        XpCaption10.Size = New System.Drawing.Size(782, 44)
        XpCaption10.TabIndex = 3
        XpCaption10.Text = "Setup Employees Roles"
        '
        'PictureBox10
        '
        PictureBox10.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox10.Location = New System.Drawing.Point(1, 1)
        PictureBox10.Margin = New System.Windows.Forms.Padding(1)
        PictureBox10.Name = "PictureBox10"
        TableLayoutPanel11.SetRowSpan(PictureBox10, 2)
        PictureBox10.Size = New System.Drawing.Size(164, 409)
        PictureBox10.TabIndex = 0
        PictureBox10.TabStop = False
        '
        'tbItems
        '
        Me.tbItems.Controls.Add(TableLayoutPanel12)
        Me.tbItems.Location = New System.Drawing.Point(4, 19)
        Me.tbItems.Name = "tbItems"
        Me.tbItems.Padding = New System.Windows.Forms.Padding(3)
        Me.tbItems.Size = New System.Drawing.Size(972, 417)
        Me.tbItems.TabIndex = 10
        Me.tbItems.Text = "Items"
        Me.tbItems.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        TableLayoutPanel12.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel12.ColumnCount = 2
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel12.Controls.Add(XpCaption11, 1, 0)
        TableLayoutPanel12.Controls.Add(PictureBox11, 0, 0)
        TableLayoutPanel12.Controls.Add(Me.ItemsMenuBlock1, 1, 1)
        TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel12.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel12.Name = "TableLayoutPanel12"
        TableLayoutPanel12.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel12.RowCount = 2
        TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel12.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel12.TabIndex = 1
        '
        'XpCaption11
        '
        XpCaption11.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption11.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption11.Location = New System.Drawing.Point(169, 3)
        XpCaption11.Name = "XpCaption11"
        XpCaption11.Size = New System.Drawing.Size(782, 44)
        XpCaption11.TabIndex = 3
        XpCaption11.Text = "Setup Items And Categories"
        '
        'PictureBox11
        '
        PictureBox11.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox11.Location = New System.Drawing.Point(1, 1)
        PictureBox11.Margin = New System.Windows.Forms.Padding(1)
        PictureBox11.Name = "PictureBox11"
        TableLayoutPanel12.SetRowSpan(PictureBox11, 2)
        PictureBox11.Size = New System.Drawing.Size(164, 409)
        PictureBox11.TabIndex = 0
        PictureBox11.TabStop = False
        '
        'ItemsMenuBlock1
        '
        Me.ItemsMenuBlock1.BackColor = System.Drawing.Color.SlateGray
        Me.ItemsMenuBlock1.dirty = False
        Me.ItemsMenuBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemsMenuBlock1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemsMenuBlock1.Location = New System.Drawing.Point(170, 53)
        Me.ItemsMenuBlock1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ItemsMenuBlock1.Mode = LayoutMode.Save
        Me.ItemsMenuBlock1.Name = "ItemsMenuBlock1"
        Me.ItemsMenuBlock1.ShowDelete = False
        Me.ItemsMenuBlock1.ShowNumBar = False
        Me.ItemsMenuBlock1.ShowSaveClose = True
        Me.ItemsMenuBlock1.ShowSaveNew = True
        Me.ItemsMenuBlock1.Size = New System.Drawing.Size(780, 355)
        Me.ItemsMenuBlock1.SpecialItemText = "Add Category"
        Me.ItemsMenuBlock1.TabIndex = 4
        '
        'tbStationss
        '
        Me.tbStationss.Controls.Add(TableLayoutPanel13)
        Me.tbStationss.Location = New System.Drawing.Point(4, 19)
        Me.tbStationss.Name = "tbStationss"
        Me.tbStationss.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStationss.Size = New System.Drawing.Size(972, 417)
        Me.tbStationss.TabIndex = 11
        Me.tbStationss.Text = "tbStationss"
        Me.tbStationss.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        TableLayoutPanel13.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel13.ColumnCount = 2
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel13.Controls.Add(Me.SelectorBLK2, 0, 1)
        TableLayoutPanel13.Controls.Add(XpCaption12, 1, 0)
        TableLayoutPanel13.Controls.Add(PictureBox12, 0, 0)
        TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel13.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel13.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel13.Name = "TableLayoutPanel13"
        TableLayoutPanel13.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel13.RowCount = 2
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel13.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel13.TabIndex = 6
        '
        'SelectorBLK2
        '
        Me.SelectorBLK2.AdminMode = True
        Me.SelectorBLK2.ButtonHeight = 40
        Me.SelectorBLK2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK2.ItemID = -1
        Me.SelectorBLK2.Location = New System.Drawing.Point(169, 53)
        Me.SelectorBLK2.Name = "SelectorBLK2"
        Me.SelectorBLK2.Size = New System.Drawing.Size(782, 355)
        Me.SelectorBLK2.TabIndex = 5
        Me.SelectorBLK2.Type = Dramelio.POS.UI.SelectionListType.StationsPrinters
        '
        'XpCaption12
        '
        XpCaption12.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption12.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption12.Location = New System.Drawing.Point(169, 3)
        XpCaption12.Name = "XpCaption12"
        XpCaption12.Size = New System.Drawing.Size(782, 44)
        XpCaption12.TabIndex = 3
        XpCaption12.Text = "Setup Stations"
        '
        'PictureBox12
        '
        PictureBox12.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox12.Location = New System.Drawing.Point(1, 1)
        PictureBox12.Margin = New System.Windows.Forms.Padding(1)
        PictureBox12.Name = "PictureBox12"
        TableLayoutPanel13.SetRowSpan(PictureBox12, 2)
        PictureBox12.Size = New System.Drawing.Size(164, 409)
        PictureBox12.TabIndex = 0
        PictureBox12.TabStop = False
        '
        'tbMachine
        '
        Me.tbMachine.Controls.Add(TableLayoutPanel14)
        Me.tbMachine.Location = New System.Drawing.Point(4, 19)
        Me.tbMachine.Name = "tbMachine"
        Me.tbMachine.Padding = New System.Windows.Forms.Padding(3)
        Me.tbMachine.Size = New System.Drawing.Size(972, 417)
        Me.tbMachine.TabIndex = 12
        Me.tbMachine.Text = "tbMachine"
        Me.tbMachine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel14
        '
        TableLayoutPanel14.BackColor = System.Drawing.Color.Lavender
        TableLayoutPanel14.ColumnCount = 2
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.47968!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 82.52032!))
        TableLayoutPanel14.Controls.Add(XpCaption13, 1, 0)
        TableLayoutPanel14.Controls.Add(PictureBox13, 0, 0)
        TableLayoutPanel14.Controls.Add(Me.GaSettings1, 1, 1)
        TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel14.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel14.Margin = New System.Windows.Forms.Padding(3, 3, 1, 3)
        TableLayoutPanel14.Name = "TableLayoutPanel14"
        TableLayoutPanel14.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
        TableLayoutPanel14.RowCount = 2
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel14.Size = New System.Drawing.Size(966, 411)
        TableLayoutPanel14.TabIndex = 6
        '
        'XpCaption13
        '
        XpCaption13.Dock = System.Windows.Forms.DockStyle.Fill
        XpCaption13.Font = New System.Drawing.Font("Arial", 17.0!, System.Drawing.FontStyle.Bold)
        XpCaption13.Location = New System.Drawing.Point(169, 3)
        XpCaption13.Name = "XpCaption13"
        XpCaption13.Size = New System.Drawing.Size(782, 44)
        XpCaption13.TabIndex = 3
        XpCaption13.Text = "Setup Machine Settings"
        '
        'PictureBox13
        '
        PictureBox13.Dock = System.Windows.Forms.DockStyle.Fill
        PictureBox13.Location = New System.Drawing.Point(1, 1)
        PictureBox13.Margin = New System.Windows.Forms.Padding(1)
        PictureBox13.Name = "PictureBox13"
        TableLayoutPanel14.SetRowSpan(PictureBox13, 2)
        PictureBox13.Size = New System.Drawing.Size(164, 409)
        PictureBox13.TabIndex = 0
        PictureBox13.TabStop = False
        '
        'GaSettings1
        '
        Me.GaSettings1.AllowUserToAddRows = False
        Me.GaSettings1.AllowUserToDeleteRows = False
        Me.GaSettings1.AllowUserToResizeColumns = False
        Me.GaSettings1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaSettings1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GaSettings1.AutoGenerateColumns = False
        Me.GaSettings1.BackgroundColor = System.Drawing.Color.White
        Me.GaSettings1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaSettings1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaSettings1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GaSettings1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.GaSettings1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GaSettings1.ColumnHeadersVisible = False
        Me.GaSettings1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GaSettings1.DefaultCellStyle = DataGridViewCellStyle11
        Me.GaSettings1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaSettings1.EnableHeadersVisualStyles = False
        Me.GaSettings1.GridColor = System.Drawing.Color.LightCyan
        Me.GaSettings1.loadCharges = True
        Me.GaSettings1.loadMachineSettings = True
        Me.GaSettings1.loadPayment = False
        Me.GaSettings1.LoadQB = False
        Me.GaSettings1.Location = New System.Drawing.Point(172, 56)
        Me.GaSettings1.Margin = New System.Windows.Forms.Padding(6)
        Me.GaSettings1.MultiSelect = False
        Me.GaSettings1.Name = "GaSettings1"
        Me.GaSettings1.ReadOnly = True
        Me.GaSettings1.RowHeadersVisible = False
        Me.GaSettings1.RowTemplate.Height = 28
        Me.GaSettings1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaSettings1.Size = New System.Drawing.Size(776, 349)
        Me.GaSettings1.TabIndex = 7
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "theName"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.HeaderText = "theName"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 5
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn5.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "theValue2"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn6.HeaderText = "theValue2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theName"
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "theName"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 5
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn2.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "theValue2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn3.HeaderText = "theValue2"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 5
        '
        'frmSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(984, 504)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Name = "frmSetupWizard"
        Me.Text = "frmSetupWizard"
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        Me.tbWz.ResumeLayout(False)
        Me.tbDrawers.ResumeLayout(False)
        TableLayoutPanel2.ResumeLayout(False)
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbSafeBoxes.ResumeLayout(False)
        TableLayoutPanel3.ResumeLayout(False)
        CType(PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbEmps.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        CType(PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbTaxes.ResumeLayout(False)
        TableLayoutPanel5.ResumeLayout(False)
        CType(PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbTables.ResumeLayout(False)
        TableLayoutPanel6.ResumeLayout(False)
        CType(PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCharges.ResumeLayout(False)
        TableLayoutPanel7.ResumeLayout(False)
        CType(PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbVendors.ResumeLayout(False)
        TableLayoutPanel8.ResumeLayout(False)
        CType(PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbBankAccount.ResumeLayout(False)
        TableLayoutPanel9.ResumeLayout(False)
        CType(PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbWarehouses.ResumeLayout(False)
        TableLayoutPanel10.ResumeLayout(False)
        CType(PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbEmpsRoles.ResumeLayout(False)
        TableLayoutPanel11.ResumeLayout(False)
        CType(PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbItems.ResumeLayout(False)
        TableLayoutPanel12.ResumeLayout(False)
        CType(PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbStationss.ResumeLayout(False)
        TableLayoutPanel13.ResumeLayout(False)
        CType(PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbMachine.ResumeLayout(False)
        TableLayoutPanel14.ResumeLayout(False)
        CType(PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GaSettings1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBack As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents btnNext As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents tbWz As System.Windows.Forms.TabControl
    Friend WithEvents tbDrawers As System.Windows.Forms.TabPage
    Friend WithEvents tbSafeBoxes As System.Windows.Forms.TabPage
    Friend WithEvents tbEmps As System.Windows.Forms.TabPage
    Friend WithEvents tbTaxes As System.Windows.Forms.TabPage
    Friend WithEvents tbTables As System.Windows.Forms.TabPage
    Friend WithEvents tbCharges As System.Windows.Forms.TabPage
    Friend WithEvents tbVendors As System.Windows.Forms.TabPage
    Friend WithEvents selDrawers As SelectorBLK
    Friend WithEvents selSafeBoxes As SelectorBLK
    Friend WithEvents selEmps As SelectorBLK
    Friend WithEvents selCharges As SelectorBLK
    Friend WithEvents selVendors As SelectorBLK
    Friend WithEvents tbBankAccount As System.Windows.Forms.TabPage
    Friend WithEvents selBankAccs As SelectorBLK
    Friend WithEvents tbWarehouses As System.Windows.Forms.TabPage
    Friend WithEvents selWarehouses As SelectorBLK
    Friend WithEvents TableLayout1 As TableLayout
    Friend WithEvents tbEmpsRoles As System.Windows.Forms.TabPage
    Friend WithEvents SelectorBLK1 As SelectorBLK
    Friend WithEvents tbItems As System.Windows.Forms.TabPage
    Friend WithEvents ItemsMenuBlock1 As ItemsMenuBlock
    Friend WithEvents tbStationss As System.Windows.Forms.TabPage
    Friend WithEvents tbMachine As System.Windows.Forms.TabPage
    Friend WithEvents SelectorBLK2 As SelectorBLK
    Friend WithEvents GaSettings1 As GASettings
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
