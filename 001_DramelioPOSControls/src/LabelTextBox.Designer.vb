<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelTextBox
    Inherits System.Windows.Forms.Control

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LabelTextBox))
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCap = New System.Windows.Forms.Label()
        Me.btnShowChar = New Dramelio.Controls.gButton()
        Me.txt = New Dramelio.POS.UI.POSTextBox()
        Me.txtBtn = New Dramelio.POS.Controls.TextKeyBoradButton()
        Me.tblAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.BackColor = System.Drawing.Color.Transparent
        Me.tblAll.ColumnCount = 4
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 0.0!))
        Me.tblAll.Controls.Add(Me.lblCap, 0, 0)
        Me.tblAll.Controls.Add(Me.txt, 1, 0)
        Me.tblAll.Controls.Add(Me.txtBtn, 2, 0)
        Me.tblAll.Controls.Add(Me.btnShowChar, 3, 0)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(0, 0)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 1
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAll.Size = New System.Drawing.Size(252, 23)
        Me.tblAll.TabIndex = 0
        '
        'lblCap
        '
        Me.lblCap.AutoSize = True
        Me.lblCap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCap.Location = New System.Drawing.Point(1, 1)
        Me.lblCap.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCap.Name = "lblCap"
        Me.lblCap.Size = New System.Drawing.Size(84, 1)
        Me.lblCap.TabIndex = 0
        Me.lblCap.Text = "Title"
        Me.lblCap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnShowChar
        '
        Me.btnShowChar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShowChar.Location = New System.Drawing.Point(1, 4)
        Me.btnShowChar.Margin = New System.Windows.Forms.Padding(1)
        Me.btnShowChar.Name = "btnShowChar"
        Me.btnShowChar.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.btnShowChar.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShowChar.Parameters.FocusColors.BackColors = Nothing
        Me.btnShowChar.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnShowChar.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnShowChar.Parameters.UseCompatibletextRendering = True
        Me.btnShowChar.Parameters.UseMouseDownEffect = True
        Me.btnShowChar.RenderType = Dramelio.Controls.ButtonRenderType.System
        Me.btnShowChar.Size = New System.Drawing.Size(84, 18)
        Me.btnShowChar.TabIndex = 3
        Me.btnShowChar.Text = "Show"
        Me.btnShowChar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt
        '
        Me.txt.CustomFormat = Nothing
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.FocussedColor = System.Drawing.Color.Transparent
        Me.txt.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.IsMarked = False
        Me.txt.KeyboardFormTitle = Nothing
        Me.txt.Location = New System.Drawing.Point(87, 1)
        Me.txt.Margin = New System.Windows.Forms.Padding(1)
        Me.txt.Name = "txt"
        Me.txt.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txt.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.OpenKeybaordOnFocus = False
        Me.txt.Size = New System.Drawing.Size(164, 20)
        Me.txt.TabIndex = 1
        Me.txt.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txt.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txt.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtBtn
        '
        Me.txtBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.txtBtn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBtn.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.txtBtn.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.txtBtn.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.txtBtn.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.txtBtn.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtBtn.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.GlassCenter
        Me.txtBtn.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.txtBtn.FadeApperance.IsFaded = True
        Me.txtBtn.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.txtBtn.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.txtBtn.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.txtBtn.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtBtn.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.txtBtn.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.txtBtn.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBtn.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.txtBtn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txtBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBtn.ForeColor = System.Drawing.Color.White
        Me.txtBtn.Image = CType(resources.GetObject("txtBtn.Image"), System.Drawing.Image)
        Me.txtBtn.KeyboardFormTitle = Nothing
        Me.txtBtn.LabelBox = Nothing
        Me.txtBtn.Location = New System.Drawing.Point(252, 0)
        Me.txtBtn.Margin = New System.Windows.Forms.Padding(0)
        Me.txtBtn.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtBtn.Name = "txtBtn"
        Me.txtBtn.Padding = New System.Windows.Forms.Padding(0)
        Me.txtBtn.Size = New System.Drawing.Size(1, 3)
        Me.txtBtn.TabIndex = 2
        Me.txtBtn.TextBox = Me.txt
        '
        'LabelTextBox
        '
        Me.Controls.Add(Me.tblAll)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(252, 23)
        Me.tblAll.ResumeLayout(False)
        Me.tblAll.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCap As System.Windows.Forms.Label
    Friend WithEvents txt As Dramelio.POS.UI.POSTextBox
    Friend WithEvents txtBtn As Dramelio.POS.Controls.TextKeyBoradButton
    Friend WithEvents btnShowChar As Dramelio.Controls.gButton

End Class
