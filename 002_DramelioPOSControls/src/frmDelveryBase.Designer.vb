<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDelveryBase
    Inherits Dramelio.POS.UI.Forms.frmBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            Dramelio.POS.UI.Forms.POSForms.FormHide(Me)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDelveryBase))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitle = New Dramelio.Controls.gLabel()
        Me.gaHistory = New Dramelio.Controls.gButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gaPhone5 = New Dramelio.Controls.gButton()
        Me.gaPhone3 = New Dramelio.Controls.gButton()
        Me.gaPhone2 = New Dramelio.Controls.gButton()
        Me.gaPhone1 = New Dramelio.Controls.gButton()
        Me.GaButton1 = New Dramelio.Controls.gButton()
        Me.KPPhone = New Dramelio.Controls.gKeyPad()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.gaPhone10 = New Dramelio.Controls.gButton()
        Me.gaPhone9 = New Dramelio.Controls.gButton()
        Me.gaPhone7 = New Dramelio.Controls.gButton()
        Me.gaPhone6 = New Dramelio.Controls.gButton()
        Me.GaButton10 = New Dramelio.Controls.gButton()
        Me.SearchLoader = New System.ComponentModel.BackgroundWorker()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 323.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gaHistory, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.KPPhone, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 2, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 310.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1218, 685)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 3)
        Me.lblTitle.CustomFormat = Nothing
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.FocussedColor = System.Drawing.Color.Transparent
        Me.lblTitle.FocussedForeColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.NotFocussedColor = System.Drawing.Color.Transparent
        Me.lblTitle.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.lblTitle.Numeric = False
        Me.lblTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))}
        Me.lblTitle.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTitle.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Blue
        Me.lblTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(144, Byte), Integer))}
        Me.lblTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(153, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(136, Byte), Integer), CType(CType(153, Byte), Integer))}
        Me.lblTitle.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer), CType(CType(169, Byte), Integer))
        Me.lblTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.lblTitle.Parameters.TextTheme.ShadowOpacity = 100
        Me.lblTitle.Parameters.UseCompatibletextRendering = True
        Me.lblTitle.RenderType = Dramelio.Controls.ButtonRenderType.iOS4
        Me.lblTitle.SelectionStart = 0
        Me.lblTitle.Size = New System.Drawing.Size(1218, 50)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "Customer Phone"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblTitle.WaterMarkText = Nothing
        '
        'gaHistory
        '
        Me.gaHistory.BackColor = System.Drawing.Color.Navy
        Me.gaHistory.Bitmap = Nothing
        Me.gaHistory.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaHistory.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaHistory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaHistory.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaHistory.ForeColor = System.Drawing.Color.White
        Me.gaHistory.Location = New System.Drawing.Point(450, 403)
        Me.gaHistory.Name = "gaHistory"
        Me.gaHistory.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.gaHistory.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.gaHistory.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaHistory.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.gaHistory.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Coral
        Me.gaHistory.Parameters.FocusColors.BackColors = Nothing
        Me.gaHistory.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaHistory.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.gaHistory.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaHistory.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaHistory.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.gaHistory.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaHistory.Parameters.UseCompatibletextRendering = True
        Me.gaHistory.Parameters.UseMouseDownEffect = True
        Me.gaHistory.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaHistory.Size = New System.Drawing.Size(317, 50)
        Me.gaHistory.TabIndex = 4
        Me.gaHistory.Text = "History"
        Me.gaHistory.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gaPhone5)
        Me.Panel1.Controls.Add(Me.gaPhone3)
        Me.Panel1.Controls.Add(Me.gaPhone2)
        Me.Panel1.Controls.Add(Me.gaPhone1)
        Me.Panel1.Controls.Add(Me.GaButton1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(441, 304)
        Me.Panel1.TabIndex = 2
        '
        'gaPhone5
        '
        Me.gaPhone5.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone5.Bitmap = Nothing
        Me.gaPhone5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone5.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone5.ForeColor = System.Drawing.Color.Black
        Me.gaPhone5.Location = New System.Drawing.Point(0, 180)
        Me.gaPhone5.Name = "gaPhone5"
        Me.gaPhone5.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone5.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone5.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone5.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone5.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone5.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone5.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone5.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone5.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone5.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone5.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone5.Parameters.UseCompatibletextRendering = True
        Me.gaPhone5.Parameters.UseMouseDownEffect = True
        Me.gaPhone5.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone5.Size = New System.Drawing.Size(441, 60)
        Me.gaPhone5.TabIndex = 4
        Me.gaPhone5.Text = "1212"
        Me.gaPhone5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone3
        '
        Me.gaPhone3.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone3.Bitmap = Nothing
        Me.gaPhone3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone3.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone3.ForeColor = System.Drawing.Color.Black
        Me.gaPhone3.Location = New System.Drawing.Point(0, 120)
        Me.gaPhone3.Name = "gaPhone3"
        Me.gaPhone3.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone3.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone3.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone3.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone3.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone3.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone3.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone3.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone3.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone3.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone3.Parameters.UseCompatibletextRendering = True
        Me.gaPhone3.Parameters.UseMouseDownEffect = True
        Me.gaPhone3.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone3.Size = New System.Drawing.Size(441, 60)
        Me.gaPhone3.TabIndex = 3
        Me.gaPhone3.Text = "1917"
        Me.gaPhone3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone2
        '
        Me.gaPhone2.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone2.Bitmap = Nothing
        Me.gaPhone2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone2.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone2.ForeColor = System.Drawing.Color.Black
        Me.gaPhone2.Location = New System.Drawing.Point(0, 60)
        Me.gaPhone2.Name = "gaPhone2"
        Me.gaPhone2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone2.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone2.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone2.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone2.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone2.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone2.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone2.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone2.Parameters.UseCompatibletextRendering = True
        Me.gaPhone2.Parameters.UseMouseDownEffect = True
        Me.gaPhone2.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone2.Size = New System.Drawing.Size(441, 60)
        Me.gaPhone2.TabIndex = 2
        Me.gaPhone2.Text = "1646"
        Me.gaPhone2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone1
        '
        Me.gaPhone1.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone1.Bitmap = Nothing
        Me.gaPhone1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone1.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone1.ForeColor = System.Drawing.Color.Black
        Me.gaPhone1.Location = New System.Drawing.Point(0, 0)
        Me.gaPhone1.Name = "gaPhone1"
        Me.gaPhone1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone1.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone1.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone1.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone1.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone1.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone1.Parameters.UseCompatibletextRendering = True
        Me.gaPhone1.Parameters.UseMouseDownEffect = True
        Me.gaPhone1.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone1.Size = New System.Drawing.Size(441, 60)
        Me.gaPhone1.TabIndex = 1
        Me.gaPhone1.Text = "1718"
        Me.gaPhone1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GaButton1
        '
        Me.GaButton1.AutoSize = True
        Me.GaButton1.BackColor = System.Drawing.Color.Navy
        Me.GaButton1.Bitmap = Nothing
        Me.GaButton1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.GaButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GaButton1.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.GaButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GaButton1.Location = New System.Drawing.Point(0, 0)
        Me.GaButton1.Name = "GaButton1"
        Me.GaButton1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.GaButton1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton1.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GaButton1.Parameters.FocusColors.BackColors = Nothing
        Me.GaButton1.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton1.Parameters.MouseDownColors.BackColors = Nothing
        Me.GaButton1.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GaButton1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton1.Parameters.UseCompatibletextRendering = True
        Me.GaButton1.Parameters.UseMouseDownEffect = True
        Me.GaButton1.RenderType = Dramelio.Controls.ButtonRenderType.OS9
        Me.GaButton1.Size = New System.Drawing.Size(60, 28)
        Me.GaButton1.TabIndex = 0
        Me.GaButton1.Text = "1718"
        Me.GaButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KPPhone
        '
        Me.KPPhone.BackColor = System.Drawing.Color.SlateGray
        Me.KPPhone.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Orange
        Me.KPPhone.CancelImage = CType(resources.GetObject("KPPhone.CancelImage"), System.Drawing.Image)
        Me.KPPhone.CancelTitle = "Cancel  "
        Me.KPPhone.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.KPPhone.CustomFormat = Nothing
        Me.KPPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KPPhone.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Nocktoorn
        Me.KPPhone.EnterImage = CType(resources.GetObject("KPPhone.EnterImage"), System.Drawing.Image)
        Me.KPPhone.EnterTitle = "   Enter"
        Me.KPPhone.FirstTitle = ""
        Me.KPPhone.FocussedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.KPPhone.FocussedForeColor = System.Drawing.Color.White
        Me.KPPhone.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KPPhone.ForeColor = System.Drawing.Color.White
        Me.KPPhone.Format = Dramelio.Controls.StringFormatType.StringTelephone
        Me.KPPhone.Format2 = Dramelio.Controls.StringFormatType.StringNormal
        Me.KPPhone.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.Blue
        Me.KPPhone.IsNumuric = False
        Me.KPPhone.KeysForeColor = System.Drawing.Color.Black
        Me.KPPhone.Location = New System.Drawing.Point(451, 54)
        Me.KPPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.KPPhone.Name = "KPPhone"
        Me.TableLayoutPanel1.SetRowSpan(Me.KPPhone, 2)
        Me.KPPhone.SecondTitle = ""
        Me.KPPhone.ShowCancel = True
        Me.KPPhone.ShowDot = True
        Me.KPPhone.ShowEnter = True
        Me.KPPhone.ShowFirstTitles = False
        Me.KPPhone.ShowFooter = True
        Me.KPPhone.ShowHeader = True
        Me.KPPhone.Size = New System.Drawing.Size(315, 345)
        Me.KPPhone.Style = Dramelio.Controls.gKeyPad.ControlAttachType.None
        Me.KPPhone.TabIndex = 1
        Me.KPPhone.Text2 = "0"
        Me.KPPhone.UseLabels = True
        Me.KPPhone.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KPPhone.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gaPhone10)
        Me.Panel2.Controls.Add(Me.gaPhone9)
        Me.Panel2.Controls.Add(Me.gaPhone7)
        Me.Panel2.Controls.Add(Me.gaPhone6)
        Me.Panel2.Controls.Add(Me.GaButton10)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(773, 96)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(442, 304)
        Me.Panel2.TabIndex = 3
        '
        'gaPhone10
        '
        Me.gaPhone10.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone10.Bitmap = Nothing
        Me.gaPhone10.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone10.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone10.ForeColor = System.Drawing.Color.Black
        Me.gaPhone10.Location = New System.Drawing.Point(0, 180)
        Me.gaPhone10.Name = "gaPhone10"
        Me.gaPhone10.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone10.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone10.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone10.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone10.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone10.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone10.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone10.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone10.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone10.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone10.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone10.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone10.Parameters.UseCompatibletextRendering = True
        Me.gaPhone10.Parameters.UseMouseDownEffect = True
        Me.gaPhone10.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone10.Size = New System.Drawing.Size(442, 60)
        Me.gaPhone10.TabIndex = 4
        Me.gaPhone10.Text = "1718"
        Me.gaPhone10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone9
        '
        Me.gaPhone9.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone9.Bitmap = Nothing
        Me.gaPhone9.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone9.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone9.ForeColor = System.Drawing.Color.Black
        Me.gaPhone9.Location = New System.Drawing.Point(0, 120)
        Me.gaPhone9.Name = "gaPhone9"
        Me.gaPhone9.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone9.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone9.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone9.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone9.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone9.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone9.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone9.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone9.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone9.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone9.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone9.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone9.Parameters.UseCompatibletextRendering = True
        Me.gaPhone9.Parameters.UseMouseDownEffect = True
        Me.gaPhone9.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone9.Size = New System.Drawing.Size(442, 60)
        Me.gaPhone9.TabIndex = 3
        Me.gaPhone9.Text = "1718"
        Me.gaPhone9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone7
        '
        Me.gaPhone7.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone7.Bitmap = Nothing
        Me.gaPhone7.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone7.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone7.ForeColor = System.Drawing.Color.Black
        Me.gaPhone7.Location = New System.Drawing.Point(0, 60)
        Me.gaPhone7.Name = "gaPhone7"
        Me.gaPhone7.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone7.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone7.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone7.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone7.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone7.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone7.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone7.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone7.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone7.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone7.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone7.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone7.Parameters.UseCompatibletextRendering = True
        Me.gaPhone7.Parameters.UseMouseDownEffect = True
        Me.gaPhone7.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone7.Size = New System.Drawing.Size(442, 60)
        Me.gaPhone7.TabIndex = 2
        Me.gaPhone7.Text = "1516"
        Me.gaPhone7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'gaPhone6
        '
        Me.gaPhone6.BackColor = System.Drawing.Color.FromArgb(CType(CType(124, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.gaPhone6.Bitmap = Nothing
        Me.gaPhone6.DialogResult = System.Windows.Forms.DialogResult.None
        Me.gaPhone6.Dock = System.Windows.Forms.DockStyle.Top
        Me.gaPhone6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gaPhone6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.gaPhone6.ForeColor = System.Drawing.Color.Black
        Me.gaPhone6.Location = New System.Drawing.Point(0, 0)
        Me.gaPhone6.Name = "gaPhone6"
        Me.gaPhone6.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.gaPhone6.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.gaPhone6.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone6.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gaPhone6.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.WhiteLeft
        Me.gaPhone6.Parameters.FocusColors.BackColors = Nothing
        Me.gaPhone6.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone6.Parameters.MouseDownColors.BackColors = Nothing
        Me.gaPhone6.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone6.Parameters.MouseHoverColors.BackColors = Nothing
        Me.gaPhone6.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.gaPhone6.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.gaPhone6.Parameters.UseCompatibletextRendering = True
        Me.gaPhone6.Parameters.UseMouseDownEffect = True
        Me.gaPhone6.RenderType = Dramelio.Controls.ButtonRenderType.AquaRounded
        Me.gaPhone6.Size = New System.Drawing.Size(442, 60)
        Me.gaPhone6.TabIndex = 1
        Me.gaPhone6.Text = "1347"
        Me.gaPhone6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GaButton10
        '
        Me.GaButton10.AutoSize = True
        Me.GaButton10.BackColor = System.Drawing.Color.Navy
        Me.GaButton10.Bitmap = Nothing
        Me.GaButton10.DialogResult = System.Windows.Forms.DialogResult.None
        Me.GaButton10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GaButton10.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Bold)
        Me.GaButton10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GaButton10.Location = New System.Drawing.Point(0, 0)
        Me.GaButton10.Name = "GaButton10"
        Me.GaButton10.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.GaButton10.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton10.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GaButton10.Parameters.FocusColors.BackColors = Nothing
        Me.GaButton10.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton10.Parameters.MouseDownColors.BackColors = Nothing
        Me.GaButton10.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton10.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GaButton10.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GaButton10.Parameters.UseCompatibletextRendering = True
        Me.GaButton10.Parameters.UseMouseDownEffect = True
        Me.GaButton10.RenderType = Dramelio.Controls.ButtonRenderType.OS9
        Me.GaButton10.Size = New System.Drawing.Size(60, 28)
        Me.GaButton10.TabIndex = 0
        Me.GaButton10.Text = "1718"
        Me.GaButton10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SearchLoader
        '
        '
        'frmDelveryBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(1218, 685)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.Name = "frmDelveryBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KPPhone As Dramelio.Controls.gKeyPad
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents gaPhone5 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone3 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone2 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone1 As Dramelio.Controls.gButton
    Friend WithEvents GaButton1 As Dramelio.Controls.gButton
    Friend WithEvents gaHistory As Dramelio.Controls.gButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gaPhone10 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone9 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone7 As Dramelio.Controls.gButton
    Friend WithEvents gaPhone6 As Dramelio.Controls.gButton
    Friend WithEvents GaButton10 As Dramelio.Controls.gButton
    Friend WithEvents lblTitle As Dramelio.Controls.gLabel
    Friend WithEvents SearchLoader As System.ComponentModel.BackgroundWorker

End Class
