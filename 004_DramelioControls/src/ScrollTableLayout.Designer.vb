<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollTableLayout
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

    'This call is required by the Windows Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.innerTbl = New Dramelio.Controls.ScrollTablelLaoutHolder()
        Me.tblAlph = New System.Windows.Forms.TableLayoutPanel()
        Me.tnr = New System.Windows.Forms.Timer(Me.components)
        Me.tblFunctions = New System.Windows.Forms.Panel()
        Me.btnMovePrevouis = New Dramelio.Controls.gButton()
        Me.btnMoveNext = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.innerTbl, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(442, 286)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'innerTbl
        '
        Me.innerTbl.ButtonSize = New System.Drawing.Size(0, 0)
        Me.innerTbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.innerTbl.Location = New System.Drawing.Point(3, 3)
        Me.innerTbl.Name = "innerTbl"
        Me.innerTbl.Size = New System.Drawing.Size(436, 280)
        Me.innerTbl.TabIndex = 0
        Me.innerTbl.Margin = New System.Windows.Forms.Padding(0)
        '
        'tblAlph
        '
        Me.tblAlph.BackColor = System.Drawing.Color.Maroon
        Me.tblAlph.ColumnCount = 2
        Me.tblAlph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Dock = System.Windows.Forms.DockStyle.Right
        Me.tblAlph.Location = New System.Drawing.Point(417, 0)
        Me.tblAlph.Margin = New System.Windows.Forms.Padding(0)
        Me.tblAlph.MinimumSize = New System.Drawing.Size(0, 30)
        Me.tblAlph.Name = "tblAlph"
        Me.tblAlph.RowCount = 1
        Me.tblAlph.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Size = New System.Drawing.Size(25, 286)
        Me.tblAlph.TabIndex = 6
        Me.tblAlph.Visible = False
        '
        'tnr
        '
        Me.tnr.Interval = 1000
        '
        'tblFunctions
        '
        Me.tblFunctions.Controls.Add(Me.btnMovePrevouis)
        Me.tblFunctions.Controls.Add(Me.btnMoveNext)
        Me.tblFunctions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblFunctions.Location = New System.Drawing.Point(0, 286)
        Me.tblFunctions.Margin = New System.Windows.Forms.Padding(0)
        Me.tblFunctions.Name = "tblFunctions"
        Me.tblFunctions.Size = New System.Drawing.Size(442, 28)
        Me.tblFunctions.TabIndex = 2
        Me.tblFunctions.Visible = False
        '
        'btnMovePrevouis
        '
        Me.btnMovePrevouis.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMovePrevouis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMovePrevouis.Focusable = True
        Me.btnMovePrevouis.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMovePrevouis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Location = New System.Drawing.Point(0, 0)
        Me.btnMovePrevouis.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMovePrevouis.Name = "btnMoveRight"
        Me.btnMovePrevouis.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMovePrevouis.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMovePrevouis.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.SimpleBlack
        Me.btnMovePrevouis.Parameters.FocusColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMovePrevouis.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMovePrevouis.Parameters.UseCompatibletextRendering = True
        Me.btnMovePrevouis.Parameters.UseMouseDownEffect = True
        Me.btnMovePrevouis.RenderType = Dramelio.Controls.ButtonRenderType.Faded
        Me.btnMovePrevouis.Size = New System.Drawing.Size(216, 30)
        Me.btnMovePrevouis.TabIndex = 16
        Me.btnMovePrevouis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMovePrevouis.Visible = False
        '
        'btnMoveNext
        '
        Me.btnMoveNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveNext.Focusable = True
        Me.btnMoveNext.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Location = New System.Drawing.Point(216, 0)
        Me.btnMoveNext.Margin = New System.Windows.Forms.Padding(0)
        Me.btnMoveNext.Name = "btnMoveLeft"
        Me.btnMoveNext.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnMoveNext.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnMoveNext.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.SimpleBlack
        Me.btnMoveNext.Parameters.FocusColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnMoveNext.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnMoveNext.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnMoveNext.Parameters.UseCompatibletextRendering = True
        Me.btnMoveNext.Parameters.UseMouseDownEffect = True
        Me.btnMoveNext.RenderType = Dramelio.Controls.ButtonRenderType.Faded
        Me.btnMoveNext.Size = New System.Drawing.Size(226, 30)
        Me.btnMoveNext.TabIndex = 15
        Me.tblFunctions.Padding = New System.Windows.Forms.Padding(2)
        Me.btnMoveNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScrollTableLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblAlph)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tblFunctions)
        Me.Name = "ScrollTableLayout"
        Me.Size = New System.Drawing.Size(442, 318)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tblFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents innerTbl As Dramelio.Controls.ScrollTablelLaoutHolder
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblAlph As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tnr As System.Windows.Forms.Timer
    Friend WithEvents tblFunctions As System.Windows.Forms.Panel
    Friend WithEvents btnMovePrevouis As Dramelio.Controls.gButton
    Friend WithEvents btnMoveNext As Dramelio.Controls.gButton

End Class
