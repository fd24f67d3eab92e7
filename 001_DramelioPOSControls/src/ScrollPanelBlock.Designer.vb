<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollPanelBlock
    Inherits Dramelio.Controls.GradiantUserControl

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
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.tblFunctions = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMoveRight = New Dramelio.POS.UI.POSButton()
        Me.btnMoveBottom = New Dramelio.POS.UI.POSButton()
        Me.pnl = New Dramelio.POS.Controls.ScrollPanel()
        Me.tblAll.SuspendLayout()
        Me.tblFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.ColumnCount = 1
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.Controls.Add(Me.tblFunctions, 0, 0)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblAll.Location = New System.Drawing.Point(0, 365)
        Me.tblAll.Margin = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 1
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.Size = New System.Drawing.Size(452, 32)
        Me.tblAll.TabIndex = 1
        '
        'tblFunctions
        '
        Me.tblFunctions.ColumnCount = 2
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblFunctions.Controls.Add(Me.btnMoveRight, 1, 0)
        Me.tblFunctions.Controls.Add(Me.btnMoveBottom, 0, 0)
        Me.tblFunctions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblFunctions.Location = New System.Drawing.Point(0, 0)
        Me.tblFunctions.Margin = New System.Windows.Forms.Padding(0)
        Me.tblFunctions.Name = "tblFunctions"
        Me.tblFunctions.RowCount = 1
        Me.tblFunctions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblFunctions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.tblFunctions.Size = New System.Drawing.Size(452, 32)
        Me.tblFunctions.TabIndex = 1
        '
        'btnMoveRight
        '
        Me.btnMoveRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveRight.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveRight.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMoveRight.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMoveRight.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMoveRight.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnMoveRight.FadeApperance.FillColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveRight.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnMoveRight.FadeApperance.IsFaded = True
        Me.btnMoveRight.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMoveRight.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveRight.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMoveRight.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMoveRight.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMoveRight.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveRight.FadeApperance.RoundSize = 60
        Me.btnMoveRight.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMoveRight.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveRight.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnMoveRight.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnMoveRight.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMoveRight.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnMoveRight.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveRight.Focusable = True
        Me.btnMoveRight.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveRight.ForeColor = System.Drawing.Color.White
        Me.btnMoveRight.Location = New System.Drawing.Point(226, 0)
        Me.btnMoveRight.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveRight.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnMoveRight.Name = "btnMoveRight"
        Me.btnMoveRight.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMoveRight.Size = New System.Drawing.Size(226, 32)
        Me.btnMoveRight.TabIndex = 16
        '
        'btnMoveBottom
        '
        Me.btnMoveBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveBottom.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnMoveBottom.FadeApperance.FillColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnMoveBottom.FadeApperance.IsFaded = True
        Me.btnMoveBottom.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMoveBottom.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.RoundSize = 60
        Me.btnMoveBottom.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMoveBottom.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveBottom.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnMoveBottom.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnMoveBottom.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnMoveBottom.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.btnMoveBottom.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveBottom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveBottom.Focusable = True
        Me.btnMoveBottom.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveBottom.ForeColor = System.Drawing.Color.White
        Me.btnMoveBottom.Location = New System.Drawing.Point(0, 0)
        Me.btnMoveBottom.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveBottom.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnMoveBottom.Name = "btnMoveBottom"
        Me.btnMoveBottom.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMoveBottom.Size = New System.Drawing.Size(226, 32)
        Me.btnMoveBottom.TabIndex = 15
        '
        'pnl
        '
        Me.pnl.AutoSize = True
        Me.pnl.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnl.ButtonSize = New System.Drawing.Size(0, 0)
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(0, 0)
        Me.pnl.TabIndex = 0
        '
        'ScrollPanelBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblAll)
        Me.Controls.Add(Me.pnl)
        Me.Name = "ScrollPanelBlock"
        Me.Size = New System.Drawing.Size(452, 397)
        Me.tblAll.ResumeLayout(False)
        Me.tblFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnl As Dramelio.POS.Controls.ScrollPanel
    Friend WithEvents tblFunctions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveRight As Dramelio.POS.UI.POSButton
    Friend WithEvents btnMoveBottom As Dramelio.POS.UI.POSButton

End Class
