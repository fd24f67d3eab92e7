Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiPaymentsBlock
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiPaymentsBlock))
        Me.btn2 = New System.Windows.Forms.Button()
        Me.tblTipsGifts = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.btnFinish = New Dramelio.Controls.gButton()
        Me.btnAddAnotherPMT = New Dramelio.POS.UI.POSButton()
        Me.lblError = New System.Windows.Forms.Label()
        Me.PnlPagesControl1 = New Dramelio.POS.Controls.PnlPagesControl()
        Me.TblLytKeyPad = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlSplitAmount = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSplitBy5 = New Dramelio.Controls.gButton()
        Me.btnSplitBy4 = New Dramelio.Controls.gButton()
        Me.btnSplitBy3 = New Dramelio.Controls.gButton()
        Me.btnSplitBy2 = New Dramelio.Controls.gButton()
        Me.txtTipValue = New Dramelio.POS.UI.POSLabel()
        Me.lblTipTitle = New System.Windows.Forms.Label()
        Me.txtCardNo = New Dramelio.POS.UI.POSLabel()
        Me.lblCardNo = New System.Windows.Forms.Label()
        Me.kp = New Dramelio.Controls.gKeyPad()
        Me.PaymentListPanel1 = New Dramelio.POS.Controls.PaymentListPanel()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.CommonHeader1 = New Dramelio.Controls.gLabel()
        Me.JAPControl = New Dramelio.POS.Controls.JobPMTAppliedList()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tmrError = New System.Windows.Forms.Timer(Me.components)
        Me.CardReader = New Dramelio.Controls.CardReader()
        Me.CsITemsTotals = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemObjectBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblTipsGifts.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.PnlPagesControl1.SuspendLayout()
        Me.TblLytKeyPad.SuspendLayout()
        Me.PnlSplitAmount.SuspendLayout()
        CType(Me.CsITemsTotals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btn2.Location = New System.Drawing.Point(4, 434)
        Me.btn2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(188, 81)
        Me.btn2.TabIndex = 15
        Me.btn2.Text = "Button1"
        Me.btn2.UseVisualStyleBackColor = False
        '
        'tblTipsGifts
        '
        Me.tblTipsGifts.BackColor = System.Drawing.Color.LightSlateGray
        Me.tblTipsGifts.ColumnCount = 3
        Me.tblTipsGifts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.tblTipsGifts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.76608!))
        Me.tblTipsGifts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.23392!))
        Me.tblTipsGifts.Controls.Add(Me.Panel1, 2, 1)
        Me.tblTipsGifts.Controls.Add(Me.lblTotal, 0, 2)
        Me.tblTipsGifts.Controls.Add(Me.CommonHeader1, 0, 0)
        Me.tblTipsGifts.Controls.Add(Me.JAPControl, 0, 1)
        Me.tblTipsGifts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblTipsGifts.ForeColor = System.Drawing.Color.White
        Me.tblTipsGifts.Location = New System.Drawing.Point(0, 0)
        Me.tblTipsGifts.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tblTipsGifts.Name = "tblTipsGifts"
        Me.tblTipsGifts.Padding = New System.Windows.Forms.Padding(4)
        Me.tblTipsGifts.RowCount = 3
        Me.tblTipsGifts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.tblTipsGifts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblTipsGifts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.tblTipsGifts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.tblTipsGifts.Size = New System.Drawing.Size(1344, 767)
        Me.tblTipsGifts.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.SlateGray
        Me.Panel1.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(429, 50)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Panel1.Name = "Panel1"
        Me.tblTipsGifts.SetRowSpan(Me.Panel1, 2)
        Me.Panel1.Size = New System.Drawing.Size(907, 710)
        Me.Panel1.TabIndex = 4
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.PnlPagesControl1, 0, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 84.95441!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 15.04559!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(907, 710)
        Me.TableLayoutPanel3.TabIndex = 21
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(26, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(87, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnCancel, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnFinish, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddAnotherPMT, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lblError, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(1, 604)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(905, 105)
        Me.TableLayoutPanel2.TabIndex = 27
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Bitmap = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(13, 53)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(13, 0, 5, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color13
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnCancel.Size = New System.Drawing.Size(434, 48)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinish
        '
        Me.btnFinish.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnFinish.Bitmap = Nothing
        Me.btnFinish.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnFinish.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnFinish.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFinish.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.ForeColor = System.Drawing.Color.White
        Me.btnFinish.Location = New System.Drawing.Point(457, 53)
        Me.btnFinish.Margin = New System.Windows.Forms.Padding(5, 0, 13, 4)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.btnFinish.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinish.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnFinish.Parameters.FocusColors.BackColors = Nothing
        Me.btnFinish.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinish.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnFinish.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinish.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnFinish.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnFinish.Parameters.UseCompatibletextRendering = True
        Me.btnFinish.Parameters.UseMouseDownEffect = True
        Me.btnFinish.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnFinish.Size = New System.Drawing.Size(435, 48)
        Me.btnFinish.TabIndex = 16
        Me.btnFinish.Text = "Finish"
        Me.btnFinish.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddAnotherPMT
        '
        Me.btnAddAnotherPMT.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TableLayoutPanel2.SetColumnSpan(Me.btnAddAnotherPMT, 2)
        Me.btnAddAnotherPMT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddAnotherPMT.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddAnotherPMT.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddAnotherPMT.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddAnotherPMT.FadeApperance.IsFaded = True
        Me.btnAddAnotherPMT.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnAddAnotherPMT.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.FontOpacity = 255
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.TextStyle.ShadowOpacity = 100
        Me.btnAddAnotherPMT.FadeApperance.WaterMarkFontStyle.FontOpacity = 75
        Me.btnAddAnotherPMT.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddAnotherPMT.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.DarkBlue
        Me.btnAddAnotherPMT.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 40
        Me.btnAddAnotherPMT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddAnotherPMT.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAnotherPMT.ForeColor = System.Drawing.Color.White
        Me.btnAddAnotherPMT.Location = New System.Drawing.Point(13, 1)
        Me.btnAddAnotherPMT.Margin = New System.Windows.Forms.Padding(13, 0, 13, 4)
        Me.btnAddAnotherPMT.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddAnotherPMT.Name = "btnAddAnotherPMT"
        Me.btnAddAnotherPMT.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddAnotherPMT.Size = New System.Drawing.Size(879, 48)
        Me.btnAddAnotherPMT.TabIndex = 16
        Me.btnAddAnotherPMT.Text = "Change Payment Method"
        Me.btnAddAnotherPMT.Visible = False
        '
        'lblError
        '
        Me.lblError.BackColor = System.Drawing.Color.Red
        Me.TableLayoutPanel2.SetColumnSpan(Me.lblError, 2)
        Me.lblError.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblError.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblError.ForeColor = System.Drawing.Color.White
        Me.lblError.Location = New System.Drawing.Point(0, 3)
        Me.lblError.Margin = New System.Windows.Forms.Padding(0)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(905, 1)
        Me.lblError.TabIndex = 15
        Me.lblError.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblError.Visible = False
        '
        'PnlPagesControl1
        '
        Me.PnlPagesControl1.Controls.Add(Me.TblLytKeyPad)
        Me.PnlPagesControl1.Controls.Add(Me.PaymentListPanel1)
        Me.PnlPagesControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlPagesControl1.Location = New System.Drawing.Point(4, 3)
        Me.PnlPagesControl1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PnlPagesControl1.Name = "PnlPagesControl1"
        Me.PnlPagesControl1.SelectedIndex = 0
        Me.PnlPagesControl1.SelectedPanel = Me.TblLytKeyPad
        Me.PnlPagesControl1.Size = New System.Drawing.Size(899, 597)
        Me.PnlPagesControl1.TabIndex = 2
        '
        'TblLytKeyPad
        '
        Me.TblLytKeyPad.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TblLytKeyPad.ColumnCount = 2
        Me.TblLytKeyPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytKeyPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytKeyPad.Controls.Add(Me.PnlSplitAmount, 0, 0)
        Me.TblLytKeyPad.Controls.Add(Me.txtTipValue, 0, 4)
        Me.TblLytKeyPad.Controls.Add(Me.lblTipTitle, 0, 3)
        Me.TblLytKeyPad.Controls.Add(Me.txtCardNo, 0, 2)
        Me.TblLytKeyPad.Controls.Add(Me.lblCardNo, 0, 1)
        Me.TblLytKeyPad.Controls.Add(Me.kp, 0, 5)
        Me.TblLytKeyPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TblLytKeyPad.Location = New System.Drawing.Point(0, 0)
        Me.TblLytKeyPad.Margin = New System.Windows.Forms.Padding(0)
        Me.TblLytKeyPad.Name = "TblLytKeyPad"
        Me.TblLytKeyPad.RowCount = 6
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TblLytKeyPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytKeyPad.Size = New System.Drawing.Size(899, 597)
        Me.TblLytKeyPad.TabIndex = 1
        '
        'PnlSplitAmount
        '
        Me.PnlSplitAmount.ColumnCount = 4
        Me.TblLytKeyPad.SetColumnSpan(Me.PnlSplitAmount, 2)
        Me.PnlSplitAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.PnlSplitAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.PnlSplitAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.PnlSplitAmount.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.PnlSplitAmount.Controls.Add(Me.btnSplitBy5, 3, 0)
        Me.PnlSplitAmount.Controls.Add(Me.btnSplitBy4, 2, 0)
        Me.PnlSplitAmount.Controls.Add(Me.btnSplitBy3, 1, 0)
        Me.PnlSplitAmount.Controls.Add(Me.btnSplitBy2, 0, 0)
        Me.PnlSplitAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSplitAmount.Location = New System.Drawing.Point(3, 3)
        Me.PnlSplitAmount.Name = "PnlSplitAmount"
        Me.PnlSplitAmount.RowCount = 1
        Me.PnlSplitAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.PnlSplitAmount.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.PnlSplitAmount.Size = New System.Drawing.Size(893, 34)
        Me.PnlSplitAmount.TabIndex = 0
        '
        'btnSplitBy5
        '
        Me.btnSplitBy5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSplitBy5.Bitmap = Nothing
        Me.btnSplitBy5.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSplitBy5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSplitBy5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplitBy5.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSplitBy5.ForeColor = System.Drawing.Color.White
        Me.btnSplitBy5.Location = New System.Drawing.Point(670, 1)
        Me.btnSplitBy5.Margin = New System.Windows.Forms.Padding(1, 1, 5, 1)
        Me.btnSplitBy5.Name = "btnSplitBy5"
        Me.btnSplitBy5.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnSplitBy5.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnSplitBy5.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy5.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSplitBy5.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color14
        Me.btnSplitBy5.Parameters.FocusColors.BackColors = Nothing
        Me.btnSplitBy5.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy5.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnSplitBy5.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy5.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnSplitBy5.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnSplitBy5.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy5.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnSplitBy5.Parameters.TextTheme.ShadowOpacity = CType(100, Byte)
        Me.btnSplitBy5.Parameters.UseCompatibletextRendering = True
        Me.btnSplitBy5.Parameters.UseMouseDownEffect = True
        Me.btnSplitBy5.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnSplitBy5.Size = New System.Drawing.Size(218, 32)
        Me.btnSplitBy5.TabIndex = 20
        Me.btnSplitBy5.Tag = 5
        Me.btnSplitBy5.Text = "Split /5"
        Me.btnSplitBy5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSplitBy4
        '
        Me.btnSplitBy4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSplitBy4.Bitmap = Nothing
        Me.btnSplitBy4.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSplitBy4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSplitBy4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplitBy4.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSplitBy4.ForeColor = System.Drawing.Color.White
        Me.btnSplitBy4.Location = New System.Drawing.Point(447, 1)
        Me.btnSplitBy4.Margin = New System.Windows.Forms.Padding(1, 1, 5, 1)
        Me.btnSplitBy4.Name = "btnSplitBy4"
        Me.btnSplitBy4.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnSplitBy4.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnSplitBy4.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy4.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSplitBy4.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color14
        Me.btnSplitBy4.Parameters.FocusColors.BackColors = Nothing
        Me.btnSplitBy4.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy4.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnSplitBy4.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy4.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnSplitBy4.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnSplitBy4.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy4.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnSplitBy4.Parameters.TextTheme.ShadowOpacity = CType(100, Byte)
        Me.btnSplitBy4.Parameters.UseCompatibletextRendering = True
        Me.btnSplitBy4.Parameters.UseMouseDownEffect = True
        Me.btnSplitBy4.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnSplitBy4.Size = New System.Drawing.Size(217, 32)
        Me.btnSplitBy4.Tag = 4
        Me.btnSplitBy4.TabIndex = 19
        Me.btnSplitBy4.Text = "Split /4"
        Me.btnSplitBy4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSplitBy3
        '
        Me.btnSplitBy3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSplitBy3.Bitmap = Nothing
        Me.btnSplitBy3.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSplitBy3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSplitBy3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplitBy3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSplitBy3.ForeColor = System.Drawing.Color.White
        Me.btnSplitBy3.Location = New System.Drawing.Point(224, 1)
        Me.btnSplitBy3.Margin = New System.Windows.Forms.Padding(1, 1, 5, 1)
        Me.btnSplitBy3.Name = "btnSplitBy3"
        Me.btnSplitBy3.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnSplitBy3.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnSplitBy3.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy3.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSplitBy3.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color14
        Me.btnSplitBy3.Parameters.FocusColors.BackColors = Nothing
        Me.btnSplitBy3.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy3.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnSplitBy3.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy3.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnSplitBy3.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnSplitBy3.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy3.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnSplitBy3.Parameters.TextTheme.ShadowOpacity = CType(100, Byte)
        Me.btnSplitBy3.Parameters.UseCompatibletextRendering = True
        Me.btnSplitBy3.Parameters.UseMouseDownEffect = True
        Me.btnSplitBy3.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnSplitBy3.Size = New System.Drawing.Size(217, 32)
        Me.btnSplitBy3.Tag = 3
        Me.btnSplitBy3.TabIndex = 18
        Me.btnSplitBy3.Text = "Split /3"
        Me.btnSplitBy3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnSplitBy2
        '
        Me.btnSplitBy2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSplitBy2.Bitmap = Nothing
        Me.btnSplitBy2.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSplitBy2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSplitBy2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSplitBy2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnSplitBy2.ForeColor = System.Drawing.Color.White
        Me.btnSplitBy2.Location = New System.Drawing.Point(1, 1)
        Me.btnSplitBy2.Margin = New System.Windows.Forms.Padding(1, 1, 5, 1)
        Me.btnSplitBy2.Name = "btnSplitBy2"
        Me.btnSplitBy2.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnSplitBy2.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnSplitBy2.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy2.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnSplitBy2.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color14
        Me.btnSplitBy2.Parameters.FocusColors.BackColors = Nothing
        Me.btnSplitBy2.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy2.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnSplitBy2.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy2.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnSplitBy2.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Yellow
        Me.btnSplitBy2.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSplitBy2.Parameters.TextTheme.ShadowForeColor = System.Drawing.Color.Black
        Me.btnSplitBy2.Parameters.TextTheme.ShadowOpacity = CType(100, Byte)
        Me.btnSplitBy2.Parameters.UseCompatibletextRendering = True
        Me.btnSplitBy2.Parameters.UseMouseDownEffect = True
        Me.btnSplitBy2.RenderType = Dramelio.Controls.ButtonRenderType.RenderType2
        Me.btnSplitBy2.Size = New System.Drawing.Size(217, 32)
        Me.btnSplitBy2.TabIndex = 17
        Me.btnSplitBy2.Text = "Split /2"
        Me.btnSplitBy2.Tag = 2
        Me.btnSplitBy2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTipValue
        '
        Me.txtTipValue.BackColor = System.Drawing.Color.Maroon
        Me.TblLytKeyPad.SetColumnSpan(Me.txtTipValue, 2)
        Me.txtTipValue.CustomFormat = Nothing
        Me.txtTipValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTipValue.Focusable = True
        Me.txtTipValue.FocussedColor = System.Drawing.Color.Transparent
        Me.txtTipValue.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTipValue.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipValue.ForeColor = System.Drawing.Color.White
        Me.txtTipValue.Format = Dramelio.Controls.StringFormatType.Money
        Me.txtTipValue.IsMarked = False
        Me.txtTipValue.KeyboardFormTitle = Nothing
        Me.txtTipValue.Location = New System.Drawing.Point(20, 142)
        Me.txtTipValue.Margin = New System.Windows.Forms.Padding(20, 1, 3, 1)
        Me.txtTipValue.Name = "txtTipValue"
        Me.txtTipValue.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtTipValue.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTipValue.Numeric = True
        Me.txtTipValue.OpenKeybaordOnFocus = False
        Me.txtTipValue.Padding = New System.Windows.Forms.Padding(1)
        Me.txtTipValue.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.txtTipValue.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtTipValue.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTipValue.Parameters.FocusColors.BackColors = Nothing
        Me.txtTipValue.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtTipValue.Parameters.MouseDownColors.BackColors = Nothing
        Me.txtTipValue.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtTipValue.Parameters.MouseHoverColors.BackColors = Nothing
        Me.txtTipValue.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtTipValue.Parameters.UseCompatibletextRendering = True
        Me.txtTipValue.RenderType = Dramelio.Controls.ButtonRenderType.RenderType0
        Me.txtTipValue.SelectionStart = 0
        Me.txtTipValue.Size = New System.Drawing.Size(876, 39)
        Me.txtTipValue.TabIndex = 29
        Me.txtTipValue.Text = "0"
        Me.txtTipValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtTipValue.UseCompatibleTextRendering = True
        Me.txtTipValue.UseDefaultFocusColors = True
        Me.txtTipValue.UseFocusColors = True
        Me.txtTipValue.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTipValue.WaterMarkText = Nothing
        '
        'lblTipTitle
        '
        Me.lblTipTitle.AutoSize = True
        Me.lblTipTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTipTitle.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipTitle.Location = New System.Drawing.Point(1, 112)
        Me.lblTipTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.lblTipTitle.Name = "lblTipTitle"
        Me.lblTipTitle.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lblTipTitle.Size = New System.Drawing.Size(447, 28)
        Me.lblTipTitle.TabIndex = 28
        Me.lblTipTitle.Text = "Tips:"
        Me.lblTipTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTipTitle.UseCompatibleTextRendering = True
        '
        'txtCardNo
        '
        Me.txtCardNo.BackColor = System.Drawing.Color.Maroon
        Me.TblLytKeyPad.SetColumnSpan(Me.txtCardNo, 2)
        Me.txtCardNo.CustomFormat = Nothing
        Me.txtCardNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCardNo.Focusable = True
        Me.txtCardNo.FocussedColor = System.Drawing.Color.Transparent
        Me.txtCardNo.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCardNo.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardNo.ForeColor = System.Drawing.Color.White
        Me.txtCardNo.Format = Dramelio.Controls.StringFormatType.Currency
        Me.txtCardNo.IsMarked = False
        Me.txtCardNo.KeyboardFormTitle = Nothing
        Me.txtCardNo.Location = New System.Drawing.Point(20, 71)
        Me.txtCardNo.Margin = New System.Windows.Forms.Padding(20, 1, 3, 1)
        Me.txtCardNo.Name = "txtCardNo"
        Me.txtCardNo.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtCardNo.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCardNo.Numeric = True
        Me.txtCardNo.OpenKeybaordOnFocus = False
        Me.txtCardNo.Padding = New System.Windows.Forms.Padding(1)
        Me.txtCardNo.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.SystemColors.Control}
        Me.txtCardNo.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtCardNo.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCardNo.Parameters.FocusColors.BackColors = Nothing
        Me.txtCardNo.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtCardNo.Parameters.MouseDownColors.BackColors = Nothing
        Me.txtCardNo.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtCardNo.Parameters.MouseHoverColors.BackColors = Nothing
        Me.txtCardNo.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtCardNo.Parameters.UseCompatibletextRendering = True
        Me.txtCardNo.RenderType = Dramelio.Controls.ButtonRenderType.RenderType0
        Me.txtCardNo.SelectionStart = 0
        Me.txtCardNo.Size = New System.Drawing.Size(876, 39)
        Me.txtCardNo.TabIndex = 26
        Me.txtCardNo.Text = "0"
        Me.txtCardNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtCardNo.UseCompatibleTextRendering = True
        Me.txtCardNo.UseDefaultFocusColors = True
        Me.txtCardNo.UseFocusColors = True
        Me.txtCardNo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCardNo.Visible = False
        Me.txtCardNo.WaterMarkText = Nothing
        '
        'lblCardNo
        '
        Me.lblCardNo.AutoSize = True
        Me.TblLytKeyPad.SetColumnSpan(Me.lblCardNo, 2)
        Me.lblCardNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCardNo.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardNo.Location = New System.Drawing.Point(1, 41)
        Me.lblCardNo.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCardNo.Name = "lblCardNo"
        Me.lblCardNo.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lblCardNo.Size = New System.Drawing.Size(897, 28)
        Me.lblCardNo.TabIndex = 20
        Me.lblCardNo.Text = "Card Number:"
        Me.lblCardNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCardNo.UseCompatibleTextRendering = True
        Me.lblCardNo.Visible = False
        '
        'kp
        '
        Me.kp.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.kp.CancelColorStyle = Dramelio.Controls.FadedColorStyle.color13
        Me.kp.CancelImage = CType(resources.GetObject("kp.CancelImage"), System.Drawing.Image)
        Me.kp.CancelTitle = "Cancel  "
        Me.kp.ColorStyle = Dramelio.Controls.FadedColorStyle.color7
        Me.TblLytKeyPad.SetColumnSpan(Me.kp, 2)
        Me.kp.CustomFormat = Nothing
        Me.kp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.kp.EnterColorStyle = Dramelio.Controls.FadedColorStyle.color12
        Me.kp.EnterImage = CType(resources.GetObject("kp.EnterImage"), System.Drawing.Image)
        Me.kp.EnterTitle = "   Enter"
        Me.kp.FirstTitle = ""
        Me.kp.FocussedColor = System.Drawing.Color.Wheat
        Me.kp.FocussedForeColor = System.Drawing.Color.Navy
        Me.kp.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kp.ForeColor = System.Drawing.Color.White
        Me.kp.Format = Dramelio.Controls.StringFormatType.Currency
        Me.kp.Format2 = Dramelio.Controls.StringFormatType.Number
        Me.kp.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.color14
        Me.kp.KeysFont = New System.Drawing.Font("Tahoma", 25.0!)
        Me.kp.KeysForeColor = System.Drawing.Color.Black
        Me.kp.Location = New System.Drawing.Point(16, 185)
        Me.kp.Margin = New System.Windows.Forms.Padding(16, 3, 0, 3)
        Me.kp.Name = "kp"
        Me.kp.SecondTitle = "Credit Card"
        Me.kp.ShowDot = True
        Me.kp.ShowEnter = True
        Me.kp.ShowFirstTitles = True
        Me.kp.ShowFooter = True
        Me.kp.Size = New System.Drawing.Size(883, 409)
        Me.kp.Style = Dramelio.Controls.gKeyPad.ControlAttachType.Showcenter
        Me.kp.TabIndex = 15
        Me.kp.Text2 = "0"
        Me.kp.UseDefaultImages = False
        Me.kp.UseLabels = True
        Me.kp.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kp.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PaymentListPanel1
        '
        Me.PaymentListPanel1.AutoScroll = True
        Me.PaymentListPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PaymentListPanel1.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.PaymentListPanel1.Location = New System.Drawing.Point(0, 0)
        Me.PaymentListPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.PaymentListPanel1.Name = "PaymentListPanel1"
        Me.PaymentListPanel1.Padding = New System.Windows.Forms.Padding(4, 0, 1, 4)
        Me.PaymentListPanel1.PayType = Dramelio.Payments.PaymentOptionType.CreditCard
        Me.PaymentListPanel1.Size = New System.Drawing.Size(900, 594)
        Me.PaymentListPanel1.TabIndex = 1
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.tblTipsGifts.SetColumnSpan(Me.lblTotal, 2)
        Me.lblTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 18.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Location = New System.Drawing.Point(4, 673)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Padding = New System.Windows.Forms.Padding(1)
        Me.lblTotal.Size = New System.Drawing.Size(421, 90)
        Me.lblTotal.TabIndex = 13
        Me.lblTotal.Text = "asdfasdf"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CommonHeader1
        '
        Me.CommonHeader1.BackColor = System.Drawing.Color.SlateGray
        Me.tblTipsGifts.SetColumnSpan(Me.CommonHeader1, 3)
        Me.CommonHeader1.CustomFormat = Nothing
        Me.CommonHeader1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommonHeader1.Location = New System.Drawing.Point(4, 4)
        Me.CommonHeader1.Margin = New System.Windows.Forms.Padding(0)
        Me.CommonHeader1.MaximumSize = New System.Drawing.Size(0, 43)
        Me.CommonHeader1.MinimumSize = New System.Drawing.Size(0, 43)
        Me.CommonHeader1.Name = "CommonHeader1"
        Me.CommonHeader1.Numeric = False
        Me.CommonHeader1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray}
        Me.CommonHeader1.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.CommonHeader1.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CommonHeader1.Parameters.FocusColors.BackColors = Nothing
        Me.CommonHeader1.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.CommonHeader1.Parameters.MouseDownColors.BackColors = Nothing
        Me.CommonHeader1.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.CommonHeader1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.CommonHeader1.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.CommonHeader1.Parameters.UseCompatibletextRendering = True
        Me.CommonHeader1.RenderType = Dramelio.Controls.ButtonRenderType.RenderType0
        Me.CommonHeader1.SelectionStart = 0
        Me.CommonHeader1.Size = New System.Drawing.Size(1336, 43)
        Me.CommonHeader1.TabIndex = 19
        Me.CommonHeader1.Text = "Ticket Transaction"
        Me.CommonHeader1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.CommonHeader1.WaterMarkText = Nothing
        '
        'JAPControl
        '
        Me.JAPControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tblTipsGifts.SetColumnSpan(Me.JAPControl, 2)
        Me.JAPControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.JAPControl.Location = New System.Drawing.Point(4, 47)
        Me.JAPControl.Margin = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.JAPControl.Name = "JAPControl"
        Me.JAPControl.ParentHolder = Nothing
        Me.JAPControl.Size = New System.Drawing.Size(421, 622)
        Me.JAPControl.TabIndex = 20
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(3, 403)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(165, 75)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn1.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'tmrError
        '
        Me.tmrError.Interval = 10000
        '
        'CardReader
        '
        Me.CardReader.AcceptGiftCreditCard = False
        Me.CardReader.Location = New System.Drawing.Point(0, 0)
        Me.CardReader.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CardReader.Name = "CardReader"
        Me.CardReader.Size = New System.Drawing.Size(113, 22)
        Me.CardReader.TabIndex = 16
        '
        'CsITemsTotals
        '
        Me.CsITemsTotals.DataSource = GetType(Dramelio.Order.Expenses.CaseExpenseCollection)
        '
        'ItemObjectBindingSource
        '
        Me.ItemObjectBindingSource.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'MultiPaymentsBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.LightGreen
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tblTipsGifts)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.CardReader)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "MultiPaymentsBlock"
        Me.Size = New System.Drawing.Size(1344, 767)
        Me.tblTipsGifts.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.PnlPagesControl1.ResumeLayout(False)
        Me.TblLytKeyPad.ResumeLayout(False)
        Me.TblLytKeyPad.PerformLayout()
        Me.PnlSplitAmount.ResumeLayout(False)
        CType(Me.CsITemsTotals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemObjectBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblTipsGifts As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ItemObjectBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CsITemsTotals As System.Windows.Forms.BindingSource
    Friend WithEvents tmrError As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CardReader As Dramelio.Controls.CardReader
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents PnlSplitAmount As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CommonHeader1 As Dramelio.Controls.gLabel
    Friend WithEvents JAPControl As Dramelio.POS.Controls.JobPMTAppliedList
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents btnFinish As Dramelio.Controls.gButton
    Friend WithEvents btnAddAnotherPMT As Dramelio.POS.UI.POSButton
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents PnlPagesControl1 As Dramelio.POS.Controls.PnlPagesControl
    Friend WithEvents TblLytKeyPad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTipValue As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblTipTitle As System.Windows.Forms.Label
    Friend WithEvents txtCardNo As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
    Friend WithEvents kp As Dramelio.Controls.gKeyPad
    Friend WithEvents PaymentListPanel1 As Dramelio.POS.Controls.PaymentListPanel
    Friend WithEvents btnSplitBy5 As Dramelio.Controls.gButton
    Friend WithEvents btnSplitBy4 As Dramelio.Controls.gButton
    Friend WithEvents btnSplitBy3 As Dramelio.Controls.gButton
    Friend WithEvents btnSplitBy2 As Dramelio.Controls.gButton
End Class
