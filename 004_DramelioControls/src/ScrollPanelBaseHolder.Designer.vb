<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollPanelBaseHolder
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
        Me.tblFunctions = New System.Windows.Forms.Panel()
        Me.btnMovePrevouis = New Dramelio.Controls.gButton()
        Me.btnMoveNext = New Dramelio.Controls.gButton()
        Me.pnl = New Dramelio.Controls.ScrollPanelBase()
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
        Me.tblFunctions.Controls.Add(Me.btnMovePrevouis)
        Me.tblFunctions.Controls.Add(Me.btnMoveNext)
        Me.tblFunctions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblFunctions.Location = New System.Drawing.Point(0, 0)
        Me.tblFunctions.Margin = New System.Windows.Forms.Padding(0)
        Me.tblFunctions.Name = "tblFunctions"
        Me.tblFunctions.Size = New System.Drawing.Size(452, 32)
        Me.tblFunctions.TabIndex = 1
        '
        'btnMovePrevouis
        '
        Me.btnMovePrevouis.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMovePrevouis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMovePrevouis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovePrevouis.Focusable = True
        Me.btnMovePrevouis.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMovePrevouis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Location = New System.Drawing.Point(226, 0)
        Me.btnMovePrevouis.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMovePrevouis.Name = "btnMovePrevouis"
        Me.btnMovePrevouis.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMovePrevouis.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.SimpleBlack
        Me.btnMovePrevouis.Parameters.FocusColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.UseCompatibletextRendering = True
        Me.btnMovePrevouis.Parameters.UseMouseDownEffect = True
        Me.btnMovePrevouis.RenderType = Dramelio.Controls.ButtonRenderType.Faded
        Me.btnMovePrevouis.Size = New System.Drawing.Size(226, 32)
        Me.btnMovePrevouis.TabIndex = 16
        Me.btnMovePrevouis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMovePrevouis.Visible = False
        '
        'btnMoveNext
        '
        Me.btnMoveNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveNext.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnMoveNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveNext.Focusable = True
        Me.btnMoveNext.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Location = New System.Drawing.Point(0, 0)
        Me.btnMoveNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMoveNext.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMoveNext.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.SimpleBlack
        Me.btnMoveNext.Parameters.FocusColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMoveNext.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMoveNext.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.UseCompatibletextRendering = True
        Me.btnMoveNext.Parameters.UseMouseDownEffect = True
        Me.btnMoveNext.RenderType = Dramelio.Controls.ButtonRenderType.Faded
        Me.btnMoveNext.Size = New System.Drawing.Size(226, 32)
        Me.btnMoveNext.TabIndex = 15
        Me.btnMoveNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl
        '
        Me.pnl.AutoSize = True
        Me.pnl.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pnl.ButtonSize = New System.Drawing.Size(0, 0)
        Me.pnl.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Margin = New System.Windows.Forms.Padding(0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(0, 0)
        Me.pnl.TabIndex = 0
        '
        'ScrollPanelBaseHolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblAll)
        Me.Controls.Add(Me.pnl)
        Me.DoubleBuffered = True
        Me.Name = "ScrollPanelBaseHolder"
        Me.Size = New System.Drawing.Size(452, 397)
        Me.tblAll.ResumeLayout(False)
        Me.tblFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnl As Dramelio.Controls.ScrollPanelBase
    Friend WithEvents tblFunctions As System.Windows.Forms.Panel
    Friend WithEvents btnMovePrevouis As Dramelio.Controls.gButton
    Friend WithEvents btnMoveNext As Dramelio.Controls.gButton

End Class
