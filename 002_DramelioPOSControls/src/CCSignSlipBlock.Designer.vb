<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CCSignSlipBlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CCSignSlipBlock))
        Me.tblSign = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.KPSign = New Dramelio.Controls.gKeyPad
        Me.lblWaitingSignTitle = New Dramelio.Controls.gLabel
        Me.tblCCSlip = New System.Windows.Forms.TableLayoutPanel
        Me.btnNew = New Dramelio.POS.UI.POSButton
        Me.btnVoid = New Dramelio.POS.UI.POSButton
        Me.btnPrintCC = New Dramelio.POS.UI.POSButton
        Me.btnPrintCheck = New Dramelio.POS.UI.POSButton
        Me.lblSignCCAmount = New Dramelio.POS.UI.POSLabel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.btnBkTxn = New Dramelio.POS.UI.POSButton
        Me.btnNxTxn = New Dramelio.POS.UI.POSButton
        Me.tblSign.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblCCSlip.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblSign
        '
        Me.tblSign.BackColor = System.Drawing.Color.LightSlateGray
        Me.tblSign.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.tblSign.ColumnCount = 2
        Me.tblSign.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 54.22647!))
        Me.tblSign.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 45.77353!))
        Me.tblSign.Controls.Add(Me.TableLayoutPanel1, 1, 1)
        Me.tblSign.Controls.Add(Me.tblCCSlip, 0, 1)
        Me.tblSign.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.tblSign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblSign.Location = New System.Drawing.Point(0, 0)
        Me.tblSign.Name = "tblSign"
        Me.tblSign.Padding = New System.Windows.Forms.Padding(4)
        Me.tblSign.RowCount = 2
        Me.tblSign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.tblSign.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblSign.Size = New System.Drawing.Size(771, 445)
        Me.tblSign.TabIndex = 4
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 297.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.KPSign, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(421, 69)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 352.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(342, 368)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'KPSign
        '
        Me.KPSign.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.KPSign.BackColor = System.Drawing.Color.SlateGray
        Me.KPSign.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Colorful4
        Me.KPSign.CancelImage = CType(resources.GetObject("KPSign.CancelImage"), System.Drawing.Image)
        Me.KPSign.CancelTitle = "Back"
        Me.KPSign.ColorStyle = Dramelio.Controls.FadedColorStyle.Blue
        Me.KPSign.CustomFormat = Nothing
        Me.KPSign.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Colorful2
        Me.KPSign.EnterImage = CType(resources.GetObject("KPSign.EnterImage"), System.Drawing.Image)
        Me.KPSign.EnterTitle = "Adjust"
        Me.KPSign.FirstTitle = "Tips Adjustment"
        Me.KPSign.FocussedColor = System.Drawing.Color.DarkGreen
        Me.KPSign.FocussedForeColor = System.Drawing.Color.White
        Me.KPSign.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KPSign.ForeColor = System.Drawing.Color.White
        Me.KPSign.Format = Dramelio.Controls.StringFormatType.Text
        Me.KPSign.Format2 = Dramelio.Controls.StringFormatType.Text
        Me.KPSign.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.[Default]
        Me.KPSign.KeysForeColor = System.Drawing.Color.Black
        Me.KPSign.Location = New System.Drawing.Point(35, 13)
        Me.KPSign.Margin = New System.Windows.Forms.Padding(13, 5, 13, 5)
        Me.KPSign.Name = "KPSign"
        Me.KPSign.Padding = New System.Windows.Forms.Padding(2)
        Me.KPSign.SecondTitle = ""
        Me.KPSign.ShowCancel = True
        Me.KPSign.ShowDot = True
        Me.KPSign.ShowEnter = True
        Me.KPSign.ShowFirstTitles = True
        Me.KPSign.ShowFooter = True
        Me.KPSign.ShowHeader = True
        Me.KPSign.ShowSecondTitles = True
        Me.KPSign.Size = New System.Drawing.Size(271, 342)
        Me.KPSign.Style = Dramelio.Controls.gKeyPad.ControlAttachType.Linked
        Me.KPSign.TabIndex = 9
        Me.KPSign.Text2 = "0"
        Me.KPSign.UseLabels = True
        Me.KPSign.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KPSign.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblWaitingSignTitle
        '
        Me.lblWaitingSignTitle.BackColor = System.Drawing.Color.SlateGray
        Me.lblWaitingSignTitle.CustomFormat = Nothing
        Me.lblWaitingSignTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWaitingSignTitle.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblWaitingSignTitle.ForeColor = System.Drawing.Color.White
        Me.lblWaitingSignTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblWaitingSignTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWaitingSignTitle.Name = "lblWaitingSignTitle"
        Me.lblWaitingSignTitle.Numeric = False
        Me.lblWaitingSignTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray}
        Me.lblWaitingSignTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblWaitingSignTitle.Parameters.Colors.ForeColor = System.Drawing.Color.White
        Me.lblWaitingSignTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblWaitingSignTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblWaitingSignTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblWaitingSignTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblWaitingSignTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblWaitingSignTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblWaitingSignTitle.Parameters.UseCompatibletextRendering = True
        Me.lblWaitingSignTitle.RenderType = Dramelio.Controls.ButtonRenderType.Normal
        Me.lblWaitingSignTitle.SelectionStart = 0
        Me.lblWaitingSignTitle.Size = New System.Drawing.Size(528, 54)
        Me.lblWaitingSignTitle.TabIndex = 8
        Me.lblWaitingSignTitle.Text = "Waiting For Credit Card Signature Slip"
        Me.lblWaitingSignTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblWaitingSignTitle.WaterMarkText = Nothing
        '
        'tblCCSlip
        '
        Me.tblCCSlip.ColumnCount = 4
        Me.tblCCSlip.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.tblCCSlip.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblCCSlip.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblCCSlip.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.tblCCSlip.Controls.Add(Me.btnNew, 0, 0)
        Me.tblCCSlip.Controls.Add(Me.btnVoid, 3, 0)
        Me.tblCCSlip.Controls.Add(Me.btnPrintCC, 2, 0)
        Me.tblCCSlip.Controls.Add(Me.btnPrintCheck, 1, 0)
        Me.tblCCSlip.Controls.Add(Me.lblSignCCAmount, 0, 1)
        Me.tblCCSlip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCCSlip.Location = New System.Drawing.Point(8, 69)
        Me.tblCCSlip.Name = "tblCCSlip"
        Me.tblCCSlip.RowCount = 2
        Me.tblCCSlip.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.tblCCSlip.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblCCSlip.Size = New System.Drawing.Size(406, 368)
        Me.tblCCSlip.TabIndex = 10
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNew.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnNew.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnNew.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnNew.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNew.FadeApperance.BorderMouseOverColor = System.Drawing.Color.Yellow
        Me.btnNew.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnNew.FadeApperance.IsFaded = True
        Me.btnNew.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnNew.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNew.ForeColor = System.Drawing.Color.White
        Me.btnNew.Location = New System.Drawing.Point(1, 1)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnNew.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNew.Size = New System.Drawing.Size(85, 65)
        Me.btnNew.TabIndex = 16
        Me.btnNew.Text = "New Table"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnVoid
        '
        Me.btnVoid.BackColor = System.Drawing.Color.Brown
        Me.btnVoid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnVoid.FadeApperance.BackColor = System.Drawing.Color.Brown
        Me.btnVoid.FadeApperance.BackColorDark = System.Drawing.Color.Red
        Me.btnVoid.FadeApperance.BackColorMedium = System.Drawing.Color.Maroon
        Me.btnVoid.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnVoid.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnVoid.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FadeApperance.IsFaded = True
        Me.btnVoid.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Red
        Me.btnVoid.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Brown
        Me.btnVoid.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.Maroon
        Me.btnVoid.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnVoid.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVoid.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoid.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.ForeColor = System.Drawing.Color.White
        Me.btnVoid.Location = New System.Drawing.Point(322, 0)
        Me.btnVoid.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnVoid.Name = "btnVoid"
        Me.btnVoid.Padding = New System.Windows.Forms.Padding(0)
        Me.btnVoid.Size = New System.Drawing.Size(81, 67)
        Me.btnVoid.TabIndex = 9
        Me.btnVoid.Text = "Void"
        '
        'btnPrintCC
        '
        Me.btnPrintCC.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintCC.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCC.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrintCC.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrintCC.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPrintCC.FadeApperance.BorderMouseOverColor = System.Drawing.Color.Yellow
        Me.btnPrintCC.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnPrintCC.FadeApperance.IsFaded = True
        Me.btnPrintCC.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrintCC.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCC.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrintCC.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPrintCC.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrintCC.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrintCC.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCC.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnPrintCC.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintCC.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCC.ForeColor = System.Drawing.Color.White
        Me.btnPrintCC.Location = New System.Drawing.Point(204, 1)
        Me.btnPrintCC.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPrintCC.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrintCC.Name = "btnPrintCC"
        Me.btnPrintCC.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrintCC.Size = New System.Drawing.Size(114, 65)
        Me.btnPrintCC.TabIndex = 7
        Me.btnPrintCC.Text = "Reprint Signature Slip"
        Me.btnPrintCC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnPrintCheck
        '
        Me.btnPrintCheck.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrintCheck.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.BorderMouseOverColor = System.Drawing.Color.Yellow
        Me.btnPrintCheck.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnPrintCheck.FadeApperance.IsFaded = True
        Me.btnPrintCheck.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPrintCheck.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrintCheck.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnPrintCheck.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCheck.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnPrintCheck.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrintCheck.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintCheck.ForeColor = System.Drawing.Color.White
        Me.btnPrintCheck.Location = New System.Drawing.Point(88, 1)
        Me.btnPrintCheck.Margin = New System.Windows.Forms.Padding(1)
        Me.btnPrintCheck.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrintCheck.Name = "btnPrintCheck"
        Me.btnPrintCheck.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrintCheck.Size = New System.Drawing.Size(114, 65)
        Me.btnPrintCheck.TabIndex = 6
        Me.btnPrintCheck.Text = "Reprint Check"
        Me.btnPrintCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblSignCCAmount
        '
        Me.lblSignCCAmount.AutoSize = True
        Me.lblSignCCAmount.BackColor = System.Drawing.Color.White
        Me.tblCCSlip.SetColumnSpan(Me.lblSignCCAmount, 4)
        Me.lblSignCCAmount.CustomFormat = Nothing
        Me.lblSignCCAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSignCCAmount.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSignCCAmount.ForeColor = System.Drawing.Color.Black
        Me.lblSignCCAmount.IsMarked = False
        Me.lblSignCCAmount.KeyboardFormTitle = Nothing
        Me.lblSignCCAmount.Location = New System.Drawing.Point(3, 67)
        Me.lblSignCCAmount.Name = "lblSignCCAmount"
        Me.lblSignCCAmount.Numeric = False
        Me.lblSignCCAmount.OpenKeybaordOnFocus = False
        Me.lblSignCCAmount.Padding = New System.Windows.Forms.Padding(1, 4, 1, 4)
        Me.lblSignCCAmount.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.lblSignCCAmount.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSignCCAmount.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSignCCAmount.Parameters.FocusColors.BackColors = Nothing
        Me.lblSignCCAmount.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSignCCAmount.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblSignCCAmount.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSignCCAmount.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblSignCCAmount.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblSignCCAmount.Parameters.UseCompatibletextRendering = True
        Me.lblSignCCAmount.RenderType = Dramelio.Controls.ButtonRenderType.Normal
        Me.lblSignCCAmount.SelectionStart = 0
        Me.lblSignCCAmount.Size = New System.Drawing.Size(400, 301)
        Me.lblSignCCAmount.TabIndex = 8
        Me.lblSignCCAmount.Text = "Label1"
        Me.lblSignCCAmount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblSignCCAmount.UseCompatibleTextRendering = True
        Me.lblSignCCAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblSignCCAmount.WaterMarkText = Nothing
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.tblSign.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnBkTxn, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btnNxTxn, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblWaitingSignTitle, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 8)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(755, 54)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'btnBkTxn
        '
        Me.btnBkTxn.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnBkTxn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnBkTxn.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnBkTxn.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnBkTxn.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnBkTxn.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnBkTxn.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnBkTxn.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Colorful4
        Me.btnBkTxn.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnBkTxn.FadeApperance.IsFaded = True
        Me.btnBkTxn.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnBkTxn.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnBkTxn.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnBkTxn.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnBkTxn.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnBkTxn.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBkTxn.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBkTxn.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnBkTxn.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBkTxn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBkTxn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBkTxn.ForeColor = System.Drawing.Color.White
        Me.btnBkTxn.Location = New System.Drawing.Point(531, 0)
        Me.btnBkTxn.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnBkTxn.Name = "btnBkTxn"
        Me.btnBkTxn.Padding = New System.Windows.Forms.Padding(0)
        Me.btnBkTxn.Size = New System.Drawing.Size(107, 54)
        Me.btnBkTxn.TabIndex = 14
        Me.btnBkTxn.Text = "Back"
        Me.btnBkTxn.Visible = False
        '
        'btnNxTxn
        '
        Me.btnNxTxn.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnNxTxn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNxTxn.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnNxTxn.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnNxTxn.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnNxTxn.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnNxTxn.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnNxTxn.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Colorful4
        Me.btnNxTxn.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnNxTxn.FadeApperance.IsFaded = True
        Me.btnNxTxn.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnNxTxn.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnNxTxn.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnNxTxn.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNxTxn.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnNxTxn.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNxTxn.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNxTxn.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnNxTxn.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNxTxn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNxTxn.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNxTxn.ForeColor = System.Drawing.Color.White
        Me.btnNxTxn.Location = New System.Drawing.Point(644, 0)
        Me.btnNxTxn.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnNxTxn.Name = "btnNxTxn"
        Me.btnNxTxn.Padding = New System.Windows.Forms.Padding(0)
        Me.btnNxTxn.Size = New System.Drawing.Size(108, 54)
        Me.btnNxTxn.TabIndex = 13
        Me.btnNxTxn.Text = "Next"
        Me.btnNxTxn.Visible = False
        '
        'CCSignSlipBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tblSign)
        Me.Name = "CCSignSlipBlock"
        Me.Size = New System.Drawing.Size(771, 445)
        Me.tblSign.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tblCCSlip.ResumeLayout(False)
        Me.tblCCSlip.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblSign As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWaitingSignTitle As Dramelio.Controls.gLabel
    Friend WithEvents KPSign As Dramelio.Controls.gKeyPad
    Friend WithEvents tblCCSlip As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnNew As Dramelio.POS.UI.POSButton
    Friend WithEvents btnVoid As Dramelio.POS.UI.POSButton
    Friend WithEvents btnPrintCC As Dramelio.POS.UI.POSButton
    Friend WithEvents btnPrintCheck As Dramelio.POS.UI.POSButton
    Friend WithEvents lblSignCCAmount As Dramelio.POS.UI.POSLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnBkTxn As Dramelio.POS.UI.POSButton
    Friend WithEvents btnNxTxn As Dramelio.POS.UI.POSButton

End Class
