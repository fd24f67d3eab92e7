<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeltevelListView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeltevelListView))
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlBottom = New System.Windows.Forms.Panel()
        Me.PnlRight = New System.Windows.Forms.Panel()
        Me.PnlLeft = New System.Windows.Forms.Panel()
        Me.GpMove = New System.Windows.Forms.GroupBox()
        Me.PNLDRCorn = New System.Windows.Forms.Panel()
        Me.PNLTLCorn = New System.Windows.Forms.Panel()
        Me.PnlInfo = New System.Windows.Forms.Panel()
        Me.btnHowver = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Printer = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrinterSetup = New System.Windows.Forms.PageSetupDialog()
        Me.cboFind = New System.Windows.Forms.ComboBox()
        Me.btnAddNew = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.lblTipTotal = New System.Windows.Forms.Label()
        Me.Tip = New TipHowver()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTotal
        '
        Me.lblTotal.AutoSize = True
        Me.lblTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTotal.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotal.ForeColor = System.Drawing.Color.DimGray
        Me.lblTotal.Location = New System.Drawing.Point(0, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(100, 23)
        Me.lblTotal.TabIndex = 0
        Me.lblTotal.Text = "Total"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PnlTop
        '
        Me.PnlTop.BackColor = System.Drawing.SystemColors.Control
        Me.PnlTop.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.PnlTop.Location = New System.Drawing.Point(0, 0)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(200, 100)
        Me.PnlTop.TabIndex = 0
        '
        'PnlBottom
        '
        Me.PnlBottom.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlBottom.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.PnlBottom.Location = New System.Drawing.Point(0, 0)
        Me.PnlBottom.Name = "PnlBottom"
        Me.PnlBottom.Size = New System.Drawing.Size(200, 100)
        Me.PnlBottom.TabIndex = 0
        '
        'PnlRight
        '
        Me.PnlRight.BackColor = System.Drawing.Color.Gainsboro
        Me.PnlRight.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.PnlRight.Location = New System.Drawing.Point(0, 0)
        Me.PnlRight.Name = "PnlRight"
        Me.PnlRight.Size = New System.Drawing.Size(200, 100)
        Me.PnlRight.TabIndex = 0
        '
        'PnlLeft
        '
        Me.PnlLeft.BackColor = System.Drawing.Color.Gray
        Me.PnlLeft.Cursor = System.Windows.Forms.Cursors.NoMoveHoriz
        Me.PnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.PnlLeft.Name = "PnlLeft"
        Me.PnlLeft.Size = New System.Drawing.Size(200, 100)
        Me.PnlLeft.TabIndex = 0
        '
        'GpMove
        '
        Me.GpMove.BackColor = System.Drawing.Color.LightGray
        Me.GpMove.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.GpMove.ForeColor = System.Drawing.Color.DarkGray
        Me.GpMove.Location = New System.Drawing.Point(0, 0)
        Me.GpMove.Name = "GpMove"
        Me.GpMove.Size = New System.Drawing.Size(200, 100)
        Me.GpMove.TabIndex = 0
        Me.GpMove.TabStop = False
        Me.GpMove.Text = "----"
        '
        'PNLDRCorn
        '
        Me.PNLDRCorn.BackColor = System.Drawing.Color.Black
        Me.PNLDRCorn.Cursor = System.Windows.Forms.Cursors.PanSE
        Me.PNLDRCorn.Location = New System.Drawing.Point(0, 0)
        Me.PNLDRCorn.Name = "PNLDRCorn"
        Me.PNLDRCorn.Size = New System.Drawing.Size(200, 100)
        Me.PNLDRCorn.TabIndex = 0
        '
        'PNLTLCorn
        '
        Me.PNLTLCorn.BackColor = System.Drawing.Color.Black
        Me.PNLTLCorn.Cursor = System.Windows.Forms.Cursors.PanNW
        Me.PNLTLCorn.Location = New System.Drawing.Point(0, 0)
        Me.PNLTLCorn.Name = "PNLTLCorn"
        Me.PNLTLCorn.Size = New System.Drawing.Size(200, 100)
        Me.PNLTLCorn.TabIndex = 0
        '
        'PnlInfo
        '
        Me.PnlInfo.BackColor = System.Drawing.SystemColors.Control
        Me.PnlInfo.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.PnlInfo.Location = New System.Drawing.Point(0, 0)
        Me.PnlInfo.Name = "PnlInfo"
        Me.PnlInfo.Size = New System.Drawing.Size(200, 100)
        Me.PnlInfo.TabIndex = 0
        '
        'btnHowver
        '
        Me.btnHowver.BackColor = System.Drawing.Color.DarkGray
        Me.btnHowver.Cursor = System.Windows.Forms.Cursors.Cross
        Me.btnHowver.Location = New System.Drawing.Point(0, 0)
        Me.btnHowver.Name = "btnHowver"
        Me.btnHowver.Size = New System.Drawing.Size(200, 100)
        Me.btnHowver.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Cursor = System.Windows.Forms.Cursors.NoMoveVert
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 100)
        Me.Panel2.TabIndex = 0
        '
        'Printer
        '
        Me.Printer.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.Printer.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.Printer.ClientSize = New System.Drawing.Size(400, 300)
        Me.Printer.Enabled = True
        Me.Printer.Icon = CType(resources.GetObject("Printer.Icon"), System.Drawing.Icon)
        Me.Printer.Name = "Printer"
        Me.Printer.Visible = False
        '
        'cboFind
        '
        Me.cboFind.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboFind.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboFind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cboFind.DropDownWidth = 50
        Me.cboFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFind.Font = New System.Drawing.Font("Tahoma", 7.0!)
        Me.cboFind.FormattingEnabled = True
        Me.cboFind.Location = New System.Drawing.Point(0, 0)
        Me.cboFind.Name = "cboFind"
        Me.cboFind.Size = New System.Drawing.Size(121, 150)
        Me.cboFind.TabIndex = 0
        Me.cboFind.Visible = False
        '
        'btnAddNew
        '
        Me.btnAddNew.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddNew.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnAddNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNew.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.Image = CType(resources.GetObject("btnAddNew.Image"), System.Drawing.Image)
        Me.btnAddNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddNew.Location = New System.Drawing.Point(0, 0)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Size = New System.Drawing.Size(75, 23)
        Me.btnAddNew.TabIndex = 0
        Me.btnAddNew.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(0, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelectAll.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnSelectAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAll.Image = CType(resources.GetObject("btnSelectAll.Image"), System.Drawing.Image)
        Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectAll.Location = New System.Drawing.Point(0, 0)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectAll.TabIndex = 0
        Me.btnSelectAll.UseVisualStyleBackColor = False
        '
        'lblTipTotal
        '
        Me.lblTipTotal.AutoSize = True
        Me.lblTipTotal.BackColor = System.Drawing.Color.Transparent
        Me.lblTipTotal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipTotal.ForeColor = System.Drawing.Color.Black
        Me.lblTipTotal.Location = New System.Drawing.Point(0, 0)
        Me.lblTipTotal.Name = "lblTipTotal"
        Me.lblTipTotal.Size = New System.Drawing.Size(100, 23)
        Me.lblTipTotal.TabIndex = 0
        Me.lblTipTotal.Text = "Total"
        Me.lblTipTotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tip
        '
        Me.Tip.ActiveControl = Nothing
        Me.Tip.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Tip.BackColor = System.Drawing.SystemColors.Control
        Me.Tip.BoxHeight = 23.0!
        Me.Tip.BoxVisible = False
        Me.Tip.BoxWidth = 23.0!
        Me.Tip.HowveredHeight = 130
        Me.Tip.HowveredWidth = 30
        Me.Tip.Location = New System.Drawing.Point(0, 0)
        Me.Tip.Name = "Tip"
        Me.Tip.Size = New System.Drawing.Size(23, 23)
        Me.Tip.TabIndex = 0
        Me.Tip.TipOrentation = System.Windows.Forms.Orientation.Vertical
        Me.Tip.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Gainsboro
        Me.btnPrint.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Image = CType(resources.GetObject("btnPrint.Image"), System.Drawing.Image)
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(0, 0)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'WeltevelListView
        '
        Me.Name = "Me"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents PnlTop As System.Windows.Forms.Panel
    Friend WithEvents PnlBottom As System.Windows.Forms.Panel
    Friend WithEvents PnlRight As System.Windows.Forms.Panel
    Friend WithEvents PnlLeft As System.Windows.Forms.Panel
    Friend WithEvents GpMove As System.Windows.Forms.GroupBox
    Friend WithEvents PNLDRCorn As System.Windows.Forms.Panel
    Friend WithEvents PNLTLCorn As System.Windows.Forms.Panel
    Friend WithEvents PnlInfo As System.Windows.Forms.Panel
    Friend WithEvents btnHowver As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Printer As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrinterSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents cboFind As System.Windows.Forms.ComboBox
    Friend WithEvents Tip As TipHowver
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSelectAll As System.Windows.Forms.Button
    Friend WithEvents lblTipTotal As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
End Class
