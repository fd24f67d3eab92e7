<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits Dramelio.POS.UI.Forms.frmMasterChild

    'Form overrides dispose to clean up the component list.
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
        Dim DefaultContainerRenderer3 As Dramelio.Controls.ContainerRenders.DefaultContainerRenderer = New Dramelio.Controls.ContainerRenders.DefaultContainerRenderer()
        Me.Lctl = New PRINOZO.LoginControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pcbLogo = New Dramelio.Controls.GaPictureBox()
        Me.lblTitle = New Dramelio.POS.UI.POSLabel()
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.pcbBg = New System.Windows.Forms.PictureBox()
        Me.CalculatorBox1 = New Dramelio.Controls.CalculatorBox()
        Me.lblNow = New Dramelio.POS.UI.POSLabel()
        Me.GradiantPanel1 = New Dramelio.Controls.GradiantPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1.SuspendLayout()
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcbBg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradiantPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lctl
        '
        Me.Lctl.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Lctl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lctl.ForeColor = System.Drawing.Color.White
        Me.Lctl.Location = New System.Drawing.Point(0, 0)
        Me.Lctl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Lctl.Name = "Lctl"
        Me.Lctl.Size = New System.Drawing.Size(405, 282)
        Me.Lctl.TabIndex = 0
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.pcbLogo)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(761, 64)
        Me.Panel1.TabIndex = 21
        '
        'pcbLogo
        '
        Me.pcbLogo.Dock = System.Windows.Forms.DockStyle.Right
        Me.pcbLogo.EnableFading = True
        Me.pcbLogo.InactiveGradiantMediumColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pcbLogo.InactiveGradientHighColor = System.Drawing.Color.SlateGray
        Me.pcbLogo.InactiveGradientLowColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pcbLogo.Location = New System.Drawing.Point(565, 0)
        Me.pcbLogo.Name = "pcbLogo"
        Me.pcbLogo.Size = New System.Drawing.Size(196, 64)
        Me.pcbLogo.TabIndex = 19
        Me.pcbLogo.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTitle.CustomFormat = Nothing
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.IsMarked = False
        Me.lblTitle.KeyboardFormTitle = Nothing
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Numeric = False
        Me.lblTitle.OpenKeybaordOnFocus = False
        Me.lblTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.lblTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.UseCompatibletextRendering = True
        Me.lblTitle.RenderType = Dramelio.Controls.ButtonRenderType.Standard
        Me.lblTitle.SelectionStart = 0
        Me.lblTitle.Size = New System.Drawing.Size(761, 64)
        Me.lblTitle.TabIndex = 8
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblTitle.UseCompatibleTextRendering = True
        Me.lblTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblTitle.WaterMarkText = Nothing
        '
        'pcbBg
        '
        Me.pcbBg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pcbBg.Location = New System.Drawing.Point(3, 73)
        Me.pcbBg.Name = "pcbBg"
        Me.pcbBg.Size = New System.Drawing.Size(196, 282)
        Me.pcbBg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pcbBg.TabIndex = 20
        Me.pcbBg.TabStop = False
        '
        'CalculatorBox1
        '
        Me.CalculatorBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CalculatorBox1.Dock = System.Windows.Forms.DockStyle.Right
        Me.CalculatorBox1.FunctionColor = System.Drawing.Color.DarkGray
        Me.CalculatorBox1.FunctionForeColor = System.Drawing.Color.Black
        Me.CalculatorBox1.Location = New System.Drawing.Point(572, 360)
        Me.CalculatorBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.CalculatorBox1.Name = "CalculatorBox1"
        Me.CalculatorBox1.PreferedHeight = 250
        Me.CalculatorBox1.PreferedWidth = 250
        Me.CalculatorBox1.ResetColor = System.Drawing.Color.LightSteelBlue
        Me.CalculatorBox1.ResetForeColor = System.Drawing.Color.Empty
        Me.CalculatorBox1.ResultBackColor = System.Drawing.Color.SlateGray
        Me.CalculatorBox1.ResultFont = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalculatorBox1.ResultForeColor = System.Drawing.Color.White
        Me.CalculatorBox1.ShowOnClick = True
        Me.CalculatorBox1.Size = New System.Drawing.Size(39, 41)
        Me.CalculatorBox1.TabIndex = 15
        Me.CalculatorBox1.Value = 0.0R
        '
        'lblNow
        '
        Me.lblNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblNow.CustomFormat = Nothing
        Me.lblNow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblNow.ForeColor = System.Drawing.Color.White
        Me.lblNow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNow.IsMarked = False
        Me.lblNow.KeyboardFormTitle = Nothing
        Me.lblNow.Location = New System.Drawing.Point(0, 358)
        Me.lblNow.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNow.Name = "lblNow"
        Me.lblNow.Numeric = False
        Me.lblNow.OpenKeybaordOnFocus = False
        Me.lblNow.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.lblNow.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblNow.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNow.Parameters.FocusColors.BackColors = Nothing
        Me.lblNow.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblNow.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblNow.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblNow.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblNow.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblNow.Parameters.UseCompatibletextRendering = True
        Me.lblNow.RenderType = Dramelio.Controls.ButtonRenderType.Standard
        Me.lblNow.SelectionStart = 0
        Me.lblNow.Size = New System.Drawing.Size(202, 45)
        Me.lblNow.TabIndex = 1
        Me.lblNow.Text = "3"
        Me.lblNow.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.lblNow.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.lblNow.UseCompatibleTextRendering = True
        Me.lblNow.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.lblNow.WaterMarkText = Nothing
        '
        'GradiantPanel1
        '
        Me.GradiantPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GradiantPanel1.Color1 = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.GradiantPanel1.Color2 = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.GradiantPanel1, 2)
        Me.GradiantPanel1.Controls.Add(Me.Lctl)
        Me.GradiantPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradiantPanel1.GradStyle = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.GradiantPanel1.IsGradiant = False
        Me.GradiantPanel1.Location = New System.Drawing.Point(205, 73)
        Me.GradiantPanel1.Name = "GradiantPanel1"
        Me.GradiantPanel1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(128, Byte), Integer))}
        Me.GradiantPanel1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GradiantPanel1.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GradiantPanel1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.GradiantPanel1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.GradiantPanel1.Parameters.UseCompatibletextRendering = True
        Me.GradiantPanel1.Render = DefaultContainerRenderer3
        Me.GradiantPanel1.Size = New System.Drawing.Size(405, 282)
        Me.GradiantPanel1.TabIndex = 18
        '
        'tmr
        '
        Me.tmr.Enabled = True
        Me.tmr.Interval = 60000
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 209.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 202.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblNow, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.GradiantPanel1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pcbBg, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.CalculatorBox1, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(613, 403)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'frmLogin2
        '
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "frmLogin2"
        Me.Text = "frmLogin2"
        Me.Panel1.ResumeLayout(False)
        CType(Me.pcbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcbBg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradiantPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblNow As Dramelio.POS.UI.POSLabel
    Friend WithEvents GradiantPanel1 As Dramelio.Controls.GradiantPanel
    Friend WithEvents CalculatorBox1 As Dramelio.Controls.CalculatorBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As Dramelio.POS.UI.POSLabel
    Friend WithEvents pcbLogo As Dramelio.Controls.GaPictureBox
    Friend WithEvents pcbBg As System.Windows.Forms.PictureBox
    Friend WithEvents Lctl As PRINOZO.LoginControl
    Friend WithEvents tmr As System.Windows.Forms.Timer
End Class
