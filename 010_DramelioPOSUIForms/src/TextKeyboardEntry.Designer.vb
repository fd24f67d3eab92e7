<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TextKeyboardEntry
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.KeyBoard1 = New Dramelio.Controls.KeyBoard()
        Me.PosTextBox1 = New Dramelio.POS.UI.POSTextBox()
        Me.PosLabel1 = New Dramelio.Controls.gLabel()
        Me.tblStations = New System.Windows.Forms.TableLayoutPanel()
        Me.btnContinue = New Dramelio.Controls.gButton()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.panelall = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblStations.SuspendLayout()
        Me.panelall.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 98.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.KeyBoard1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosTextBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tblStations, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 141.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(849, 496)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'KeyBoard1
        '
        Me.KeyBoard1.BackColor = System.Drawing.Color.Transparent
        Me.KeyBoard1.ColorStyle = Dramelio.Controls.FadedColorStyle.LiteGraness
        Me.KeyBoard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyBoard1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoard1.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.MODERATEBROWN
        Me.KeyBoard1.KeysBackColor = System.Drawing.Color.Transparent
        Me.KeyBoard1.KeysBackColor2 = System.Drawing.Color.Black
        Me.KeyBoard1.KeysCheckedColor = System.Drawing.Color.SlateGray
        Me.KeyBoard1.KeysFont = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoard1.KeysForeColor = System.Drawing.Color.Black
        Me.KeyBoard1.KeysFunctionColor1 = System.Drawing.Color.Navy
        Me.KeyBoard1.KeysFunctionColor2 = System.Drawing.Color.Transparent
        Me.KeyBoard1.KeysTransparentPercentage = 50
        Me.KeyBoard1.KeysUnCheckedColor = System.Drawing.Color.Maroon
        Me.KeyBoard1.Location = New System.Drawing.Point(11, 180)
        Me.KeyBoard1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KeyBoard1.Name = "KeyBoard1"
        Me.KeyBoard1.SendMainFunctionKeys = True
        Me.KeyBoard1.ShowColorChanger = False
        Me.KeyBoard1.ShowEscape = False
        Me.KeyBoard1.Size = New System.Drawing.Size(826, 248)
        Me.KeyBoard1.TabIndex = 0
        Me.KeyBoard1.Toggled = False
        '
        'PosTextBox1
        '
        Me.PosTextBox1.CustomFormat = Nothing
        Me.PosTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.IsMarked = False
        Me.PosTextBox1.KeyboardFormTitle = Nothing
        Me.PosTextBox1.Location = New System.Drawing.Point(11, 39)
        Me.PosTextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PosTextBox1.Multiline = True
        Me.PosTextBox1.Name = "PosTextBox1"
        Me.PosTextBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.OpenKeybaordOnFocus = False
        Me.PosTextBox1.Size = New System.Drawing.Size(826, 133)
        Me.PosTextBox1.TabIndex = 1
        Me.PosTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.PosTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.PosLabel1, 3)
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PosLabel1.ForeColor = System.Drawing.Color.White
        Me.PosLabel1.Location = New System.Drawing.Point(3, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.PosLabel1.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.PosLabel1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.PosLabel1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PosLabel1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.PALEBLUE
        Me.PosLabel1.Parameters.FocusColors.BackColors = Nothing
        Me.PosLabel1.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.PosLabel1.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(94, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(136, Byte), Integer))}
        Me.PosLabel1.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.PosLabel1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.PosLabel1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.PosLabel1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.PosLabel1.Parameters.UseCompatibletextRendering = True
        Me.PosLabel1.RenderType = Dramelio.Controls.ButtonRenderType.Button
        Me.PosLabel1.Size = New System.Drawing.Size(843, 35)
        Me.PosLabel1.TabIndex = 2
        Me.PosLabel1.UseCompatibleTextRendering = True
        Me.PosLabel1.WaterMarkText = Nothing
        '
        'tblStations
        '
        Me.tblStations.ColumnCount = 2
        Me.tblStations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.Controls.Add(Me.btnContinue, 1, 0)
        Me.tblStations.Controls.Add(Me.btnCancel, 0, 0)
        Me.tblStations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblStations.Location = New System.Drawing.Point(11, 438)
        Me.tblStations.Name = "tblStations"
        Me.tblStations.RowCount = 1
        Me.tblStations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.Size = New System.Drawing.Size(826, 55)
        Me.tblStations.TabIndex = 3
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnContinue.Bitmap = Nothing
        Me.btnContinue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinue.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnContinue.Location = New System.Drawing.Point(416, 0)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnContinue.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnContinue.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnContinue.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnContinue.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.LIME
        Me.btnContinue.Parameters.FocusColors.BackColors = Nothing
        Me.btnContinue.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnContinue.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnContinue.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnContinue.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnContinue.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnContinue.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnContinue.Parameters.UseCompatibletextRendering = True
        Me.btnContinue.Parameters.UseMouseDownEffect = True
        Me.btnContinue.RenderType = Dramelio.Controls.ButtonRenderType.Rounded
        Me.btnContinue.Size = New System.Drawing.Size(407, 55)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Bitmap = Nothing
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Location = New System.Drawing.Point(3, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.MAROON
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.Rounded
        Me.btnCancel.Size = New System.Drawing.Size(407, 55)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelall
        '
        Me.panelall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelall.Controls.Add(Me.TableLayoutPanel1)
        Me.panelall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelall.Location = New System.Drawing.Point(0, 0)
        Me.panelall.Name = "panelall"
        Me.panelall.Size = New System.Drawing.Size(851, 498)
        Me.panelall.TabIndex = 0
        '
        'TextKeyboardEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panelall)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "TextKeyboardEntry"
        Me.Size = New System.Drawing.Size(851, 498)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tblStations.ResumeLayout(False)
        Me.panelall.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KeyBoard1 As Dramelio.Controls.KeyBoard
    Friend WithEvents PosTextBox1 As POSTextBox
    Friend WithEvents panelall As Panel
    Friend WithEvents PosLabel1 As Dramelio.Controls.gLabel
    Friend WithEvents tblStations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents btnContinue As Dramelio.Controls.gButton
End Class
