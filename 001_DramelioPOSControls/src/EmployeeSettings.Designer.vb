<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeSettings
    Inherits Dramelio.POS.UI.Forms.BaseControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtOldCode = New Dramelio.POS.Controls.LabelTextBox
        Me.XpCaption2 = New Dramelio.Controls.gLabel
        Me.txtUserName = New Dramelio.POS.Controls.LabelTextBox
        Me.txtPassword = New Dramelio.POS.Controls.LabelTextBox
        Me.txtNewCode = New Dramelio.POS.Controls.LabelTextBox
        Me.chkClosing = New Dramelio.Controls.gCheckBox
        Me.rdFlpRight = New Dramelio.Controls.gRadioButton
        Me.rdFlpLeft = New Dramelio.Controls.gRadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 228.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 84.75499!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.24501!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtOldCode, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.XpCaption2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtUserName, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPassword, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNewCode, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkClosing, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.rdFlpRight, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.rdFlpLeft, 1, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(792, 317)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'txtOldCode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtOldCode, 2)
        Me.txtOldCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOldCode.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOldCode.ForeColor = System.Drawing.Color.White
        Me.txtOldCode.Location = New System.Drawing.Point(0, 40)
        Me.txtOldCode.Margin = New System.Windows.Forms.Padding(0)
        Me.txtOldCode.MaxLength = 32767
        Me.txtOldCode.Name = "txtOldCode"
        Me.txtOldCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(64)
        Me.txtOldCode.ShowKeyBoardButton = True
        Me.txtOldCode.Size = New System.Drawing.Size(706, 38)
        Me.txtOldCode.TabIndex = 29
        Me.txtOldCode.Text = "0"
        Me.txtOldCode.Title = "Old Code:"
        Me.txtOldCode.TitleWidth = 224
        Me.txtOldCode.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'XpCaption2
        '
        Me.XpCaption2.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.XpCaption2, 3)
        Me.XpCaption2.CustomFormat = Nothing
        Me.XpCaption2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption2.FocussedColor = System.Drawing.Color.Transparent
        Me.XpCaption2.FocussedForeColor = System.Drawing.Color.Transparent
        Me.XpCaption2.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption2.ForeColor = System.Drawing.Color.White
        Me.XpCaption2.Location = New System.Drawing.Point(3, 0)
        Me.XpCaption2.Name = "XpCaption2"
        Me.XpCaption2.NotFocussedColor = System.Drawing.Color.Transparent
        Me.XpCaption2.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.XpCaption2.Numeric = False
        Me.XpCaption2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))}
        Me.XpCaption2.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpCaption2.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.XpCaption2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XpCaption2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.MetalShining
        Me.XpCaption2.Parameters.FocusColors.BackColors = Nothing
        Me.XpCaption2.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.XpCaption2.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.XpCaption2.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.XpCaption2.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(153, Byte), Integer))}
        Me.XpCaption2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.XpCaption2.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.XpCaption2.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.XpCaption2.Parameters.TextTheme.ShadowOpacity = 100
        Me.XpCaption2.Parameters.UseCompatibletextRendering = True
        Me.XpCaption2.RenderType = Dramelio.Controls.ButtonRenderType.Metal
        Me.XpCaption2.SelectionStart = 12
        Me.XpCaption2.Size = New System.Drawing.Size(786, 40)
        Me.XpCaption2.TabIndex = 11
        Me.XpCaption2.Text = " Employee Settings"
        Me.XpCaption2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.XpCaption2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.XpCaption2.WaterMarkText = Nothing
        '
        'txtUserName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtUserName, 2)
        Me.txtUserName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUserName.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.ForeColor = System.Drawing.Color.White
        Me.txtUserName.Location = New System.Drawing.Point(0, 117)
        Me.txtUserName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtUserName.MaxLength = 32767
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(33)
        Me.txtUserName.ShowKeyBoardButton = True
        Me.txtUserName.Size = New System.Drawing.Size(706, 38)
        Me.txtUserName.TabIndex = 26
        Me.txtUserName.Title = "User name:"
        Me.txtUserName.TitleWidth = 224
        Me.txtUserName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtPassword
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPassword, 2)
        Me.txtPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.Color.White
        Me.txtPassword.Location = New System.Drawing.Point(0, 155)
        Me.txtPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPassword.MaxLength = 32767
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(64)
        Me.txtPassword.ShowKeyBoardButton = True
        Me.txtPassword.Size = New System.Drawing.Size(706, 38)
        Me.txtPassword.TabIndex = 25
        Me.txtPassword.Title = "Password:"
        Me.txtPassword.TitleWidth = 224
        Me.txtPassword.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtNewCode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtNewCode, 2)
        Me.txtNewCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNewCode.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewCode.ForeColor = System.Drawing.Color.White
        Me.txtNewCode.Location = New System.Drawing.Point(0, 78)
        Me.txtNewCode.Margin = New System.Windows.Forms.Padding(0)
        Me.txtNewCode.MaxLength = 32767
        Me.txtNewCode.Name = "txtNewCode"
        Me.txtNewCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(64)
        Me.txtNewCode.ShowKeyBoardButton = True
        Me.txtNewCode.Size = New System.Drawing.Size(706, 39)
        Me.txtNewCode.TabIndex = 27
        Me.txtNewCode.Text = "0"
        Me.txtNewCode.Title = "New Code:"
        Me.txtNewCode.TitleWidth = 224
        Me.txtNewCode.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'chkClosing
        '
        Me.chkClosing.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.chkClosing.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkClosing.ForeColor = System.Drawing.Color.Black
        Me.chkClosing.Location = New System.Drawing.Point(228, 193)
        Me.chkClosing.Margin = New System.Windows.Forms.Padding(0)
        Me.chkClosing.Name = "chkClosing"
        Me.chkClosing.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke}
        Me.chkClosing.Parameters.CheckedColors.BorderColor = System.Drawing.Color.White
        Me.chkClosing.Parameters.CheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.chkClosing.Parameters.CheckedColors.ForeColor = System.Drawing.Color.Black
        Me.chkClosing.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Vertical
        Me.chkClosing.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.chkClosing.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.chkClosing.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.chkClosing.Parameters.UnCheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.chkClosing.Parameters.UnCheckedColors.BorderColor = System.Drawing.Color.Black
        Me.chkClosing.Parameters.UnCheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.chkClosing.Parameters.UseCompatibletextRendering = True
        Me.chkClosing.RenderType = Dramelio.Controls.SelectionBoxRenderType.Metal
        Me.chkClosing.Size = New System.Drawing.Size(410, 38)
        Me.chkClosing.TabIndex = 30
        Me.chkClosing.Text = "Use Change Screen After Closing Tables"
        Me.chkClosing.UseVisualStyleBackColor = False
        '
        'rdFlpRight
        '
        Me.rdFlpRight.Checked = True
        Me.rdFlpRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdFlpRight.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdFlpRight.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdFlpRight.Location = New System.Drawing.Point(231, 234)
        Me.rdFlpRight.Name = "rdFlpRight"
        Me.rdFlpRight.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.rdFlpRight.Parameters.CheckedColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.rdFlpRight.Parameters.CheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpRight.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdFlpRight.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Textile
        Me.rdFlpRight.Parameters.MouseHoverColors.BackColors = Nothing
        Me.rdFlpRight.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdFlpRight.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpRight.Parameters.UnCheckedColors.BackColors = Nothing
        Me.rdFlpRight.Parameters.UnCheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpRight.Parameters.UseCompatibletextRendering = True
        Me.rdFlpRight.RenderType = Dramelio.Controls.SelectionBoxRenderType.Metal
        Me.rdFlpRight.Size = New System.Drawing.Size(472, 32)
        Me.rdFlpRight.TabIndex = 31
        Me.rdFlpRight.TabStop = True
        Me.rdFlpRight.Text = " Align to right"
        '
        'rdFlpLeft
        '
        Me.rdFlpLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdFlpLeft.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdFlpLeft.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdFlpLeft.Location = New System.Drawing.Point(231, 272)
        Me.rdFlpLeft.Name = "rdFlpLeft"
        Me.rdFlpLeft.Parameters.CheckedColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.rdFlpLeft.Parameters.CheckedColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.rdFlpLeft.Parameters.CheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpLeft.Parameters.CheckedColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdFlpLeft.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Textile
        Me.rdFlpLeft.Parameters.MouseHoverColors.BackColors = Nothing
        Me.rdFlpLeft.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdFlpLeft.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpLeft.Parameters.UnCheckedColors.BackColors = Nothing
        Me.rdFlpLeft.Parameters.UnCheckedColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.rdFlpLeft.Parameters.UseCompatibletextRendering = True
        Me.rdFlpLeft.RenderType = Dramelio.Controls.SelectionBoxRenderType.Metal
        Me.rdFlpLeft.Size = New System.Drawing.Size(472, 32)
        Me.rdFlpLeft.TabIndex = 32
        Me.rdFlpLeft.Text = " Align to left"
        '
        'EmployeeSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "EmployeeSettings"
        Me.ShowSaveNew = False
        Me.Size = New System.Drawing.Size(792, 317)
        Me.SuspendLoggOff = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents XpCaption2 As Dramelio.Controls.gLabel
    Friend WithEvents txtUserName As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtPassword As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtNewCode As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtOldCode As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents chkClosing As Dramelio.Controls.gCheckBox
    Friend WithEvents rdFlpRight As Dramelio.Controls.gRadioButton
    Friend WithEvents rdFlpLeft As Dramelio.Controls.gRadioButton

End Class
