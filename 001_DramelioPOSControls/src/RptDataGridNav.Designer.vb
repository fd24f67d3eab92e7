<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RptDataGridNav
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
        Me.tblAllCtls = New System.Windows.Forms.TableLayoutPanel
        Me.btnMoveUp = New Dramelio.POS.UI.POSButton
        Me.btnMoveDown = New Dramelio.POS.UI.POSButton
        Me.btnNext = New Dramelio.POS.UI.POSButton
        Me.btnPrev = New Dramelio.POS.UI.POSButton
        Me.btnLast = New Dramelio.POS.UI.POSButton
        Me.btnFirst = New Dramelio.POS.UI.POSButton
        Me.lblPages = New Dramelio.POS.UI.POSLabel
        Me.lblPageSize = New Dramelio.POS.UI.POSLabel
        Me.tblAllCtls.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAllCtls
        '
        Me.tblAllCtls.ColumnCount = 8
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.50569!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.25285!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.24145!))
        Me.tblAllCtls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.24145!))
        Me.tblAllCtls.Controls.Add(Me.lblPageSize, 3, 0)
        Me.tblAllCtls.Controls.Add(Me.btnMoveUp, 7, 0)
        Me.tblAllCtls.Controls.Add(Me.btnMoveDown, 6, 0)
        Me.tblAllCtls.Controls.Add(Me.btnNext, 4, 0)
        Me.tblAllCtls.Controls.Add(Me.btnPrev, 1, 0)
        Me.tblAllCtls.Controls.Add(Me.btnLast, 5, 0)
        Me.tblAllCtls.Controls.Add(Me.btnFirst, 0, 0)
        Me.tblAllCtls.Controls.Add(Me.lblPages, 2, 0)
        Me.tblAllCtls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAllCtls.Location = New System.Drawing.Point(1, 1)
        Me.tblAllCtls.Name = "TableLayoutPanel1"
        Me.tblAllCtls.RowCount = 1
        Me.tblAllCtls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAllCtls.Size = New System.Drawing.Size(472, 49)
        Me.tblAllCtls.TabIndex = 0
        '
        'btnMoveUp
        '
        Me.btnMoveUp.AutoSize = True
        Me.btnMoveUp.BackColor = System.Drawing.Color.AliceBlue
        Me.btnMoveUp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveUp.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
        Me.btnMoveUp.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveUp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.AliceBlue
        Me.btnMoveUp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveUp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMoveUp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMoveUp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveUp.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveUp.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Arrow_Up
        Me.btnMoveUp.Location = New System.Drawing.Point(413, 0)
        Me.btnMoveUp.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnMoveUp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMoveUp.Size = New System.Drawing.Size(58, 49)
        Me.btnMoveUp.TabIndex = 6
        '
        'btnMoveDown
        '
        Me.btnMoveDown.AutoSize = True
        Me.btnMoveDown.BackColor = System.Drawing.Color.AliceBlue
        Me.btnMoveDown.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveDown.FadeApperance.BackColor = System.Drawing.Color.AliceBlue
        Me.btnMoveDown.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveDown.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.AliceBlue
        Me.btnMoveDown.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveDown.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMoveDown.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMoveDown.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveDown.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveDown.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Arrow_Down
        Me.btnMoveDown.Location = New System.Drawing.Point(361, 0)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(3, 0, 1, 0)
        Me.btnMoveDown.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMoveDown.Size = New System.Drawing.Size(50, 49)
        Me.btnMoveDown.TabIndex = 5
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNext.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNext.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnNext.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnNext.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnNext.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNext.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNext.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Navigation_Media_Fast_Forward
        Me.btnNext.Location = New System.Drawing.Point(261, 0)
        Me.btnNext.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNext.Size = New System.Drawing.Size(44, 49)
        Me.btnNext.TabIndex = 3
        '
        'btnPrev
        '
        Me.btnPrev.AutoSize = True
        Me.btnPrev.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrev.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnPrev.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrev.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnPrev.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrev.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrev.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrev.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPrev.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Navigation_Media_Rewind
        Me.btnPrev.Location = New System.Drawing.Point(53, 0)
        Me.btnPrev.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrev.Size = New System.Drawing.Size(44, 49)
        Me.btnPrev.TabIndex = 2
        '
        'btnLast
        '
        Me.btnLast.AutoSize = True
        Me.btnLast.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLast.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLast.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnLast.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLast.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnLast.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnLast.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnLast.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLast.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLast.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLast.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnLast.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Navigation_Media_Step_Forward
        Me.btnLast.Location = New System.Drawing.Point(311, 0)
        Me.btnLast.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Padding = New System.Windows.Forms.Padding(0)
        Me.btnLast.Size = New System.Drawing.Size(44, 49)
        Me.btnLast.TabIndex = 1
        '
        'btnFirst
        '
        Me.btnFirst.AutoSize = True
        Me.btnFirst.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFirst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFirst.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnFirst.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFirst.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnFirst.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFirst.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnFirst.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnFirst.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirst.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFirst.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFirst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFirst.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.Navigation_Media_Step_Backward
        Me.btnFirst.Location = New System.Drawing.Point(3, 0)
        Me.btnFirst.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Padding = New System.Windows.Forms.Padding(0)
        Me.btnFirst.Size = New System.Drawing.Size(44, 49)
        Me.btnFirst.TabIndex = 0
        '
        'lblPages
        '
        Me.lblPages.AutoSize = True
        Me.lblPages.BackColor = System.Drawing.Color.White
        Me.lblPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPages.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPages.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPages.IsMarked = False
        Me.lblPages.Location = New System.Drawing.Point(103, 0)
        Me.lblPages.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Padding = New System.Windows.Forms.Padding(0)
        Me.lblPages.Size = New System.Drawing.Size(95, 49)
        Me.lblPages.TabIndex = 4
        Me.lblPages.Text = "pages"
        Me.lblPages.UseCompatibleTextRendering = True
        Me.lblPages.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblPageSize
        '
        Me.lblPageSize.AutoSize = True
        Me.lblPageSize.BackColor = System.Drawing.Color.White
        Me.lblPageSize.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPageSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPageSize.ForeColor = System.Drawing.Color.Gray
        Me.lblPageSize.IsMarked = False
        Me.lblPageSize.Location = New System.Drawing.Point(204, 0)
        Me.lblPageSize.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblPageSize.Name = "lblPageSize"
        Me.lblPageSize.Padding = New System.Windows.Forms.Padding(0)
        Me.lblPageSize.SelectionStart = 3
        Me.lblPageSize.Size = New System.Drawing.Size(51, 49)
        Me.lblPageSize.TabIndex = 7
        Me.lblPageSize.Text = "100 Per Page"
        Me.lblPageSize.UseCompatibleTextRendering = True
        Me.lblPageSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'RptDataGridNav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tblAllCtls)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "RptDataGridNav"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(474, 51)
        Me.tblAllCtls.ResumeLayout(False)
        Me.tblAllCtls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAllCtls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnFirst As Dramelio.POS.UI.POSButton
    Friend WithEvents btnLast As Dramelio.POS.UI.POSButton
    Friend WithEvents btnNext As Dramelio.POS.UI.POSButton
    Friend WithEvents btnPrev As Dramelio.POS.UI.POSButton
    Friend WithEvents lblPages As Dramelio.POS.UI.POSLabel
    Friend WithEvents btnMoveUp As Dramelio.POS.UI.POSButton
    Friend WithEvents btnMoveDown As Dramelio.POS.UI.POSButton
    Friend WithEvents lblPageSize As Dramelio.POS.UI.POSLabel

End Class
