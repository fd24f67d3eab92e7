<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollTBlyt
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.tblAlph = New System.Windows.Forms.TableLayoutPanel
        Me.tnr = New System.Windows.Forms.Timer(Me.components)
        Me.tblFunctions = New Dramelio.Controls.FLPanel
        Me.btnMoveNext = New Dramelio.Controls.gButton
        Me.btnMovePrevouis = New Dramelio.Controls.gButton
        Me.tblFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(442, 290)
        Me.TableLayoutPanel1.TabIndex = 1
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
        Me.tblAlph.Size = New System.Drawing.Size(25, 290)
        Me.tblAlph.TabIndex = 6
        Me.tblAlph.Visible = False
        '
        'tnr
        '
        Me.tnr.Interval = 1000
        '
        'tblFunctions
        '
        Me.tblFunctions.AutoFlowByDock = True
        Me.tblFunctions.AutoSizeChildrenMode = Dramelio.Controls.FLPanel.FLPanelAutoSizeMode.Fill
        Me.tblFunctions.Controls.Add(Me.btnMoveNext)
        Me.tblFunctions.Controls.Add(Me.btnMovePrevouis)
        Me.tblFunctions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblFunctions.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.tblFunctions.Location = New System.Drawing.Point(0, 290)
        Me.tblFunctions.Margin = New System.Windows.Forms.Padding(0)
        Me.tblFunctions.Name = "tblFunctions"
        Me.tblFunctions.Size = New System.Drawing.Size(442, 28)
        Me.tblFunctions.TabIndex = 2
        Me.tblFunctions.Visible = False
        Me.tblFunctions.WrapContents = False
        '
        'btnMoveNext
        '
        Me.btnMoveNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnMoveNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveNext.Focusable = True
        Me.btnMoveNext.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.btnMoveNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMoveNext.Location = New System.Drawing.Point(221, 0)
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
        Me.btnMoveNext.Size = New System.Drawing.Size(221, 28)
        Me.btnMoveNext.TabIndex = 15
        Me.btnMoveNext.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.btnMovePrevouis.Size = New System.Drawing.Size(221, 28)
        Me.btnMovePrevouis.TabIndex = 16
        Me.btnMovePrevouis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ScrollTBlyt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblAlph)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tblFunctions)
        Me.Name = "ScrollTBlyt"
        Me.Size = New System.Drawing.Size(442, 318)
        Me.tblFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents innerTbl As ScrollTBlytHolder
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblAlph As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tnr As System.Windows.Forms.Timer
    Friend WithEvents tblFunctions As Dramelio.Controls.FLPanel
    Friend WithEvents btnMovePrevouis As Dramelio.Controls.gButton
    Friend WithEvents btnMoveNext As Dramelio.Controls.gButton

End Class
