Imports Dramelio.POS.Controls.Base
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaseItemOptions
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.txtComment = New Dramelio.POS.UI.POSTextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FlowOptions = New System.Windows.Forms.FlowLayoutPanel()
        Me.GLabel1 = New Dramelio.Controls.gLabel()
        Me.flowSUbItems = New Dramelio.Controls.ScrollTBlyt()
        Me.lblPrice = New Dramelio.Controls.gLabel()
        Me.btnOK = New Dramelio.Controls.gButton()
        Me.tblAll.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.ColumnCount = 4
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 147.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 58.22079!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.77921!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tblAll.Controls.Add(Me.txtComment, 0, 0)
        Me.tblAll.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.tblAll.Controls.Add(Me.lblPrice, 3, 0)
        Me.tblAll.Controls.Add(Me.btnOK, 0, 2)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(0, 0)
        Me.tblAll.Margin = New System.Windows.Forms.Padding(1)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 3
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAll.Size = New System.Drawing.Size(843, 409)
        Me.tblAll.TabIndex = 5
        '
        'txtComment
        '
        Me.txtComment.BackColor = System.Drawing.Color.AntiqueWhite
        Me.tblAll.SetColumnSpan(Me.txtComment, 3)
        Me.txtComment.CustomFormat = Nothing
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.FocussedColor = System.Drawing.Color.Transparent
        Me.txtComment.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtComment.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Italic)
        Me.txtComment.ForeColor = System.Drawing.Color.Gray
        Me.txtComment.IsMarked = False
        Me.txtComment.KeyboardFormTitle = "Comments And Instructions"
        Me.txtComment.Location = New System.Drawing.Point(0, 0)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(0)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtComment.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtComment.OpenKeybaordOnFocus = True
        Me.txtComment.Size = New System.Drawing.Size(732, 47)
        Me.txtComment.TabIndex = 3
        Me.txtComment.Text = "Write Preparition Instruction"
        Me.txtComment.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtComment.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtComment.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtComment.WaterMarkText = "Write Preparition Instruction"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.tblAll.SetColumnSpan(Me.TableLayoutPanel2, 4)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GLabel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.flowSUbItems, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 49)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(837, 314)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.FlowOptions)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(418, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.TableLayoutPanel2.SetRowSpan(Me.Panel1, 2)
        Me.Panel1.Size = New System.Drawing.Size(419, 314)
        Me.Panel1.TabIndex = 6
        '
        'FlowOptions
        '
        Me.FlowOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowOptions.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowOptions.Location = New System.Drawing.Point(0, 0)
        Me.FlowOptions.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.FlowOptions.Name = "FlowOptions"
        Me.FlowOptions.Size = New System.Drawing.Size(417, 312)
        Me.FlowOptions.TabIndex = 4
        '
        'GLabel1
        '
        Me.GLabel1.BackColor = System.Drawing.Color.White
        Me.GLabel1.CustomFormat = Nothing
        Me.GLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.GLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GLabel1.Location = New System.Drawing.Point(0, 0)
        Me.GLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.GLabel1.Name = "GLabel1"
        Me.GLabel1.Numeric = False
        Me.GLabel1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.GLabel1.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.GLabel1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GLabel1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GLabel1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Wheat
        Me.GLabel1.Parameters.FocusColors.BackColors = Nothing
        Me.GLabel1.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GLabel1.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))}
        Me.GLabel1.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GLabel1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GLabel1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.GLabel1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GLabel1.Parameters.UseCompatibletextRendering = True
        Me.GLabel1.RenderType = Dramelio.Controls.ButtonRenderType.GradiantWithBorder
        Me.GLabel1.SelectionStart = 0
        Me.GLabel1.Size = New System.Drawing.Size(418, 25)
        Me.GLabel1.TabIndex = 13
        Me.GLabel1.Text = "Add Extras"
        Me.GLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.GLabel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.GLabel1.WaterMarkText = Nothing
        '
        'flowSUbItems
        '
        Me.flowSUbItems.BackColor = System.Drawing.Color.LightSlateGray
        Me.flowSUbItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.flowSUbItems.ButtonMargin = New System.Windows.Forms.Padding(0)
        Me.flowSUbItems.ButtonPadding = New System.Windows.Forms.Padding(0)
        Me.flowSUbItems.ButtonSize = New System.Drawing.Size(0, 0)
        Me.flowSUbItems.ColumnCount = 3
        Me.flowSUbItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowSUbItems.Location = New System.Drawing.Point(1, 26)
        Me.flowSUbItems.Margin = New System.Windows.Forms.Padding(1)
        Me.flowSUbItems.Name = "flowSUbItems"
        Me.flowSUbItems.ScrollHeight = 30
        Me.flowSUbItems.ScrollWidth = 414
        Me.flowSUbItems.ShowMoveButtons = True
        Me.flowSUbItems.Size = New System.Drawing.Size(416, 287)
        Me.flowSUbItems.TabIndex = 1
        Me.flowSUbItems.VisiblieColumnCount = 3
        Me.flowSUbItems.VisibliRowCount = 7
        '
        'lblPrice
        '
        Me.lblPrice.BackColor = System.Drawing.Color.White
        Me.lblPrice.CustomFormat = Nothing
        Me.lblPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrice.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPrice.Location = New System.Drawing.Point(732, 0)
        Me.lblPrice.Margin = New System.Windows.Forms.Padding(0)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Numeric = False
        Me.lblPrice.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.lblPrice.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.lblPrice.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblPrice.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPrice.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Fresh
        Me.lblPrice.Parameters.FocusColors.BackColors = Nothing
        Me.lblPrice.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblPrice.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblPrice.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblPrice.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblPrice.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.lblPrice.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblPrice.Parameters.UseCompatibletextRendering = True
        Me.lblPrice.RenderType = Dramelio.Controls.ButtonRenderType.GradiantWithBorder
        Me.lblPrice.SelectionStart = 0
        Me.lblPrice.Size = New System.Drawing.Size(111, 47)
        Me.lblPrice.TabIndex = 12
        Me.lblPrice.Text = "$0.00"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblPrice.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblPrice.WaterMarkText = Nothing
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.Bitmap = Nothing
        Me.tblAll.SetColumnSpan(Me.btnOK, 4)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Location = New System.Drawing.Point(3, 367)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnOK.MinimumSize = New System.Drawing.Size(24, 0)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(5, 2, 3, 2)
        Me.btnOK.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOK.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnOK.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Exodus
        Me.btnOK.Parameters.FocusColors.BackColors = Nothing
        Me.btnOK.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOK.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnOK.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOK.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.UseCompatibletextRendering = True
        Me.btnOK.Parameters.UseMouseDownEffect = True
        Me.btnOK.RenderType = Dramelio.Controls.ButtonRenderType.GradiantWithBorder
        Me.btnOK.Size = New System.Drawing.Size(837, 40)
        Me.btnOK.TabIndex = 13
        Me.btnOK.Text = "Back To Menu"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CaseItemOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.tblAll)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "CaseItemOptions"
        Me.Size = New System.Drawing.Size(843, 409)
        Me.tblAll.ResumeLayout(False)
        Me.tblAll.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtComment As Dramelio.POS.UI.POSTextBox
    Friend WithEvents flowSUbItems As Dramelio.Controls.ScrollTBlyt
    Friend WithEvents FlowOptions As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnOK As Dramelio.Controls.gButton
    Friend WithEvents lblPrice As Dramelio.Controls.gLabel
    Friend WithEvents GLabel1 As Dramelio.Controls.gLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
