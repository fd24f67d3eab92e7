<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CreditCardDataEntry
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CreditCardDataEntry))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.kpCardNumber = New Dramelio.Controls.gKeyPad()
        Me.cboMonth = New Dramelio.Controls.GaComboBox()
        Me.cboYear = New Dramelio.Controls.GaComboBox()
        Me.btnOk = New Dramelio.Controls.gButton()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.kpCardNumber, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboMonth, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboYear, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnOk, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(511, 399)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Expiration Date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(1, 11, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(140, 33)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Card Number:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'kpCardNumber
        '
        Me.kpCardNumber.BackColor = System.Drawing.Color.Transparent
        Me.kpCardNumber.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Yellow
        Me.kpCardNumber.CancelImage = CType(resources.GetObject("kpCardNumber.CancelImage"), System.Drawing.Image)
        Me.kpCardNumber.CancelTitle = "Cancel  "
        Me.kpCardNumber.ColorStyle = Dramelio.Controls.FadedColorStyle.Yellow
        Me.TableLayoutPanel1.SetColumnSpan(Me.kpCardNumber, 2)
        Me.kpCardNumber.CustomFormat = Nothing
        Me.kpCardNumber.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Yellow
        Me.kpCardNumber.EnterImage = CType(resources.GetObject("kpCardNumber.EnterImage"), System.Drawing.Image)
        Me.kpCardNumber.EnterTitle = "   Enter"
        Me.kpCardNumber.FirstTitle = ""
        Me.kpCardNumber.FocussedColor = System.Drawing.Color.Empty
        Me.kpCardNumber.FocussedForeColor = System.Drawing.Color.Empty
        Me.kpCardNumber.Format = Dramelio.Controls.StringFormatType.Normal
        Me.kpCardNumber.Format2 = Dramelio.Controls.StringFormatType.Normal
        Me.kpCardNumber.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.Pink
        Me.kpCardNumber.Location = New System.Drawing.Point(169, 43)
        Me.kpCardNumber.Name = "kpCardNumber"
        Me.kpCardNumber.PasswordChar = Global.Microsoft.VisualBasic.ChrW(64)
        Me.kpCardNumber.SecondTitle = ""
        Me.kpCardNumber.ShowDot = True
        Me.kpCardNumber.ShowFirstTitles = False
        Me.kpCardNumber.Size = New System.Drawing.Size(339, 313)
        Me.kpCardNumber.Style = Dramelio.Controls.gKeyPad.ControlAttachType.None
        Me.kpCardNumber.TabIndex = 1
        Me.kpCardNumber.Text2 = "0"
        Me.kpCardNumber.UseLabels = False
        Me.kpCardNumber.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kpCardNumber.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kpCardNumber.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'cboMonth
        '
        Me.cboMonth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMonth.FocussedColor = System.Drawing.Color.Transparent
        Me.cboMonth.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboMonth.FormattingEnabled = True
        Me.cboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.cboMonth.Location = New System.Drawing.Point(169, 3)
        Me.cboMonth.Name = "cboMonth"
        Me.cboMonth.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboMonth.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboMonth.Size = New System.Drawing.Size(166, 28)
        Me.cboMonth.TabIndex = 2
        '
        'cboYear
        '
        Me.cboYear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboYear.FocussedColor = System.Drawing.Color.Transparent
        Me.cboYear.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboYear.FormattingEnabled = True
        Me.cboYear.Location = New System.Drawing.Point(341, 3)
        Me.cboYear.Name = "cboYear"
        Me.cboYear.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboYear.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboYear.Size = New System.Drawing.Size(167, 28)
        Me.cboYear.TabIndex = 2
        '
        'btnOk
        '
        Me.btnOk.Bitmap = Nothing
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnOk.Location = New System.Drawing.Point(169, 359)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOk.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnOk.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOk.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Green
        Me.btnOk.Parameters.FocusColors.BackColors = Nothing
        Me.btnOk.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOk.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.UseCompatibletextRendering = True
        Me.btnOk.Parameters.UseMouseDownEffect = True
        Me.btnOk.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.btnOk.Size = New System.Drawing.Size(166, 40)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "Ok"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCancel
        '
        Me.btnCancel.Bitmap = Nothing
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.Location = New System.Drawing.Point(341, 359)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.btnCancel.Size = New System.Drawing.Size(167, 40)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CreditCardDataEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CreditCardDataEntry"
        Me.Size = New System.Drawing.Size(511, 399)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents kpCardNumber As Dramelio.Controls.gKeyPad
    Friend WithEvents cboMonth As Dramelio.Controls.GaComboBox
    Friend WithEvents cboYear As Dramelio.Controls.GaComboBox
    Friend WithEvents btnOk As Dramelio.Controls.gButton
    Friend WithEvents btnCancel As Dramelio.Controls.gButton

End Class
