<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseGridEditor
    Inherits Dramelio.POS.UI.Forms.BaseControl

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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SelectorV31 = New Dramelio.POS.Controls.SelectorGrid()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSaveNew = New Dramelio.POS.UI.POSButton()
        Me.btnOk = New Dramelio.POS.UI.POSButton()
        Me.btnDelete = New Dramelio.POS.UI.POSButton()
        Me.btnCancel = New Dramelio.POS.UI.POSButton()
        Me.pnlEditControl = New System.Windows.Forms.Panel()
        Me.cbotest = New System.Windows.Forms.ComboBox()
        Me.btnNew = New Dramelio.POS.UI.POSButton()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 21)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SelectorV31)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel1)
        Me.SplitContainer1.Size = New System.Drawing.Size(621, 312)
        Me.SplitContainer1.SplitterDistance = 107
        Me.SplitContainer1.TabIndex = 0
        '
        'SelectorV31
        '
        Me.SelectorV31.AdminMode = False
        Me.SelectorV31.BaseItemID = 0
        Me.SelectorV31.Caption = Nothing
        Me.SelectorV31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorV31.ForeColor = System.Drawing.Color.Black
        Me.SelectorV31.Location = New System.Drawing.Point(0, 0)
        Me.SelectorV31.Name = "SelectorV31"
        Me.SelectorV31.SelectedObjectID = -1
        Me.SelectorV31.Size = New System.Drawing.Size(621, 107)
        Me.SelectorV31.TabIndex = 0
        Me.SelectorV31.Type = Dramelio.POS.UI.SelectionListType.None
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlEditControl, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(621, 201)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSaveNew)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnNew)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 162)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 38)
        Me.Panel1.TabIndex = 1
        '
        'btnSaveNew
        '
        Me.btnSaveNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSaveNew.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveNew.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveNew.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnSaveNew.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FadeApperance.IsFaded = True
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSaveNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnSaveNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveNew.Focusable = True
        Me.btnSaveNew.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnSaveNew.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveNew.Location = New System.Drawing.Point(318, 0)
        Me.btnSaveNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSaveNew.MinimumSize = New System.Drawing.Size(26, 28)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSaveNew.Size = New System.Drawing.Size(121, 38)
        Me.btnSaveNew.TabIndex = 26
        Me.btnSaveNew.Text = "Save And New"
        Me.btnSaveNew.Visible = False
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnOk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.IsFaded = True
        Me.btnOk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnOk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(439, 0)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(26, 28)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(0)
        Me.btnOk.Size = New System.Drawing.Size(86, 38)
        Me.btnOk.TabIndex = 25
        Me.btnOk.Text = "Save"
        Me.btnOk.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnDelete.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.FadeApperance.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnDelete.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.IsFaded = True
        Me.btnDelete.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnDelete.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnDelete.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseHoverColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnDelete.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnDelete.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(0, 0)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelete.MinimumSize = New System.Drawing.Size(26, 28)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDelete.Size = New System.Drawing.Size(93, 38)
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(525, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(26, 28)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(94, 38)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        '
        'pnlEditControl
        '
        Me.pnlEditControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEditControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEditControl.Location = New System.Drawing.Point(1, 1)
        Me.pnlEditControl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlEditControl.Name = "pnlEditControl"
        Me.pnlEditControl.Size = New System.Drawing.Size(619, 160)
        Me.pnlEditControl.TabIndex = 2
        '
        'cbotest
        '
        Me.cbotest.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbotest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotest.FormattingEnabled = True
        Me.cbotest.Location = New System.Drawing.Point(0, 0)
        Me.cbotest.Name = "cbotest"
        Me.cbotest.Size = New System.Drawing.Size(621, 21)
        Me.cbotest.TabIndex = 1
        Me.cbotest.Visible = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNew.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnNew.FadeApperance.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnNew.FadeApperance.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnNew.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnNew.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnNew.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnNew.FadeApperance.IsFaded = True
        Me.btnNew.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.SlateGray
        Me.btnNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnNew.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNew.FadeApperance.MouseHoverColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNew.Location = New System.Drawing.Point(93, 0)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnNew.MinimumSize = New System.Drawing.Size(26, 28)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNew.Size = New System.Drawing.Size(93, 38)
        Me.btnNew.TabIndex = 27
        Me.btnNew.Text = "New"
        Me.btnNew.Visible = False
        '
        'BaseGridEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cbotest)
        Me.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Name = "BaseGridEditor"
        Me.Size = New System.Drawing.Size(621, 333)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SelectorV31 As Dramelio.POS.Controls.SelectorGrid
    Friend WithEvents cbotest As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSaveNew As Dramelio.POS.UI.POSButton
    Friend WithEvents btnOk As Dramelio.POS.UI.POSButton
    Friend WithEvents btnDelete As Dramelio.POS.UI.POSButton
    Friend WithEvents pnlEditControl As System.Windows.Forms.Panel
    Friend WithEvents btnNew As Dramelio.POS.UI.POSButton

End Class
