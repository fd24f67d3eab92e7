<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeComissionBLK
    Inherits BaseAdminControl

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
        Me.components = New System.ComponentModel.Container
        Me.EmployeeComissionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CaseExpenseTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboOrderType = New System.Windows.Forms.ComboBox
        Me.cboFactorType = New System.Windows.Forms.ComboBox
        Me.txtFactor = New Dramelio.POS.UI.POSTextBox
        Me.cboCalcFrom = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cboPaymentType = New System.Windows.Forms.ComboBox
        Me.PaymentOptionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdPayment = New Dramelio.POS.UI.POSRadioButton
        Me.rdExpense = New Dramelio.POS.UI.POSRadioButton
        Dim Label3 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        CType(Me.EmployeeComissionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CaseExpenseTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PaymentOptionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(2, 91)
        Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(77, 14)
        Label3.TabIndex = 4
        Label3.Text = "Factor Type:"
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(2, 38)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(71, 14)
        Label1.TabIndex = 0
        Label1.Text = "Calc. From :"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(2, 64)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(45, 14)
        Label2.TabIndex = 3
        Label2.Text = "Factor:"
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(2, 117)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(79, 14)
        Label4.TabIndex = 6
        Label4.Text = "Orders Type:"
        '
        'Label5
        '
        Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(2, 143)
        Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(46, 14)
        Label5.TabIndex = 8
        Label5.Text = "Status:"
        '
        'EmployeeComissionBindingSource
        '
        Me.EmployeeComissionBindingSource.DataSource = GetType(Dramelio.Model.Employees.Commissions.IEmployeeComission)
        '
        'CaseExpenseTypeBindingSource
        '
        Me.CaseExpenseTypeBindingSource.DataSource = GetType(Dramelio.Order.Expenses.CaseExpenseType)
        '
        'cboOrderType
        '
        Me.cboOrderType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboOrderType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrderType.FormattingEnabled = True
        Me.cboOrderType.Location = New System.Drawing.Point(114, 114)
        Me.cboOrderType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboOrderType.Name = "cboOrderType"
        Me.cboOrderType.Size = New System.Drawing.Size(293, 21)
        Me.cboOrderType.TabIndex = 7
        '
        'cboFactorType
        '
        Me.cboFactorType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFactorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFactorType.FormattingEnabled = True
        Me.cboFactorType.Location = New System.Drawing.Point(114, 88)
        Me.cboFactorType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboFactorType.Name = "cboFactorType"
        Me.cboFactorType.Size = New System.Drawing.Size(293, 21)
        Me.cboFactorType.TabIndex = 5
        '
        'txtFactor
        '
        Me.txtFactor.CustomFormat = Nothing
        Me.txtFactor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFactor.Location = New System.Drawing.Point(114, 61)
        Me.txtFactor.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtFactor.MaxLength = 20
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.OpenKeybaordOnFocus = True
        Me.txtFactor.Numeric = True
        Me.txtFactor.Size = New System.Drawing.Size(293, 20)
        Me.txtFactor.TabIndex = 2
        Me.txtFactor.Text = "0"
        Me.txtFactor.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtFactor.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtFactor.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboCalcFrom
        '
        Me.cboCalcFrom.DataSource = Me.CaseExpenseTypeBindingSource
        Me.cboCalcFrom.DisplayMember = "Title"
        Me.cboCalcFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCalcFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCalcFrom.FormattingEnabled = True
        Me.cboCalcFrom.Location = New System.Drawing.Point(0, 0)
        Me.cboCalcFrom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboCalcFrom.Name = "cboCalcFrom"
        Me.cboCalcFrom.Size = New System.Drawing.Size(293, 21)
        Me.cboCalcFrom.TabIndex = 1
        Me.cboCalcFrom.ValueMember = "CaseExpenseTypeID"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Label5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFactor, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboFactorType, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboOrderType, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(409, 247)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cboStatus
        '
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(114, 140)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(293, 21)
        Me.cboStatus.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cboPaymentType)
        Me.Panel2.Controls.Add(Me.cboCalcFrom)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(114, 35)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(293, 20)
        Me.Panel2.TabIndex = 13
        '
        'cboPaymentType
        '
        Me.cboPaymentType.DataSource = Me.PaymentOptionBindingSource
        Me.cboPaymentType.DisplayMember = "Name"
        Me.cboPaymentType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboPaymentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPaymentType.FormattingEnabled = True
        Me.cboPaymentType.Location = New System.Drawing.Point(0, 0)
        Me.cboPaymentType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboPaymentType.Name = "cboPaymentType"
        Me.cboPaymentType.Size = New System.Drawing.Size(293, 21)
        Me.cboPaymentType.TabIndex = 11
        Me.cboPaymentType.ValueMember = "PaymentOptionID"
        '
        'PaymentOptionBindingSource
        '
        Me.PaymentOptionBindingSource.DataSource = GetType(Dramelio.Payments.PaymentOption)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdPayment)
        Me.Panel1.Controls.Add(Me.rdExpense)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(114, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(293, 26)
        Me.Panel1.TabIndex = 12
        '
        'rdPayment
        '
        Me.rdPayment.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdPayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdPayment.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdPayment.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdPayment.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.rdPayment.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.rdPayment.FadeApperance.BaseControl = Me.rdPayment
        Me.rdPayment.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdPayment.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdPayment.FadeApperance.BorderWidth = 0
        Me.rdPayment.FadeApperance.Checked = False
        Me.rdPayment.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdPayment.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.rdPayment.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.rdPayment.FadeApperance.IsFaded = True
        Me.rdPayment.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.rdPayment.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdPayment.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.rdPayment.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rdPayment.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.rdPayment.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdPayment.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPayment.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdPayment.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rdPayment.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.rdPayment.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdPayment.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rdPayment.ForeColor = System.Drawing.Color.White
        Me.rdPayment.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdPayment.Location = New System.Drawing.Point(96, 0)
        Me.rdPayment.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdPayment.MinimumSize = New System.Drawing.Size(22, 28)
        Me.rdPayment.Name = "rdPayment"
        Me.rdPayment.Padding = New System.Windows.Forms.Padding(0)
        Me.rdPayment.Size = New System.Drawing.Size(116, 28)
        Me.rdPayment.TabIndex = 1
        Me.rdPayment.TabStop = True
        Me.rdPayment.Text = "Payment Options"
        Me.rdPayment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPayment.TransparentPercentage = 50
        Me.rdPayment.UseVisualStyleBackColor = False
        '
        'rdExpense
        '
        Me.rdExpense.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdExpense.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdExpense.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdExpense.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdExpense.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.rdExpense.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.rdExpense.FadeApperance.BaseControl = Me.rdExpense
        Me.rdExpense.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdExpense.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rdExpense.FadeApperance.BorderWidth = 0
        Me.rdExpense.FadeApperance.Checked = False
        Me.rdExpense.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdExpense.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.rdExpense.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.rdExpense.FadeApperance.IsFaded = True
        Me.rdExpense.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.rdExpense.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.rdExpense.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.rdExpense.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rdExpense.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.rdExpense.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdExpense.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdExpense.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdExpense.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rdExpense.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.rdExpense.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdExpense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdExpense.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.rdExpense.ForeColor = System.Drawing.Color.White
        Me.rdExpense.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdExpense.Location = New System.Drawing.Point(0, 0)
        Me.rdExpense.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdExpense.MinimumSize = New System.Drawing.Size(22, 28)
        Me.rdExpense.Name = "rdExpense"
        Me.rdExpense.Padding = New System.Windows.Forms.Padding(0)
        Me.rdExpense.Size = New System.Drawing.Size(96, 28)
        Me.rdExpense.TabIndex = 0
        Me.rdExpense.TabStop = True
        Me.rdExpense.Text = "Case Totals"
        Me.rdExpense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdExpense.TransparentPercentage = 50
        Me.rdExpense.UseVisualStyleBackColor = False
        '
        'EmployeeComissionBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "EmployeeComissionBLK"
        Me.Size = New System.Drawing.Size(409, 247)
        Me.TitleText = "Commission "
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        CType(Me.EmployeeComissionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CaseExpenseTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PaymentOptionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EmployeeComissionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CaseExpenseTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboOrderType As System.Windows.Forms.ComboBox
    Friend WithEvents cboFactorType As System.Windows.Forms.ComboBox
    Friend WithEvents txtFactor As Dramelio.POS.UI.POSTextBox
    Friend WithEvents cboCalcFrom As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboPaymentType As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdPayment As Dramelio.POS.UI.POSRadioButton
    Friend WithEvents rdExpense As Dramelio.POS.UI.POSRadioButton
    Friend WithEvents PaymentOptionBindingSource As System.Windows.Forms.BindingSource

End Class
