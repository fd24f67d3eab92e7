<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemsPages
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
        Me.tnr = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnl = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnMoveNext = New Dramelio.Controls.gButton()
        Me.btnMovePrevouis = New Dramelio.Controls.gButton()
        Me.tblAlph = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tnr
        '
        Me.tnr.Interval = 1000
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.59848!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.40152!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.pnl, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnMoveNext, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnMovePrevouis, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tblAlph, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(574, 418)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'pnl
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.pnl, 2)
        Me.pnl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl.Location = New System.Drawing.Point(3, 3)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(522, 362)
        Me.pnl.TabIndex = 0
        '
        'btnMoveNext
        '
        Me.btnMoveNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveNext.Bitmap = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.btnMoveNext, 2)
        Me.btnMoveNext.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveNext.Focusable = True
        Me.btnMoveNext.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Location = New System.Drawing.Point(286, 371)
        Me.btnMoveNext.Margin = New System.Windows.Forms.Padding(3)
        Me.btnMoveNext.Name = "btnMoveNext"
        Me.btnMoveNext.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMoveNext.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMoveNext.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticelWhiteReverce
        Me.btnMoveNext.Parameters.FocusColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMoveNext.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMoveNext.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMoveNext.Parameters.UseCompatibletextRendering = True
        Me.btnMoveNext.Parameters.UseMouseDownEffect = True
        Me.btnMoveNext.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.btnMoveNext.Size = New System.Drawing.Size(285, 44)
        Me.btnMoveNext.TabIndex = 15
        Me.btnMoveNext.Visible = False
        Me.btnMoveNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMovePrevouis
        '
        Me.btnMovePrevouis.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMovePrevouis.Bitmap = Nothing
        Me.btnMovePrevouis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMovePrevouis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovePrevouis.Focusable = True
        Me.btnMovePrevouis.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMovePrevouis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Location = New System.Drawing.Point(3, 371)
        Me.btnMovePrevouis.Margin = New System.Windows.Forms.Padding(3)
        Me.btnMovePrevouis.Name = "btnMovePrevouis"
        Me.btnMovePrevouis.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMovePrevouis.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticelWhiteReverce
        Me.btnMovePrevouis.Parameters.FocusColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnMovePrevouis.Parameters.UseCompatibletextRendering = True
        Me.btnMovePrevouis.Parameters.UseMouseDownEffect = True
        Me.btnMovePrevouis.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.btnMovePrevouis.Size = New System.Drawing.Size(277, 44)
        Me.btnMovePrevouis.TabIndex = 16
        Me.btnMovePrevouis.Visible = False
        Me.btnMovePrevouis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tblAlph
        '
        Me.tblAlph.ColumnCount = 1
        Me.tblAlph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAlph.Location = New System.Drawing.Point(531, 3)
        Me.tblAlph.Name = "tblAlph"
        Me.tblAlph.RowCount = 1
        Me.tblAlph.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Size = New System.Drawing.Size(40, 362)
        Me.tblAlph.TabIndex = 17
        '
        'ItemsPages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ItemsPages"
        Me.Size = New System.Drawing.Size(574, 418)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents pnl As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnMovePrevouis As Dramelio.Controls.gButton
    Friend WithEvents btnMoveNext As Dramelio.Controls.gButton
    Friend WithEvents tblAlph As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tnr As System.Windows.Forms.Timer

End Class
