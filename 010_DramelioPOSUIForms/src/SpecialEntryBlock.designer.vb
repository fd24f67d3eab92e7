<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SpecialEntryBlock
    Inherits BaseControl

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.txtComment = New POSTextBox()
        Me.KB = New Dramelio.Controls.gKeyBoard()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tblHeader = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPayFrom = New System.Windows.Forms.Label()
        Me.cboayType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCheckNum = New POSTextBox()
        Me.lblDate = New Dramelio.Controls.gLabel()
        Me.txtQty = New POSTextBox()
        Me.txtPrice = New POSTextBox()
        Me.lblTitle = New Dramelio.Controls.gLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.flow = New System.Windows.Forms.TableLayoutPanel()
        Me.btnSaveNew = New POSButton()
        Me.btnCancel = New POSButton()
        Me.btnSave = New POSButton()
        Me.FlowStations = New SelectorV3()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblHeader.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(113, 111)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(630, 43)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Comments:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQty
        '
        Me.lblQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblQty.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQty.ForeColor = System.Drawing.Color.White
        Me.lblQty.Location = New System.Drawing.Point(6, 110)
        Me.lblQty.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(105, 44)
        Me.lblQty.TabIndex = 4
        Me.lblQty.Text = "Qty"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrice
        '
        Me.lblPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPrice.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice.ForeColor = System.Drawing.Color.White
        Me.lblPrice.Location = New System.Drawing.Point(745, 110)
        Me.lblPrice.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(182, 44)
        Me.lblPrice.TabIndex = 7
        Me.lblPrice.Text = "Price:"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtComment
        '
        Me.txtComment.CustomFormat = Nothing
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.FocussedColor = System.Drawing.Color.Transparent
        Me.txtComment.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtComment.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.IsMarked = False
        Me.txtComment.KeyboardFormTitle = Nothing
        Me.txtComment.Location = New System.Drawing.Point(113, 155)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(1)
        Me.txtComment.MaxLength = 50
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtComment.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtComment.OpenKeybaordOnFocus = False
        Me.txtComment.Size = New System.Drawing.Size(630, 38)
        Me.txtComment.TabIndex = 15
        Me.txtComment.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtComment.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtComment.UseFocusColors = True
        Me.txtComment.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'KB
        '
        Me.KB.BackColor = System.Drawing.Color.SlateGray
        Me.KB.ColorStyle = Dramelio.Controls.FadedColorStyle.Theme
        Me.TableLayoutPanel1.SetColumnSpan(Me.KB, 3)
        Me.KB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KB.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KB.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.GreenOrange
        Me.KB.KeysBackColor = System.Drawing.Color.DimGray
        Me.KB.KeysBackColor2 = System.Drawing.Color.Black
        Me.KB.KeysCheckedColor = System.Drawing.Color.Blue
        Me.KB.KeysFont = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KB.KeysForeColor = System.Drawing.Color.White
        Me.KB.KeysFunctionColor1 = System.Drawing.Color.Black
        Me.KB.KeysFunctionColor2 = System.Drawing.Color.Transparent
        Me.KB.KeysTransparentPercentage = 90
        Me.KB.KeysUnCheckedColor = System.Drawing.Color.PaleGreen
        Me.KB.Location = New System.Drawing.Point(5, 196)
        Me.KB.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.KB.MaximumSize = New System.Drawing.Size(0, 350)
        Me.KB.Name = "KB"
        Me.KB.SendMainFunctionKeys = False
        Me.KB.ShowColorChanger = False
        Me.KB.ShowEnter = False
        Me.KB.ShowToggle = False
        Me.KB.Size = New System.Drawing.Size(923, 217)
        Me.KB.TabIndex = 1
        Me.KB.Toggled = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.61581!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.39459!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.9896!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tblHeader, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDate, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblQty, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.KB, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtQty, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrice, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPrice, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtComment, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(936, 526)
        Me.TableLayoutPanel1.TabIndex = 11
        '
        'tblHeader
        '
        Me.tblHeader.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.tblHeader, 3)
        Me.tblHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblHeader.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblHeader.Controls.Add(Me.lblPayFrom, 0, 0)
        Me.tblHeader.Controls.Add(Me.cboayType, 0, 1)
        Me.tblHeader.Controls.Add(Me.Label2, 1, 0)
        Me.tblHeader.Controls.Add(Me.txtCheckNum, 1, 1)
        Me.tblHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblHeader.Location = New System.Drawing.Point(8, 43)
        Me.tblHeader.Name = "tblHeader"
        Me.tblHeader.RowCount = 2
        Me.tblHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblHeader.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblHeader.Size = New System.Drawing.Size(917, 64)
        Me.tblHeader.TabIndex = 17
        '
        'lblPayFrom
        '
        Me.lblPayFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPayFrom.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPayFrom.ForeColor = System.Drawing.Color.White
        Me.lblPayFrom.Location = New System.Drawing.Point(1, 1)
        Me.lblPayFrom.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.lblPayFrom.Name = "lblPayFrom"
        Me.lblPayFrom.Size = New System.Drawing.Size(456, 28)
        Me.lblPayFrom.TabIndex = 11
        Me.lblPayFrom.Text = "Pay From "
        Me.lblPayFrom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboayType
        '
        Me.cboayType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboayType.FormattingEnabled = True
        Me.cboayType.Location = New System.Drawing.Point(1, 31)
        Me.cboayType.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me.cboayType.Name = "cboayType"
        Me.cboayType.Size = New System.Drawing.Size(456, 33)
        Me.cboayType.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(459, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(457, 28)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Check Num"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCheckNum
        '
        Me.txtCheckNum.CustomFormat = Nothing
        Me.txtCheckNum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCheckNum.FocussedColor = System.Drawing.Color.Transparent
        Me.txtCheckNum.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCheckNum.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCheckNum.IsMarked = False
        Me.txtCheckNum.KeyboardFormTitle = Nothing
        Me.txtCheckNum.Location = New System.Drawing.Point(459, 30)
        Me.txtCheckNum.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCheckNum.MaxLength = 20
        Me.txtCheckNum.Multiline = True
        Me.txtCheckNum.Name = "txtCheckNum"
        Me.txtCheckNum.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtCheckNum.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCheckNum.OpenKeybaordOnFocus = False
        Me.txtCheckNum.Size = New System.Drawing.Size(457, 33)
        Me.txtCheckNum.TabIndex = 13
        Me.txtCheckNum.Text = "0"
        Me.txtCheckNum.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtCheckNum.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCheckNum.UseFocusColors = True
        Me.txtCheckNum.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.SlateGray
        Me.lblDate.CustomFormat = Nothing
        Me.lblDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDate.FocussedColor = System.Drawing.Color.Transparent
        Me.lblDate.FocussedForeColor = System.Drawing.Color.Transparent
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.ForeColor = System.Drawing.Color.White
        Me.lblDate.Location = New System.Drawing.Point(744, 0)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.NotFocussedColor = System.Drawing.Color.Transparent
        Me.lblDate.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.lblDate.Numeric = False
        Me.lblDate.Padding = New System.Windows.Forms.Padding(1)
        Me.lblDate.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray}
        Me.lblDate.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblDate.Parameters.Colors.ForeColor = System.Drawing.Color.White
        Me.lblDate.Parameters.FocusColors.BackColors = Nothing
        Me.lblDate.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblDate.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblDate.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblDate.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblDate.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblDate.Parameters.UseCompatibletextRendering = True
        Me.lblDate.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.lblDate.SelectionStart = 0
        Me.lblDate.Size = New System.Drawing.Size(184, 40)
        Me.lblDate.TabIndex = 16
        Me.lblDate.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblDate.WaterMarkText = Nothing
        '
        'txtQty
        '
        Me.txtQty.CustomFormat = Nothing
        Me.txtQty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtQty.FocussedColor = System.Drawing.Color.Transparent
        Me.txtQty.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtQty.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQty.IsMarked = False
        Me.txtQty.KeyboardFormTitle = Nothing
        Me.txtQty.Location = New System.Drawing.Point(6, 155)
        Me.txtQty.Margin = New System.Windows.Forms.Padding(1)
        Me.txtQty.MaxLength = 20
        Me.txtQty.Multiline = True
        Me.txtQty.Name = "txtQty"
        Me.txtQty.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtQty.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtQty.OpenKeybaordOnFocus = False
        Me.txtQty.Size = New System.Drawing.Size(105, 38)
        Me.txtQty.TabIndex = 10
        Me.txtQty.Text = "0"
        Me.txtQty.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtQty.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtQty.UseFocusColors = True
        Me.txtQty.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtPrice
        '
        Me.txtPrice.CustomFormat = Nothing
        Me.txtPrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrice.FocussedColor = System.Drawing.Color.Transparent
        Me.txtPrice.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtPrice.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.IsMarked = False
        Me.txtPrice.KeyboardFormTitle = Nothing
        Me.txtPrice.Location = New System.Drawing.Point(745, 155)
        Me.txtPrice.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Multiline = True
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtPrice.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtPrice.OpenKeybaordOnFocus = False
        Me.txtPrice.Size = New System.Drawing.Size(182, 38)
        Me.txtPrice.TabIndex = 16
        Me.txtPrice.Text = "0"
        Me.txtPrice.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtPrice.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtPrice.UseFocusColors = True
        Me.txtPrice.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 3)
        Me.lblTitle.CustomFormat = Nothing
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.FocussedColor = System.Drawing.Color.Transparent
        Me.lblTitle.FocussedForeColor = System.Drawing.Color.Transparent
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.NotFocussedColor = System.Drawing.Color.Transparent
        Me.lblTitle.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.lblTitle.Numeric = False
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(1)
        Me.lblTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray}
        Me.lblTitle.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.Colors.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Parameters.FocusColors.BackColors = Nothing
        Me.lblTitle.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblTitle.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblTitle.Parameters.UseCompatibletextRendering = True
        Me.lblTitle.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.lblTitle.SelectionStart = 0
        Me.lblTitle.Size = New System.Drawing.Size(744, 40)
        Me.lblTitle.TabIndex = 15
        Me.lblTitle.Text = "Special Entry"
        Me.lblTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblTitle.WaterMarkText = Nothing
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.flow)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(6, 416)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(921, 109)
        Me.Panel1.TabIndex = 2
        '
        'flow
        '
        Me.flow.ColumnCount = 4
        Me.flow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.flow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.flow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.flow.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.flow.Controls.Add(Me.btnSaveNew, 1, 1)
        Me.flow.Controls.Add(Me.btnCancel, 3, 1)
        Me.flow.Controls.Add(Me.btnSave, 2, 1)
        Me.flow.Controls.Add(Me.FlowStations, 0, 0)
        Me.flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flow.Location = New System.Drawing.Point(0, 0)
        Me.flow.Margin = New System.Windows.Forms.Padding(0)
        Me.flow.Name = "flow"
        Me.flow.RowCount = 2
        Me.flow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.flow.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.flow.Size = New System.Drawing.Size(921, 109)
        Me.flow.TabIndex = 9
        '
        'btnSaveNew
        '
        Me.btnSaveNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSaveNew.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSaveNew.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveNew.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveNew.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnSaveNew.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FadeApperance.IsFaded = True
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSaveNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSaveNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveNew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSaveNew.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSaveNew.Location = New System.Drawing.Point(172, 65)
        Me.btnSaveNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSaveNew.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Padding = New System.Windows.Forms.Padding(2)
        Me.btnSaveNew.Size = New System.Drawing.Size(248, 43)
        Me.btnSaveNew.TabIndex = 19
        Me.btnSaveNew.Text = "Save And New"
        Me.btnSaveNew.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(672, 65)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(2)
        Me.btnCancel.Size = New System.Drawing.Size(248, 43)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSave.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSave.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSave.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSave.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnSave.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSave.FadeApperance.IsFaded = True
        Me.btnSave.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSave.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSave.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSave.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnSave.ForeColor = System.Drawing.Color.White
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(422, 65)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSave.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(2)
        Me.btnSave.Size = New System.Drawing.Size(248, 43)
        Me.btnSave.TabIndex = 8
        Me.btnSave.Text = "Save"
        '
        'FlowStations
        '
        Me.FlowStations.AdminMode = False
        Me.FlowStations.ButtonHeight = 40
        Me.FlowStations.Caption = Nothing
        Me.flow.SetColumnSpan(Me.FlowStations, 4)
        Me.FlowStations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowStations.ItemID = CType(-1, Long)
        Me.FlowStations.Location = New System.Drawing.Point(0, 0)
        Me.FlowStations.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowStations.Name = "FlowStations"
        Me.FlowStations.SelType = SelectionType.None
        Me.FlowStations.ShowAllButton = False
        Me.FlowStations.ShowAlphaBar = False
        Me.FlowStations.ShowButtons = False
        Me.FlowStations.Size = New System.Drawing.Size(921, 64)
        Me.FlowStations.TabIndex = 13
        Me.FlowStations.Type = SelectionListType.StationsOnly
        '
        'SpecialEntryBlock
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ExcludeFromList = True
        Me.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(9, 5, 9, 5)
        Me.Name = "SpecialEntryBlock"
        Me.Size = New System.Drawing.Size(936, 526)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tblHeader.ResumeLayout(False)
        Me.tblHeader.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.flow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents txtComment As POSTextBox
    Friend WithEvents KB As Dramelio.Controls.gKeyBoard
    Public WithEvents txtQty As POSTextBox
    Public WithEvents txtPrice As POSTextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents cboayType As System.Windows.Forms.ComboBox
    Friend WithEvents lblPayFrom As System.Windows.Forms.Label
    Public WithEvents txtCheckNum As POSTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As Dramelio.Controls.gLabel
    Friend WithEvents lblDate As Dramelio.Controls.gLabel
    Friend WithEvents tblHeader As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents flow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As POSButton
    Friend WithEvents btnSave As POSButton
    Friend WithEvents FlowStations As SelectorV3
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSaveNew As POSButton
End Class
