<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseListEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BaseListEditor))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SelectorV31 = New Dramelio.POS.UI.Forms.SelectorV3()
        Me.cbotest = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnSaveNew = New Dramelio.POS.UI.POSButton()
        Me.btnOk = New Dramelio.POS.UI.POSButton()
        Me.btnDelete = New Dramelio.POS.UI.POSButton()
        Me.btnCancel = New Dramelio.POS.UI.POSButton()
        Me.pnlEditControl = New System.Windows.Forms.Panel()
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
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 22)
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
        Me.SplitContainer1.Size = New System.Drawing.Size(621, 311)
        Me.SplitContainer1.SplitterDistance = 107
        Me.SplitContainer1.TabIndex = 0
        '
        'SelectorV31
        '
        Me.SelectorV31.AdminMode = False
        Me.SelectorV31.ButtonHeight = 40
        Me.SelectorV31.Caption = Nothing
        Me.SelectorV31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorV31.ItemID = -1
        Me.SelectorV31.Location = New System.Drawing.Point(0, 0)
        Me.SelectorV31.Name = "SelectorV31"
        Me.SelectorV31.SelType = Dramelio.POS.UI.SelectionType.None
        Me.SelectorV31.ShowAllButton = False
        Me.SelectorV31.Size = New System.Drawing.Size(621, 107)
        Me.SelectorV31.SuspendGlobalEvent = True
        Me.SelectorV31.TabIndex = 0
        Me.SelectorV31.Type = Dramelio.POS.UI.SelectionListType.Employee
        '
        'cbotest
        '
        Me.cbotest.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbotest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotest.FormattingEnabled = True
        Me.cbotest.Location = New System.Drawing.Point(0, 0)
        Me.cbotest.Name = "cbotest"
        Me.cbotest.Size = New System.Drawing.Size(621, 22)
        Me.cbotest.TabIndex = 1
        Me.cbotest.Visible = False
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(621, 200)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSaveNew)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 158)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(619, 41)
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
        Me.btnSaveNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveNew.Focusable = True
        Me.btnSaveNew.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.Image = CType(resources.GetObject("btnSaveNew.Image"), System.Drawing.Image)
        Me.btnSaveNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveNew.Location = New System.Drawing.Point(120, 0)
        Me.btnSaveNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSaveNew.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSaveNew.Size = New System.Drawing.Size(141, 41)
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
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(261, 0)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(0)
        Me.btnOk.Size = New System.Drawing.Size(100, 41)
        Me.btnOk.TabIndex = 25
        Me.btnOk.Text = "Save"
        Me.btnOk.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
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
        Me.btnDelete.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(401, 0)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelete.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDelete.Size = New System.Drawing.Size(108, 41)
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
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(509, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(110, 41)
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
        Me.pnlEditControl.Size = New System.Drawing.Size(619, 156)
        Me.pnlEditControl.TabIndex = 2
        '
        'BaseListEditor
        '
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.cbotest)
        Me.Name = "BaseListEditor"
        Me.Size = New System.Drawing.Size(621, 333)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SelectorV31 As Dramelio.POS.UI.Forms.SelectorV3
    Friend WithEvents cbotest As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As POS.UI.POSButton
    Friend WithEvents btnSaveNew As POS.UI.POSButton
    Friend WithEvents btnOk As POS.UI.POSButton
    Friend WithEvents btnDelete As POS.UI.POSButton
    Friend WithEvents pnlEditControl As System.Windows.Forms.Panel

End Class
