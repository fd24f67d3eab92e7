<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JobDiscountBlk
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JobDiscountBlk))
        Me.btnClear = New Dramelio.POS.UI.POSButton
        Me.btnExact = New Dramelio.POS.UI.POSButton
        Me.btnPrec = New Dramelio.POS.UI.POSButton
        Me.lblDiscount = New System.Windows.Forms.Label
        Me.KP = New Dramelio.Controls.gKeyPad
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.lblWaitingSignTitle = New Dramelio.Controls.gLabel
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel
        Me.btnCancel = New Dramelio.POS.UI.POSButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Black
        Me.btnClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClear.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnClear.FadeApperance.BackColorDark = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.BackColorMedium = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnClear.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClear.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnClear.FadeApperance.IsFaded = True
        Me.btnClear.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnClear.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnClear.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnClear.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnClear.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnClear.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(282, 1)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnClear.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Padding = New System.Windows.Forms.Padding(0)
        Me.btnClear.Size = New System.Drawing.Size(141, 77)
        Me.btnClear.TabIndex = 13
        Me.btnClear.Text = "Clear Discount"
        '
        'btnExact
        '
        Me.btnExact.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnExact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExact.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnExact.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnExact.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnExact.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnExact.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExact.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnExact.FadeApperance.IsFaded = True
        Me.btnExact.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnExact.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnExact.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnExact.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnExact.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnExact.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnExact.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExact.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExact.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnExact.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExact.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExact.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExact.ForeColor = System.Drawing.Color.White
        Me.btnExact.Location = New System.Drawing.Point(0, 1)
        Me.btnExact.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnExact.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnExact.Name = "btnExact"
        Me.btnExact.Padding = New System.Windows.Forms.Padding(0)
        Me.btnExact.Size = New System.Drawing.Size(141, 77)
        Me.btnExact.TabIndex = 12
        Me.btnExact.Text = "Exact Discount"
        '
        'btnPrec
        '
        Me.btnPrec.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnPrec.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrec.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrec.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrec.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnPrec.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrec.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnPrec.FadeApperance.IsFaded = True
        Me.btnPrec.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnPrec.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnPrec.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnPrec.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnPrec.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnPrec.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnPrec.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnPrec.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrec.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnPrec.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrec.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrec.ForeColor = System.Drawing.Color.White
        Me.btnPrec.Location = New System.Drawing.Point(141, 1)
        Me.btnPrec.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnPrec.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnPrec.Name = "btnPrec"
        Me.btnPrec.Padding = New System.Windows.Forms.Padding(0)
        Me.btnPrec.Size = New System.Drawing.Size(141, 77)
        Me.btnPrec.TabIndex = 14
        Me.btnPrec.Text = "Precentage Discount"
        '
        'lblDiscount
        '
        Me.lblDiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDiscount.Font = New System.Drawing.Font("Verdana", 22.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscount.ForeColor = System.Drawing.Color.White
        Me.lblDiscount.Location = New System.Drawing.Point(0, 37)
        Me.lblDiscount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDiscount.Name = "lblDiscount"
        Me.lblDiscount.Size = New System.Drawing.Size(573, 40)
        Me.lblDiscount.TabIndex = 15
        Me.lblDiscount.Text = "0.00"
        Me.lblDiscount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'KP
        '
        Me.KP.BackColor = System.Drawing.Color.SlateGray
        Me.KP.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Primary
        Me.KP.CancelImage = CType(resources.GetObject("KP.CancelImage"), System.Drawing.Image)
        Me.KP.CancelTitle = "Cancel  "
        Me.KP.ColorStyle = Dramelio.Controls.FadedColorStyle.Inverse
        Me.KP.CustomFormat = Nothing
        Me.KP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KP.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Primary
        Me.KP.EnterImage = CType(resources.GetObject("KP.EnterImage"), System.Drawing.Image)
        Me.KP.EnterTitle = "   Enter"
        Me.KP.FirstTitle = "Cash"
        Me.KP.FocussedColor = System.Drawing.Color.DarkGreen
        Me.KP.FocussedForeColor = System.Drawing.Color.White
        Me.KP.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KP.Format = Dramelio.Controls.StringFormatType.MoneyFormat
        Me.KP.Format2 = Dramelio.Controls.StringFormatType.None
        Me.KP.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.AlternateFocussed
        Me.KP.IsNumuric = False
        Me.KP.KeysForeColor = System.Drawing.Color.Black
        Me.KP.Location = New System.Drawing.Point(132, 26)
        Me.KP.Margin = New System.Windows.Forms.Padding(0)
        Me.KP.Name = "KP"
        Me.KP.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.KP.SecondTitle = "Credit"
        Me.KP.ShowDot = True
        Me.KP.ShowFirstTitles = False
        Me.KP.ShowHeader = True
        Me.KP.Size = New System.Drawing.Size(301, 302)
        Me.KP.Style = Dramelio.Controls.gKeyPad.ControlAttachType.Separated
        Me.KP.TabIndex = 0
        Me.KP.Text2 = "0.00"
        Me.KP.UseLabels = True
        Me.KP.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KP.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblDiscount, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblWaitingSignTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.81818!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.18182!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(573, 517)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.LightSlateGray
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.40403!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.19194!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.40403!))
        Me.TableLayoutPanel3.Controls.Add(Me.KP, 1, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 79)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.446808!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 85.10638!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.446808!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(567, 355)
        Me.TableLayoutPanel3.TabIndex = 10
        '
        'lblWaitingSignTitle
        '
        Me.lblWaitingSignTitle.BackColor = System.Drawing.Color.SlateGray
        Me.lblWaitingSignTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWaitingSignTitle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblWaitingSignTitle.ForeColor = System.Drawing.Color.White
        Me.lblWaitingSignTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblWaitingSignTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblWaitingSignTitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblWaitingSignTitle.Name = "lblWaitingSignTitle"
        Me.lblWaitingSignTitle.Padding = New System.Windows.Forms.Padding(0)
        Me.lblWaitingSignTitle.Size = New System.Drawing.Size(573, 37)
        Me.lblWaitingSignTitle.TabIndex = 9
        Me.lblWaitingSignTitle.Text = "Discounts Applied"
        Me.lblWaitingSignTitle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblWaitingSignTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 4
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.btnCancel, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnExact, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnClear, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.btnPrec, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 437)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(567, 79)
        Me.TableLayoutPanel4.TabIndex = 14
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Confirm
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(423, 1)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(0, 1, 0, 1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(144, 77)
        Me.btnCancel.TabIndex = 15
        Me.btnCancel.Text = "Finish"
        '
        'JobDiscountBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(1, 2, 1, 2)
        Me.MinimumSize = New System.Drawing.Size(327, 179)
        Me.Name = "JobDiscountBlk"
        Me.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Size = New System.Drawing.Size(579, 521)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KP As Dramelio.Controls.gKeyPad
    Friend WithEvents btnPrec As Dramelio.POS.UI.POSButton
    Friend WithEvents btnClear As Dramelio.POS.UI.POSButton
    Friend WithEvents btnExact As Dramelio.POS.UI.POSButton
    Friend WithEvents lblDiscount As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblWaitingSignTitle As Dramelio.Controls.gLabel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton

End Class
