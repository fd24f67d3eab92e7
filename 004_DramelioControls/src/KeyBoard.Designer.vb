Partial Class KeyBoard
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KeyBoard))
        Me.TBALL = New System.Windows.Forms.TableLayoutPanel()
        Me.tbRow5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnToggle = New Dramelio.Controls.KeyBoatdButton()
        Me.btnAlt = New Dramelio.Controls.KeyBoatdButton()
        Me.btnSpace = New Dramelio.Controls.KeyBoatdButton()
        Me.btnCtrl = New Dramelio.Controls.KeyBoatdButton()
        Me.tbRow4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnArrow = New Dramelio.Controls.KeyBoatdButton()
        Me.btnShift = New Dramelio.Controls.KeyBoatdButton()
        Me.btnZ = New Dramelio.Controls.KeyBoatdButton()
        Me.btnX = New Dramelio.Controls.KeyBoatdButton()
        Me.btnC = New Dramelio.Controls.KeyBoatdButton()
        Me.btnV = New Dramelio.Controls.KeyBoatdButton()
        Me.btnB = New Dramelio.Controls.KeyBoatdButton()
        Me.btnN = New Dramelio.Controls.KeyBoatdButton()
        Me.btnM = New Dramelio.Controls.KeyBoatdButton()
        Me.Button42 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button43 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button44 = New Dramelio.Controls.KeyBoatdButton()
        Me.tbRow3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEnter = New Dramelio.Controls.KeyBoatdButton()
        Me.btnH = New Dramelio.Controls.KeyBoatdButton()
        Me.btnJ = New Dramelio.Controls.KeyBoatdButton()
        Me.btnL = New Dramelio.Controls.KeyBoatdButton()
        Me.btnK = New Dramelio.Controls.KeyBoatdButton()
        Me.btnG = New Dramelio.Controls.KeyBoatdButton()
        Me.btnCaps = New Dramelio.Controls.KeyBoatdButton()
        Me.btnF = New Dramelio.Controls.KeyBoatdButton()
        Me.btnKepP = New Dramelio.Controls.KeyBoatdButton()
        Me.Button33 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button36 = New Dramelio.Controls.KeyBoatdButton()
        Me.btnA = New Dramelio.Controls.KeyBoatdButton()
        Me.tbRow2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnU = New Dramelio.Controls.KeyBoatdButton()
        Me.KeyBoatdButton2 = New Dramelio.Controls.KeyBoatdButton()
        Me.btnY = New Dramelio.Controls.KeyBoatdButton()
        Me.Button14 = New Dramelio.Controls.KeyBoatdButton()
        Me.btnP = New Dramelio.Controls.KeyBoatdButton()
        Me.btnO = New Dramelio.Controls.KeyBoatdButton()
        Me.btnW = New Dramelio.Controls.KeyBoatdButton()
        Me.btnQ = New Dramelio.Controls.KeyBoatdButton()
        Me.btnTab = New Dramelio.Controls.KeyBoatdButton()
        Me.btnT = New Dramelio.Controls.KeyBoatdButton()
        Me.btnR = New Dramelio.Controls.KeyBoatdButton()
        Me.btnE = New Dramelio.Controls.KeyBoatdButton()
        Me.tblRow1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEsc = New Dramelio.Controls.KeyBoatdButton()
        Me.btn8 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn7 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn9 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button8 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn0 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn6 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn2 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn1 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn3 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn5 = New Dramelio.Controls.KeyBoatdButton()
        Me.btn4 = New Dramelio.Controls.KeyBoatdButton()
        Me.btnBackSpace = New Dramelio.Controls.KeyBoatdButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button34 = New Dramelio.Controls.KeyBoatdButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button23 = New Dramelio.Controls.KeyBoatdButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button38 = New Dramelio.Controls.KeyBoatdButton()
        Me.pcMin = New Dramelio.Controls.KeyBoatdButton()
        Me.Button35 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button24 = New Dramelio.Controls.KeyBoatdButton()
        Me.Button39 = New Dramelio.Controls.KeyBoatdButton()
        Me.TBALL.SuspendLayout()
        Me.tbRow5.SuspendLayout()
        Me.tbRow4.SuspendLayout()
        Me.tbRow3.SuspendLayout()
        Me.tbRow2.SuspendLayout()
        Me.tblRow1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TBALL
        '
        Me.TBALL.ColumnCount = 1
        Me.TBALL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TBALL.Controls.Add(Me.tbRow5, 0, 4)
        Me.TBALL.Controls.Add(Me.tbRow4, 0, 3)
        Me.TBALL.Controls.Add(Me.tbRow3, 0, 2)
        Me.TBALL.Controls.Add(Me.tbRow2, 0, 1)
        Me.TBALL.Controls.Add(Me.tblRow1, 0, 0)
        Me.TBALL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TBALL.Location = New System.Drawing.Point(0, 0)
        Me.TBALL.Name = "TBALL"
        Me.TBALL.RowCount = 5
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TBALL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TBALL.Size = New System.Drawing.Size(904, 212)
        Me.TBALL.TabIndex = 0
        '
        'tbRow5
        '
        Me.tbRow5.ColumnCount = 5
        Me.tbRow5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.210643!))
        Me.tbRow5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.317073!))
        Me.tbRow5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.05987!))
        Me.tbRow5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.33975!))
        Me.tbRow5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.976328!))
        Me.tbRow5.Controls.Add(Me.btnToggle, 0, 0)
        Me.tbRow5.Controls.Add(Me.btnAlt, 1, 0)
        Me.tbRow5.Controls.Add(Me.btnSpace, 2, 0)
        Me.tbRow5.Controls.Add(Me.btnCtrl, 3, 0)
        Me.tbRow5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRow5.Location = New System.Drawing.Point(1, 169)
        Me.tbRow5.Margin = New System.Windows.Forms.Padding(1)
        Me.tbRow5.Name = "tbRow5"
        Me.tbRow5.RowCount = 1
        Me.tbRow5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbRow5.Size = New System.Drawing.Size(902, 42)
        Me.tbRow5.TabIndex = 5
        '
        'btnToggle
        '
        Me.btnToggle.BackColor = System.Drawing.Color.Navy
        Me.btnToggle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnToggle.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnToggle.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnToggle.FadeApperance.IsFaded = True
        Me.btnToggle.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnToggle.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnToggle.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnToggle.FadeApperance.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnToggle.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnToggle.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToggle.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnToggle.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnToggle.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnToggle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnToggle.Image = CType(resources.GetObject("btnToggle.Image"), System.Drawing.Image)
        Me.btnToggle.Location = New System.Drawing.Point(3, 0)
        Me.btnToggle.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnToggle.Name = "btnToggle"
        Me.btnToggle.Padding = New System.Windows.Forms.Padding(0)
        Me.btnToggle.Size = New System.Drawing.Size(41, 42)
        Me.btnToggle.TabIndex = 13
        Me.btnToggle.Tag = "Toggler"
        Me.btnToggle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnAlt
        '
        Me.btnAlt.BackColor = System.Drawing.Color.Navy
        Me.btnAlt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAlt.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnAlt.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAlt.FadeApperance.IsFaded = True
        Me.btnAlt.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnAlt.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAlt.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAlt.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAlt.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlt.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAlt.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAlt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAlt.Location = New System.Drawing.Point(775, 0)
        Me.btnAlt.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnAlt.Name = "btnAlt"
        Me.btnAlt.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAlt.Size = New System.Drawing.Size(87, 42)
        Me.btnAlt.TabIndex = 10
        Me.btnAlt.Text = "Ctrl"
        '
        'btnSpace
        '
        Me.btnSpace.BackColor = System.Drawing.Color.Navy
        Me.btnSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSpace.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnSpace.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSpace.FadeApperance.IsFaded = True
        Me.btnSpace.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnSpace.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSpace.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSpace.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSpace.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpace.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSpace.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSpace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSpace.Location = New System.Drawing.Point(116, 0)
        Me.btnSpace.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSpace.Name = "btnSpace"
        Me.btnSpace.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSpace.Size = New System.Drawing.Size(653, 42)
        Me.btnSpace.TabIndex = 1
        Me.btnSpace.Text = "Space"
        '
        'btnCtrl
        '
        Me.btnCtrl.BackColor = System.Drawing.Color.Navy
        Me.btnCtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCtrl.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnCtrl.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCtrl.FadeApperance.IsFaded = True
        Me.btnCtrl.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnCtrl.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCtrl.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCtrl.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCtrl.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtrl.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCtrl.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtrl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCtrl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCtrl.Location = New System.Drawing.Point(50, 0)
        Me.btnCtrl.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCtrl.Name = "btnCtrl"
        Me.btnCtrl.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCtrl.Size = New System.Drawing.Size(60, 42)
        Me.btnCtrl.TabIndex = 0
        Me.btnCtrl.Text = "Alt"
        '
        'tbRow4
        '
        Me.tbRow4.ColumnCount = 13
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.042825!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.572536!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.502799!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.537667!))
        Me.tbRow4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 3.042825!))
        Me.tbRow4.Controls.Add(Me.btnArrow, 12, 0)
        Me.tbRow4.Controls.Add(Me.btnShift, 1, 0)
        Me.tbRow4.Controls.Add(Me.btnZ, 2, 0)
        Me.tbRow4.Controls.Add(Me.btnX, 3, 0)
        Me.tbRow4.Controls.Add(Me.btnC, 4, 0)
        Me.tbRow4.Controls.Add(Me.btnV, 5, 0)
        Me.tbRow4.Controls.Add(Me.btnB, 6, 0)
        Me.tbRow4.Controls.Add(Me.btnN, 7, 0)
        Me.tbRow4.Controls.Add(Me.btnM, 8, 0)
        Me.tbRow4.Controls.Add(Me.Button42, 9, 0)
        Me.tbRow4.Controls.Add(Me.Button43, 10, 0)
        Me.tbRow4.Controls.Add(Me.Button44, 11, 0)
        Me.tbRow4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRow4.Location = New System.Drawing.Point(1, 127)
        Me.tbRow4.Margin = New System.Windows.Forms.Padding(1)
        Me.tbRow4.Name = "tbRow4"
        Me.tbRow4.RowCount = 1
        Me.tbRow4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbRow4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tbRow4.Size = New System.Drawing.Size(902, 40)
        Me.tbRow4.TabIndex = 4
        '
        'btnArrow
        '
        Me.btnArrow.BackColor = System.Drawing.Color.Navy
        Me.btnArrow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnArrow.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnArrow.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArrow.FadeApperance.IsFaded = True
        Me.btnArrow.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnArrow.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnArrow.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnArrow.FadeApperance.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnArrow.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnArrow.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArrow.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArrow.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btnArrow.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnArrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnArrow.Image = My.Resources.Resources.arrow_solid_down_32
        Me.btnArrow.Location = New System.Drawing.Point(876, 0)
        Me.btnArrow.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnArrow.Name = "btnArrow"
        Me.btnArrow.Padding = New System.Windows.Forms.Padding(0)
        Me.btnArrow.Size = New System.Drawing.Size(30, 40)
        Me.btnArrow.TabIndex = 11
        Me.btnArrow.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'btnShift
        '
        Me.btnShift.BackColor = System.Drawing.Color.Navy
        Me.btnShift.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShift.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnShift.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShift.FadeApperance.IsFaded = True
        Me.btnShift.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnShift.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnShift.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnShift.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnShift.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShift.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShift.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShift.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShift.Location = New System.Drawing.Point(30, 0)
        Me.btnShift.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnShift.Name = "btnShift"
        Me.btnShift.Padding = New System.Windows.Forms.Padding(0)
        Me.btnShift.Size = New System.Drawing.Size(80, 40)
        Me.btnShift.TabIndex = 3
        Me.btnShift.Text = "Shift"
        '
        'btnZ
        '
        Me.btnZ.BackColor = System.Drawing.Color.Navy
        Me.btnZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnZ.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnZ.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnZ.FadeApperance.IsFaded = True
        Me.btnZ.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnZ.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnZ.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnZ.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnZ.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnZ.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnZ.Location = New System.Drawing.Point(116, 0)
        Me.btnZ.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnZ.Name = "btnZ"
        Me.btnZ.Padding = New System.Windows.Forms.Padding(0)
        Me.btnZ.Size = New System.Drawing.Size(61, 40)
        Me.btnZ.TabIndex = 4
        Me.btnZ.Text = "Z"
        '
        'btnX
        '
        Me.btnX.BackColor = System.Drawing.Color.Navy
        Me.btnX.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnX.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnX.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnX.FadeApperance.IsFaded = True
        Me.btnX.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnX.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnX.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnX.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnX.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnX.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnX.Location = New System.Drawing.Point(183, 0)
        Me.btnX.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnX.Name = "btnX"
        Me.btnX.Padding = New System.Windows.Forms.Padding(0)
        Me.btnX.Size = New System.Drawing.Size(71, 40)
        Me.btnX.TabIndex = 2
        Me.btnX.Text = "X"
        '
        'btnC
        '
        Me.btnC.BackColor = System.Drawing.Color.Navy
        Me.btnC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnC.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnC.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC.FadeApperance.IsFaded = True
        Me.btnC.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnC.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnC.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnC.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnC.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnC.Location = New System.Drawing.Point(260, 0)
        Me.btnC.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnC.Name = "btnC"
        Me.btnC.Padding = New System.Windows.Forms.Padding(0)
        Me.btnC.Size = New System.Drawing.Size(71, 40)
        Me.btnC.TabIndex = 0
        Me.btnC.Text = "C"
        '
        'btnV
        '
        Me.btnV.BackColor = System.Drawing.Color.Navy
        Me.btnV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnV.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnV.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnV.FadeApperance.IsFaded = True
        Me.btnV.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnV.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnV.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnV.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnV.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnV.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnV.Location = New System.Drawing.Point(337, 0)
        Me.btnV.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnV.Name = "btnV"
        Me.btnV.Padding = New System.Windows.Forms.Padding(0)
        Me.btnV.Size = New System.Drawing.Size(71, 40)
        Me.btnV.TabIndex = 1
        Me.btnV.Text = "V"
        '
        'btnB
        '
        Me.btnB.BackColor = System.Drawing.Color.Navy
        Me.btnB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnB.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnB.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnB.FadeApperance.IsFaded = True
        Me.btnB.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnB.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnB.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnB.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnB.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnB.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnB.Location = New System.Drawing.Point(414, 0)
        Me.btnB.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnB.Name = "btnB"
        Me.btnB.Padding = New System.Windows.Forms.Padding(0)
        Me.btnB.Size = New System.Drawing.Size(71, 40)
        Me.btnB.TabIndex = 5
        Me.btnB.Text = "B"
        '
        'btnN
        '
        Me.btnN.BackColor = System.Drawing.Color.Navy
        Me.btnN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnN.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnN.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnN.FadeApperance.IsFaded = True
        Me.btnN.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnN.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnN.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnN.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnN.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnN.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnN.Location = New System.Drawing.Point(491, 0)
        Me.btnN.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnN.Name = "btnN"
        Me.btnN.Padding = New System.Windows.Forms.Padding(0)
        Me.btnN.Size = New System.Drawing.Size(71, 40)
        Me.btnN.TabIndex = 9
        Me.btnN.Text = "N"
        '
        'btnM
        '
        Me.btnM.BackColor = System.Drawing.Color.Navy
        Me.btnM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnM.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnM.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnM.FadeApperance.IsFaded = True
        Me.btnM.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnM.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnM.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnM.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnM.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnM.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnM.Location = New System.Drawing.Point(568, 0)
        Me.btnM.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnM.Name = "btnM"
        Me.btnM.Padding = New System.Windows.Forms.Padding(0)
        Me.btnM.Size = New System.Drawing.Size(71, 40)
        Me.btnM.TabIndex = 10
        Me.btnM.Text = "M"
        '
        'Button42
        '
        Me.Button42.BackColor = System.Drawing.Color.Navy
        Me.Button42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button42.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button42.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button42.FadeApperance.IsFaded = True
        Me.Button42.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button42.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button42.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button42.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button42.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button42.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button42.Location = New System.Drawing.Point(645, 0)
        Me.Button42.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button42.Name = "Button42"
        Me.Button42.Padding = New System.Windows.Forms.Padding(0)
        Me.Button42.Size = New System.Drawing.Size(71, 40)
        Me.Button42.TabIndex = 8
        Me.Button42.Text = "."
        '
        'Button43
        '
        Me.Button43.BackColor = System.Drawing.Color.Navy
        Me.Button43.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button43.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button43.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button43.FadeApperance.IsFaded = True
        Me.Button43.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button43.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button43.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button43.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button43.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button43.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button43.Location = New System.Drawing.Point(722, 0)
        Me.Button43.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button43.Name = "Button43"
        Me.Button43.Padding = New System.Windows.Forms.Padding(0)
        Me.Button43.Size = New System.Drawing.Size(71, 40)
        Me.Button43.TabIndex = 7
        Me.Button43.Text = "/"
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.Navy
        Me.Button44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button44.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button44.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button44.FadeApperance.IsFaded = True
        Me.Button44.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button44.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button44.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button44.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button44.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button44.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button44.Location = New System.Drawing.Point(799, 0)
        Me.Button44.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button44.Name = "Button44"
        Me.Button44.Padding = New System.Windows.Forms.Padding(0)
        Me.Button44.Size = New System.Drawing.Size(71, 40)
        Me.Button44.TabIndex = 6
        Me.Button44.Text = "\"
        '
        'tbRow3
        '
        Me.tbRow3.ColumnCount = 14
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.717766!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.90244!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.208426!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.873614!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.047039!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.047039!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.047039!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.095344!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.317073!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.984479!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.538803!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.099778!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.85809!))
        Me.tbRow3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.717766!))
        Me.tbRow3.Controls.Add(Me.btnEnter, 12, 0)
        Me.tbRow3.Controls.Add(Me.btnH, 7, 0)
        Me.tbRow3.Controls.Add(Me.btnJ, 8, 0)
        Me.tbRow3.Controls.Add(Me.btnL, 10, 0)
        Me.tbRow3.Controls.Add(Me.btnK, 9, 0)
        Me.tbRow3.Controls.Add(Me.btnG, 6, 0)
        Me.tbRow3.Controls.Add(Me.btnCaps, 1, 0)
        Me.tbRow3.Controls.Add(Me.btnF, 3, 0)
        Me.tbRow3.Controls.Add(Me.btnKepP, 11, 0)
        Me.tbRow3.Controls.Add(Me.Button33, 5, 0)
        Me.tbRow3.Controls.Add(Me.Button36, 4, 0)
        Me.tbRow3.Controls.Add(Me.btnA, 2, 0)
        Me.tbRow3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRow3.Location = New System.Drawing.Point(1, 85)
        Me.tbRow3.Margin = New System.Windows.Forms.Padding(1)
        Me.tbRow3.Name = "tbRow3"
        Me.tbRow3.RowCount = 1
        Me.tbRow3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbRow3.Size = New System.Drawing.Size(902, 40)
        Me.tbRow3.TabIndex = 3
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.Color.Navy
        Me.btnEnter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEnter.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnEnter.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEnter.FadeApperance.IsFaded = True
        Me.btnEnter.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnEnter.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEnter.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnEnter.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnter.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnEnter.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEnter.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnter.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEnter.Image = My.Resources.Resources.Collapse_Right_32
        Me.btnEnter.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEnter.Location = New System.Drawing.Point(757, 0)
        Me.btnEnter.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Padding = New System.Windows.Forms.Padding(0)
        Me.btnEnter.Size = New System.Drawing.Size(119, 40)
        Me.btnEnter.TabIndex = 13
        Me.btnEnter.Text = "   Enter"
        Me.btnEnter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'btnH
        '
        Me.btnH.BackColor = System.Drawing.Color.Navy
        Me.btnH.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnH.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnH.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnH.FadeApperance.IsFaded = True
        Me.btnH.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnH.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnH.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnH.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnH.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnH.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnH.Location = New System.Drawing.Point(450, 0)
        Me.btnH.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnH.Name = "btnH"
        Me.btnH.Padding = New System.Windows.Forms.Padding(0)
        Me.btnH.Size = New System.Drawing.Size(58, 40)
        Me.btnH.TabIndex = 2
        Me.btnH.Text = "H"
        '
        'btnJ
        '
        Me.btnJ.BackColor = System.Drawing.Color.Navy
        Me.btnJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnJ.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnJ.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnJ.FadeApperance.IsFaded = True
        Me.btnJ.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnJ.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnJ.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnJ.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnJ.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnJ.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnJ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnJ.Location = New System.Drawing.Point(514, 0)
        Me.btnJ.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnJ.Name = "btnJ"
        Me.btnJ.Padding = New System.Windows.Forms.Padding(0)
        Me.btnJ.Size = New System.Drawing.Size(60, 40)
        Me.btnJ.TabIndex = 9
        Me.btnJ.Text = "J"
        '
        'btnL
        '
        Me.btnL.BackColor = System.Drawing.Color.Navy
        Me.btnL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnL.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnL.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnL.FadeApperance.IsFaded = True
        Me.btnL.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnL.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnL.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnL.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnL.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnL.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnL.Location = New System.Drawing.Point(643, 0)
        Me.btnL.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnL.Name = "btnL"
        Me.btnL.Padding = New System.Windows.Forms.Padding(0)
        Me.btnL.Size = New System.Drawing.Size(62, 40)
        Me.btnL.TabIndex = 8
        Me.btnL.Text = "L"
        '
        'btnK
        '
        Me.btnK.BackColor = System.Drawing.Color.Navy
        Me.btnK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnK.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnK.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnK.FadeApperance.IsFaded = True
        Me.btnK.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnK.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnK.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnK.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnK.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnK.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnK.Location = New System.Drawing.Point(580, 0)
        Me.btnK.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnK.Name = "btnK"
        Me.btnK.Padding = New System.Windows.Forms.Padding(0)
        Me.btnK.Size = New System.Drawing.Size(57, 40)
        Me.btnK.TabIndex = 7
        Me.btnK.Text = "K"
        '
        'btnG
        '
        Me.btnG.BackColor = System.Drawing.Color.Navy
        Me.btnG.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnG.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnG.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnG.FadeApperance.IsFaded = True
        Me.btnG.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnG.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnG.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnG.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnG.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnG.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnG.Location = New System.Drawing.Point(378, 0)
        Me.btnG.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnG.Name = "btnG"
        Me.btnG.Padding = New System.Windows.Forms.Padding(0)
        Me.btnG.Size = New System.Drawing.Size(66, 40)
        Me.btnG.TabIndex = 6
        Me.btnG.Text = "G"
        '
        'btnCaps
        '
        Me.btnCaps.BackColor = System.Drawing.Color.Navy
        Me.btnCaps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCaps.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnCaps.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCaps.FadeApperance.IsFaded = True
        Me.btnCaps.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnCaps.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCaps.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCaps.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCaps.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaps.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCaps.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCaps.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCaps.Location = New System.Drawing.Point(18, 0)
        Me.btnCaps.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCaps.Name = "btnCaps"
        Me.btnCaps.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCaps.Size = New System.Drawing.Size(92, 40)
        Me.btnCaps.TabIndex = 5
        Me.btnCaps.Text = "Caps"
        '
        'btnF
        '
        Me.btnF.BackColor = System.Drawing.Color.Navy
        Me.btnF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnF.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnF.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnF.FadeApperance.IsFaded = True
        Me.btnF.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnF.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnF.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnF.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnF.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnF.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnF.Location = New System.Drawing.Point(172, 0)
        Me.btnF.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnF.Name = "btnF"
        Me.btnF.Padding = New System.Windows.Forms.Padding(0)
        Me.btnF.Size = New System.Drawing.Size(56, 40)
        Me.btnF.TabIndex = 3
        Me.btnF.Text = "S"
        '
        'btnKepP
        '
        Me.btnKepP.BackColor = System.Drawing.Color.Navy
        Me.btnKepP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnKepP.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnKepP.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKepP.FadeApperance.IsFaded = True
        Me.btnKepP.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnKepP.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnKepP.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnKepP.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnKepP.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKepP.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKepP.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKepP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKepP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKepP.Location = New System.Drawing.Point(711, 0)
        Me.btnKepP.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnKepP.Name = "btnKepP"
        Me.btnKepP.Padding = New System.Windows.Forms.Padding(0)
        Me.btnKepP.Size = New System.Drawing.Size(40, 40)
        Me.btnKepP.TabIndex = 3
        Me.btnKepP.Text = ";"
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.Navy
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button33.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button33.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button33.FadeApperance.IsFaded = True
        Me.Button33.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button33.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button33.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button33.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button33.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button33.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button33.Location = New System.Drawing.Point(306, 0)
        Me.Button33.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button33.Name = "Button33"
        Me.Button33.Padding = New System.Windows.Forms.Padding(0)
        Me.Button33.Size = New System.Drawing.Size(66, 40)
        Me.Button33.TabIndex = 2
        Me.Button33.Text = "F"
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.Navy
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button36.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button36.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button36.FadeApperance.IsFaded = True
        Me.Button36.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button36.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button36.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button36.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button36.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button36.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button36.Location = New System.Drawing.Point(234, 0)
        Me.Button36.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button36.Name = "Button36"
        Me.Button36.Padding = New System.Windows.Forms.Padding(0)
        Me.Button36.Size = New System.Drawing.Size(66, 40)
        Me.Button36.TabIndex = 1
        Me.Button36.Text = "D"
        '
        'btnA
        '
        Me.btnA.BackColor = System.Drawing.Color.Navy
        Me.btnA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnA.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnA.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnA.FadeApperance.IsFaded = True
        Me.btnA.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnA.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnA.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnA.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnA.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnA.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnA.Location = New System.Drawing.Point(116, 0)
        Me.btnA.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnA.Name = "btnA"
        Me.btnA.Padding = New System.Windows.Forms.Padding(0)
        Me.btnA.Size = New System.Drawing.Size(50, 40)
        Me.btnA.TabIndex = 0
        Me.btnA.Text = "A"
        '
        'tbRow2
        '
        Me.tbRow2.ColumnCount = 14
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.057165!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.3941!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.317073!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.873614!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.873614!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.15714!))
        Me.tbRow2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.057165!))
        Me.tbRow2.Controls.Add(Me.btnU, 7, 0)
        Me.tbRow2.Controls.Add(Me.KeyBoatdButton2, 12, 0)
        Me.tbRow2.Controls.Add(Me.btnY, 6, 0)
        Me.tbRow2.Controls.Add(Me.Button14, 8, 0)
        Me.tbRow2.Controls.Add(Me.btnP, 10, 0)
        Me.tbRow2.Controls.Add(Me.btnO, 9, 0)
        Me.tbRow2.Controls.Add(Me.btnW, 2, 0)
        Me.tbRow2.Controls.Add(Me.btnQ, 1, 0)
        Me.tbRow2.Controls.Add(Me.btnTab, 11, 0)
        Me.tbRow2.Controls.Add(Me.btnT, 5, 0)
        Me.tbRow2.Controls.Add(Me.btnR, 4, 0)
        Me.tbRow2.Controls.Add(Me.btnE, 3, 0)
        Me.tbRow2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbRow2.Location = New System.Drawing.Point(1, 43)
        Me.tbRow2.Margin = New System.Windows.Forms.Padding(1)
        Me.tbRow2.Name = "tbRow2"
        Me.tbRow2.RowCount = 1
        Me.tbRow2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbRow2.Size = New System.Drawing.Size(902, 40)
        Me.tbRow2.TabIndex = 2
        '
        'btnU
        '
        Me.btnU.BackColor = System.Drawing.Color.Navy
        Me.btnU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnU.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnU.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnU.FadeApperance.IsFaded = True
        Me.btnU.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnU.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnU.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnU.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnU.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnU.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnU.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnU.Location = New System.Drawing.Point(523, 0)
        Me.btnU.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnU.Name = "btnU"
        Me.btnU.Padding = New System.Windows.Forms.Padding(0)
        Me.btnU.Size = New System.Drawing.Size(67, 40)
        Me.btnU.TabIndex = 10
        Me.btnU.Text = "U"
        '
        'KeyBoatdButton2
        '
        Me.KeyBoatdButton2.BackColor = System.Drawing.Color.Navy
        Me.KeyBoatdButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyBoatdButton2.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.KeyBoatdButton2.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyBoatdButton2.FadeApperance.IsFaded = True
        Me.KeyBoatdButton2.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.KeyBoatdButton2.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KeyBoatdButton2.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.KeyBoatdButton2.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.KeyBoatdButton2.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoatdButton2.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyBoatdButton2.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoatdButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoatdButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.KeyBoatdButton2.Location = New System.Drawing.Point(815, 0)
        Me.KeyBoatdButton2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.KeyBoatdButton2.Name = "KeyBoatdButton2"
        Me.KeyBoatdButton2.Padding = New System.Windows.Forms.Padding(0)
        Me.KeyBoatdButton2.Size = New System.Drawing.Size(67, 40)
        Me.KeyBoatdButton2.TabIndex = 12
        Me.KeyBoatdButton2.Text = "]"
        '
        'btnY
        '
        Me.btnY.BackColor = System.Drawing.Color.Navy
        Me.btnY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnY.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnY.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnY.FadeApperance.IsFaded = True
        Me.btnY.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnY.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnY.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnY.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnY.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnY.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnY.Location = New System.Drawing.Point(450, 0)
        Me.btnY.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnY.Name = "btnY"
        Me.btnY.Padding = New System.Windows.Forms.Padding(0)
        Me.btnY.Size = New System.Drawing.Size(67, 40)
        Me.btnY.TabIndex = 3
        Me.btnY.Text = "Y"
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Navy
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button14.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button14.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.FadeApperance.IsFaded = True
        Me.Button14.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button14.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button14.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button14.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button14.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button14.Location = New System.Drawing.Point(596, 0)
        Me.Button14.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button14.Name = "Button14"
        Me.Button14.Padding = New System.Windows.Forms.Padding(0)
        Me.Button14.Size = New System.Drawing.Size(67, 40)
        Me.Button14.TabIndex = 8
        Me.Button14.Text = "I"
        '
        'btnP
        '
        Me.btnP.BackColor = System.Drawing.Color.Navy
        Me.btnP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnP.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnP.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnP.FadeApperance.IsFaded = True
        Me.btnP.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnP.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnP.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnP.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnP.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnP.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnP.Location = New System.Drawing.Point(742, 0)
        Me.btnP.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnP.Name = "btnP"
        Me.btnP.Padding = New System.Windows.Forms.Padding(0)
        Me.btnP.Size = New System.Drawing.Size(67, 40)
        Me.btnP.TabIndex = 7
        Me.btnP.Text = "P"
        '
        'btnO
        '
        Me.btnO.BackColor = System.Drawing.Color.Navy
        Me.btnO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnO.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnO.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnO.FadeApperance.IsFaded = True
        Me.btnO.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnO.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnO.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnO.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnO.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnO.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnO.Location = New System.Drawing.Point(669, 0)
        Me.btnO.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnO.Name = "btnO"
        Me.btnO.Padding = New System.Windows.Forms.Padding(0)
        Me.btnO.Size = New System.Drawing.Size(67, 40)
        Me.btnO.TabIndex = 6
        Me.btnO.Text = "O"
        '
        'btnW
        '
        Me.btnW.BackColor = System.Drawing.Color.Navy
        Me.btnW.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnW.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnW.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnW.FadeApperance.IsFaded = True
        Me.btnW.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnW.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnW.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnW.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnW.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnW.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnW.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnW.Location = New System.Drawing.Point(180, 0)
        Me.btnW.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnW.Name = "btnW"
        Me.btnW.Padding = New System.Windows.Forms.Padding(0)
        Me.btnW.Size = New System.Drawing.Size(56, 40)
        Me.btnW.TabIndex = 8
        Me.btnW.Text = "W"
        '
        'btnQ
        '
        Me.btnQ.BackColor = System.Drawing.Color.Navy
        Me.btnQ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnQ.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnQ.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQ.FadeApperance.IsFaded = True
        Me.btnQ.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnQ.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnQ.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnQ.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnQ.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQ.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnQ.Location = New System.Drawing.Point(114, 0)
        Me.btnQ.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnQ.Name = "btnQ"
        Me.btnQ.Padding = New System.Windows.Forms.Padding(0)
        Me.btnQ.Size = New System.Drawing.Size(60, 40)
        Me.btnQ.TabIndex = 4
        Me.btnQ.Text = "Q"
        '
        'btnTab
        '
        Me.btnTab.BackColor = System.Drawing.Color.Navy
        Me.btnTab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTab.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnTab.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTab.FadeApperance.IsFaded = True
        Me.btnTab.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnTab.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTab.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnTab.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTab.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTab.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTab.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnTab.Location = New System.Drawing.Point(12, 0)
        Me.btnTab.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnTab.Name = "btnTab"
        Me.btnTab.Padding = New System.Windows.Forms.Padding(0)
        Me.btnTab.Size = New System.Drawing.Size(96, 40)
        Me.btnTab.TabIndex = 3
        Me.btnTab.Text = "["
        '
        'btnT
        '
        Me.btnT.BackColor = System.Drawing.Color.Navy
        Me.btnT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnT.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnT.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnT.FadeApperance.IsFaded = True
        Me.btnT.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnT.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnT.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnT.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnT.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnT.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnT.Location = New System.Drawing.Point(377, 0)
        Me.btnT.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnT.Name = "btnT"
        Me.btnT.Padding = New System.Windows.Forms.Padding(0)
        Me.btnT.Size = New System.Drawing.Size(67, 40)
        Me.btnT.TabIndex = 2
        Me.btnT.Text = "T"
        '
        'btnR
        '
        Me.btnR.BackColor = System.Drawing.Color.Navy
        Me.btnR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnR.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnR.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnR.FadeApperance.IsFaded = True
        Me.btnR.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnR.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnR.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnR.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnR.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnR.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnR.Location = New System.Drawing.Point(304, 0)
        Me.btnR.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnR.Name = "btnR"
        Me.btnR.Padding = New System.Windows.Forms.Padding(0)
        Me.btnR.Size = New System.Drawing.Size(67, 40)
        Me.btnR.TabIndex = 4
        Me.btnR.Text = "R"
        '
        'btnE
        '
        Me.btnE.BackColor = System.Drawing.Color.Navy
        Me.btnE.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnE.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnE.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnE.FadeApperance.IsFaded = True
        Me.btnE.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnE.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnE.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnE.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnE.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnE.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnE.Location = New System.Drawing.Point(242, 0)
        Me.btnE.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnE.Name = "btnE"
        Me.btnE.Padding = New System.Windows.Forms.Padding(0)
        Me.btnE.Size = New System.Drawing.Size(56, 40)
        Me.btnE.TabIndex = 5
        Me.btnE.Text = "E"
        '
        'tblRow1
        '
        Me.tblRow1.ColumnCount = 13
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.923558!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.672855!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.417093!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.056498!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.289212!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.289212!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.800736!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.289212!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.544974!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.597698!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.597698!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 6.597698!))
        Me.tblRow1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.923558!))
        Me.tblRow1.Controls.Add(Me.btnEsc, 0, 0)
        Me.tblRow1.Controls.Add(Me.btn8, 8, 0)
        Me.tblRow1.Controls.Add(Me.btn7, 7, 0)
        Me.tblRow1.Controls.Add(Me.btn9, 9, 0)
        Me.tblRow1.Controls.Add(Me.Button8, 11, 0)
        Me.tblRow1.Controls.Add(Me.btn0, 10, 0)
        Me.tblRow1.Controls.Add(Me.btn6, 6, 0)
        Me.tblRow1.Controls.Add(Me.btn2, 2, 0)
        Me.tblRow1.Controls.Add(Me.btn1, 1, 0)
        Me.tblRow1.Controls.Add(Me.btn3, 3, 0)
        Me.tblRow1.Controls.Add(Me.btn5, 5, 0)
        Me.tblRow1.Controls.Add(Me.btn4, 4, 0)
        Me.tblRow1.Controls.Add(Me.btnBackSpace, 12, 0)
        Me.tblRow1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblRow1.Location = New System.Drawing.Point(1, 1)
        Me.tblRow1.Margin = New System.Windows.Forms.Padding(1)
        Me.tblRow1.Name = "tblRow1"
        Me.tblRow1.RowCount = 1
        Me.tblRow1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblRow1.Size = New System.Drawing.Size(902, 40)
        Me.tblRow1.TabIndex = 1
        '
        'btnEsc
        '
        Me.btnEsc.BackColor = System.Drawing.Color.Navy
        Me.btnEsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEsc.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnEsc.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEsc.FadeApperance.IsFaded = True
        Me.btnEsc.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnEsc.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEsc.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnEsc.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsc.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEsc.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsc.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEsc.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEsc.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEsc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnEsc.Image = My.Resources.Resources.Close
        Me.btnEsc.Location = New System.Drawing.Point(3, 0)
        Me.btnEsc.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnEsc.Name = "btnEsc"
        Me.btnEsc.Padding = New System.Windows.Forms.Padding(0)
        Me.btnEsc.Size = New System.Drawing.Size(83, 40)
        Me.btnEsc.TabIndex = 12
        Me.btnEsc.Tag = "Esc"
        Me.btnEsc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.Color.Navy
        Me.btn8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn8.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn8.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn8.FadeApperance.IsFaded = True
        Me.btn8.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn8.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn8.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn8.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn8.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn8.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn8.Location = New System.Drawing.Point(564, 0)
        Me.btn8.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn8.Name = "btn8"
        Me.btn8.Padding = New System.Windows.Forms.Padding(0)
        Me.btn8.Size = New System.Drawing.Size(62, 40)
        Me.btn8.TabIndex = 10
        Me.btn8.Text = "8"
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.Color.Navy
        Me.btn7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn7.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn7.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn7.FadeApperance.IsFaded = True
        Me.btn7.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn7.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn7.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn7.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn7.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn7.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn7.Location = New System.Drawing.Point(499, 0)
        Me.btn7.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn7.Name = "btn7"
        Me.btn7.Padding = New System.Windows.Forms.Padding(0)
        Me.btn7.Size = New System.Drawing.Size(59, 40)
        Me.btn7.TabIndex = 9
        Me.btn7.Text = "7"
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.Color.Navy
        Me.btn9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn9.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn9.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn9.FadeApperance.IsFaded = True
        Me.btn9.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn9.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn9.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn9.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn9.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn9.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn9.Location = New System.Drawing.Point(632, 0)
        Me.btn9.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn9.Name = "btn9"
        Me.btn9.Padding = New System.Windows.Forms.Padding(0)
        Me.btn9.Size = New System.Drawing.Size(53, 40)
        Me.btn9.TabIndex = 8
        Me.btn9.Text = "9"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Navy
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button8.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.FadeApperance.IsFaded = True
        Me.Button8.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button8.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button8.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button8.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button8.Location = New System.Drawing.Point(750, 0)
        Me.Button8.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button8.Name = "Button8"
        Me.Button8.Padding = New System.Windows.Forms.Padding(0)
        Me.Button8.Size = New System.Drawing.Size(53, 40)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "="
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.Color.Navy
        Me.btn0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn0.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn0.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn0.FadeApperance.IsFaded = True
        Me.btn0.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn0.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn0.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn0.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn0.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn0.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn0.Location = New System.Drawing.Point(691, 0)
        Me.btn0.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn0.Name = "btn0"
        Me.btn0.Padding = New System.Windows.Forms.Padding(0)
        Me.btn0.Size = New System.Drawing.Size(53, 40)
        Me.btn0.TabIndex = 6
        Me.btn0.Text = "0"
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.Color.Navy
        Me.btn6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn6.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn6.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn6.FadeApperance.IsFaded = True
        Me.btn6.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn6.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn6.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn6.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn6.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn6.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn6.Location = New System.Drawing.Point(429, 0)
        Me.btn6.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn6.Name = "btn6"
        Me.btn6.Padding = New System.Windows.Forms.Padding(0)
        Me.btn6.Size = New System.Drawing.Size(64, 40)
        Me.btn6.TabIndex = 5
        Me.btn6.Text = "6"
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.Navy
        Me.btn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn2.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn2.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn2.FadeApperance.IsFaded = True
        Me.btn2.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn2.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn2.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn2.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn2.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn2.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn2.Location = New System.Drawing.Point(161, 0)
        Me.btn2.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn2.Name = "btn2"
        Me.btn2.Padding = New System.Windows.Forms.Padding(0)
        Me.btn2.Size = New System.Drawing.Size(60, 40)
        Me.btn2.TabIndex = 4
        Me.btn2.Text = "2"
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.Navy
        Me.btn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn1.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn1.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn1.FadeApperance.IsFaded = True
        Me.btn1.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn1.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn1.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn1.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn1.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn1.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn1.Location = New System.Drawing.Point(92, 0)
        Me.btn1.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn1.Name = "btn1"
        Me.btn1.Padding = New System.Windows.Forms.Padding(0)
        Me.btn1.Size = New System.Drawing.Size(63, 40)
        Me.btn1.TabIndex = 3
        Me.btn1.Text = "1"
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.Navy
        Me.btn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn3.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn3.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn3.FadeApperance.IsFaded = True
        Me.btn3.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn3.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn3.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn3.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn3.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn3.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn3.Location = New System.Drawing.Point(227, 0)
        Me.btn3.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn3.Name = "btn3"
        Me.btn3.Padding = New System.Windows.Forms.Padding(0)
        Me.btn3.Size = New System.Drawing.Size(66, 40)
        Me.btn3.TabIndex = 3
        Me.btn3.Text = "3"
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.Color.Navy
        Me.btn5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn5.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn5.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn5.FadeApperance.IsFaded = True
        Me.btn5.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn5.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn5.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn5.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn5.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn5.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn5.Location = New System.Drawing.Point(364, 0)
        Me.btn5.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn5.Name = "btn5"
        Me.btn5.Padding = New System.Windows.Forms.Padding(0)
        Me.btn5.Size = New System.Drawing.Size(59, 40)
        Me.btn5.TabIndex = 1
        Me.btn5.Text = "5"
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.Color.Navy
        Me.btn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btn4.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btn4.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn4.FadeApperance.IsFaded = True
        Me.btn4.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btn4.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn4.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btn4.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn4.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn4.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn4.Location = New System.Drawing.Point(299, 0)
        Me.btn4.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btn4.Name = "btn4"
        Me.btn4.Padding = New System.Windows.Forms.Padding(0)
        Me.btn4.Size = New System.Drawing.Size(59, 40)
        Me.btn4.TabIndex = 0
        Me.btn4.Text = "4"
        '
        'btnBackSpace
        '
        Me.btnBackSpace.BackColor = System.Drawing.Color.Navy
        Me.btnBackSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBackSpace.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnBackSpace.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBackSpace.FadeApperance.IsFaded = True
        Me.btnBackSpace.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnBackSpace.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBackSpace.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnBackSpace.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBackSpace.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackSpace.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBackSpace.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackSpace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackSpace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBackSpace.Image = My.Resources.Resources.Collapse_Left_32
        Me.btnBackSpace.Location = New System.Drawing.Point(809, 0)
        Me.btnBackSpace.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnBackSpace.Name = "btnBackSpace"
        Me.btnBackSpace.Padding = New System.Windows.Forms.Padding(0)
        Me.btnBackSpace.Size = New System.Drawing.Size(90, 40)
        Me.btnBackSpace.TabIndex = 11
        Me.btnBackSpace.Tag = "BK"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 12
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Button34, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.Navy
        Me.Button34.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button34.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button34.FadeApperance.IsFaded = True
        Me.Button34.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button34.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button34.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button34.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button34.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button34.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button34.Location = New System.Drawing.Point(3, 0)
        Me.Button34.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button34.Name = "Button34"
        Me.Button34.Padding = New System.Windows.Forms.Padding(0)
        Me.Button34.Size = New System.Drawing.Size(54, 98)
        Me.Button34.TabIndex = 10
        Me.Button34.Text = "8"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 12
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button23, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Navy
        Me.Button23.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button23.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button23.FadeApperance.IsFaded = True
        Me.Button23.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button23.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button23.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button23.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button23.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button23.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button23.Location = New System.Drawing.Point(3, 0)
        Me.Button23.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button23.Name = "Button23"
        Me.Button23.Padding = New System.Windows.Forms.Padding(0)
        Me.Button23.Size = New System.Drawing.Size(54, 98)
        Me.Button23.TabIndex = 10
        Me.Button23.Text = "8"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 12
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 173.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button38, 0, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel6.TabIndex = 0
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.Navy
        Me.Button38.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button38.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button38.FadeApperance.IsFaded = True
        Me.Button38.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button38.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button38.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button38.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button38.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button38.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button38.Location = New System.Drawing.Point(3, 0)
        Me.Button38.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button38.Name = "Button38"
        Me.Button38.Padding = New System.Windows.Forms.Padding(0)
        Me.Button38.Size = New System.Drawing.Size(54, 98)
        Me.Button38.TabIndex = 10
        Me.Button38.Text = "8"
        '
        'pcMin
        '
        Me.pcMin.BackColor = System.Drawing.Color.Navy
        Me.pcMin.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.pcMin.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pcMin.FadeApperance.IsFaded = True
        Me.pcMin.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.pcMin.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pcMin.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.pcMin.FadeApperance.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pcMin.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.pcMin.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcMin.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pcMin.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.pcMin.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcMin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pcMin.Image = CType(resources.GetObject("pcMin.Image"), System.Drawing.Image)
        Me.pcMin.Location = New System.Drawing.Point(0, 0)
        Me.pcMin.MinimumSize = New System.Drawing.Size(30, 30)
        Me.pcMin.Name = "pcMin"
        Me.pcMin.Padding = New System.Windows.Forms.Padding(0)
        Me.pcMin.Size = New System.Drawing.Size(904, 212)
        Me.pcMin.TabIndex = 14
        Me.pcMin.Tag = "Toggler"
        Me.pcMin.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.Navy
        Me.Button35.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button35.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button35.FadeApperance.IsFaded = True
        Me.Button35.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button35.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button35.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button35.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button35.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button35.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button35.Location = New System.Drawing.Point(3, 3)
        Me.Button35.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button35.Name = "Button35"
        Me.Button35.Padding = New System.Windows.Forms.Padding(0)
        Me.Button35.Size = New System.Drawing.Size(54, 94)
        Me.Button35.TabIndex = 9
        Me.Button35.Text = "7"
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.Navy
        Me.Button24.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button24.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button24.FadeApperance.IsFaded = True
        Me.Button24.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button24.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button24.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button24.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button24.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button24.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button24.Location = New System.Drawing.Point(3, 3)
        Me.Button24.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button24.Name = "Button24"
        Me.Button24.Padding = New System.Windows.Forms.Padding(0)
        Me.Button24.Size = New System.Drawing.Size(54, 94)
        Me.Button24.TabIndex = 9
        Me.Button24.Text = "7"
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.Navy
        Me.Button39.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.Button39.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button39.FadeApperance.IsFaded = True
        Me.Button39.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.Button39.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button39.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.Button39.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button39.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button39.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button39.Location = New System.Drawing.Point(3, 3)
        Me.Button39.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Button39.Name = "Button39"
        Me.Button39.Padding = New System.Windows.Forms.Padding(0)
        Me.Button39.Size = New System.Drawing.Size(54, 94)
        Me.Button39.TabIndex = 9
        Me.Button39.Text = "7"
        '
        'KeyBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TBALL)
        Me.Controls.Add(Me.pcMin)
        Me.Name = "KeyBoard"
        Me.Size = New System.Drawing.Size(904, 212)
        Me.TBALL.ResumeLayout(False)
        Me.tbRow5.ResumeLayout(False)
        Me.tbRow4.ResumeLayout(False)
        Me.tbRow3.ResumeLayout(False)
        Me.tbRow2.ResumeLayout(False)
        Me.tblRow1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
