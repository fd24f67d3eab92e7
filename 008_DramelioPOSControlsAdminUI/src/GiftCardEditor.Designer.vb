<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GiftCardEditor
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtNumber = New Dramelio.POS.UI.POSLabel()
        Me.GiftCardBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtName = New Dramelio.POS.UI.POSLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLimitWeekly = New Dramelio.POS.UI.POSLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtLimitMonthly = New Dramelio.POS.UI.POSLabel()
        Me.txtMinSubTotal = New Dramelio.POS.UI.POSLabel()
        Me.txtLimitYearly = New Dramelio.POS.UI.POSLabel()
        Me.txtAmount = New Dramelio.POS.UI.POSLabel()
        Me.txtLimitDaily = New Dramelio.POS.UI.POSLabel()
        Me.txtCardCode = New Dramelio.POS.UI.POSLabel()
        Me.lblCardNo = New System.Windows.Forms.Label()
        Me.txtExpireDate = New Dramelio.POS.UI.DateScroller()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GiftCardBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 317.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 217.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 246.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtNumber, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitWeekly, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitMonthly, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMinSubTotal, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitYearly, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAmount, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitDaily, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCardCode, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCardNo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExpireDate, 1, 5)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(946, 296)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.Color.Maroon
        Me.txtNumber.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "PhoneNumber", True))
        Me.txtNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNumber.FocussedColor = System.Drawing.Color.Wheat
        Me.txtNumber.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtNumber.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumber.ForeColor = System.Drawing.Color.White
        Me.txtNumber.IsMarked = False
        Me.txtNumber.Location = New System.Drawing.Point(167, 36)
        Me.txtNumber.Margin = New System.Windows.Forms.Padding(1)
        Me.txtNumber.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtNumber.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtNumber.Numeric = True
        Me.txtNumber.Padding = New System.Windows.Forms.Padding(0)
        Me.txtNumber.SelectionStart = 0
        Me.txtNumber.Size = New System.Drawing.Size(315, 33)
        Me.txtNumber.TabIndex = 53
        Me.txtNumber.Text = "0"
        Me.txtNumber.UseCompatibleTextRendering = True
        Me.txtNumber.UseFocusColors = True
        Me.txtNumber.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNumber.Focusable = True
        '
        'GiftCardBindingSource
        '
        Me.GiftCardBindingSource.DataSource = GetType(Dramelio.Payments.GiftCard)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(1, 36)
        Me.Label9.Margin = New System.Windows.Forms.Padding(1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(164, 33)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Phone Number:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label9.UseCompatibleTextRendering = True
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.Maroon
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "CardName", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocussedColor = System.Drawing.Color.Wheat
        Me.txtName.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.Color.White
        Me.txtName.IsMarked = False
        Me.txtName.Location = New System.Drawing.Point(167, 71)
        Me.txtName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtName.Name = "txtName"
        Me.txtName.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtName.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtName.Numeric = False
        Me.txtName.Padding = New System.Windows.Forms.Padding(0)
        Me.txtName.SelectionStart = 0
        Me.txtName.Size = New System.Drawing.Size(315, 33)
        Me.txtName.TabIndex = 51
        Me.txtName.Text = "0"
        Me.txtName.UseCompatibleTextRendering = True
        Me.txtName.UseFocusColors = True
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtName.Focusable = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(1, 71)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 33)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "Card Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(484, 36)
        Me.Label7.Margin = New System.Windows.Forms.Padding(1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 33)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Max. Weekly Usage:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.UseCompatibleTextRendering = True
        '
        'txtLimitWeekly
        '
        Me.txtLimitWeekly.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitWeekly.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "MaxUsageWeekly", True))
        Me.txtLimitWeekly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitWeekly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitWeekly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitWeekly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitWeekly.ForeColor = System.Drawing.Color.White
        Me.txtLimitWeekly.IsMarked = False
        Me.txtLimitWeekly.Location = New System.Drawing.Point(701, 36)
        Me.txtLimitWeekly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitWeekly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitWeekly.Name = "txtLimitWeekly"
        Me.txtLimitWeekly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitWeekly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitWeekly.Numeric = True
        Me.txtLimitWeekly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitWeekly.SelectionStart = 0
        Me.txtLimitWeekly.Size = New System.Drawing.Size(244, 33)
        Me.txtLimitWeekly.TabIndex = 48
        Me.txtLimitWeekly.Text = "0"
        Me.txtLimitWeekly.UseCompatibleTextRendering = True
        Me.txtLimitWeekly.UseFocusColors = True
        Me.txtLimitWeekly.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLimitWeekly.Focusable = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(1, 176)
        Me.Label8.Margin = New System.Windows.Forms.Padding(1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(164, 33)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Expire Date:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label8.UseCompatibleTextRendering = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(484, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(215, 33)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Max. Monthly Usage:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 141)
        Me.Label5.Margin = New System.Windows.Forms.Padding(1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(164, 33)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Min. Order SubTotal:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.UseCompatibleTextRendering = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(484, 106)
        Me.Label4.Margin = New System.Windows.Forms.Padding(1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(215, 33)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Max. Yearly  Usage:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(1, 106)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(164, 33)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Amount:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.UseCompatibleTextRendering = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(484, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 33)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Max. Daily Usage:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.UseCompatibleTextRendering = True
        '
        'txtLimitMonthly
        '
        Me.txtLimitMonthly.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitMonthly.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "MaxUsageMonthly", True))
        Me.txtLimitMonthly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitMonthly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitMonthly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitMonthly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitMonthly.ForeColor = System.Drawing.Color.White
        Me.txtLimitMonthly.IsMarked = False
        Me.txtLimitMonthly.Location = New System.Drawing.Point(701, 71)
        Me.txtLimitMonthly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitMonthly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitMonthly.Name = "txtLimitMonthly"
        Me.txtLimitMonthly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitMonthly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitMonthly.Numeric = True
        Me.txtLimitMonthly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitMonthly.SelectionStart = 0
        Me.txtLimitMonthly.Size = New System.Drawing.Size(244, 33)
        Me.txtLimitMonthly.TabIndex = 36
        Me.txtLimitMonthly.Text = "0"
        Me.txtLimitMonthly.UseCompatibleTextRendering = True
        Me.txtLimitMonthly.UseFocusColors = True
        Me.txtLimitMonthly.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLimitMonthly.Focusable = True
        '
        'txtMinSubTotal
        '
        Me.txtMinSubTotal.BackColor = System.Drawing.Color.Maroon
        Me.txtMinSubTotal.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "MinSubTotal", True))
        Me.txtMinSubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinSubTotal.FocussedColor = System.Drawing.Color.Wheat
        Me.txtMinSubTotal.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtMinSubTotal.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinSubTotal.ForeColor = System.Drawing.Color.White
        Me.txtMinSubTotal.IsMarked = False
        Me.txtMinSubTotal.Location = New System.Drawing.Point(167, 141)
        Me.txtMinSubTotal.Margin = New System.Windows.Forms.Padding(1)
        Me.txtMinSubTotal.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtMinSubTotal.Name = "txtMinSubTotal"
        Me.txtMinSubTotal.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtMinSubTotal.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtMinSubTotal.Numeric = True
        Me.txtMinSubTotal.Padding = New System.Windows.Forms.Padding(0)
        Me.txtMinSubTotal.SelectionStart = 0
        Me.txtMinSubTotal.Size = New System.Drawing.Size(315, 33)
        Me.txtMinSubTotal.TabIndex = 35
        Me.txtMinSubTotal.Text = "0"
        Me.txtMinSubTotal.UseCompatibleTextRendering = True
        Me.txtMinSubTotal.UseFocusColors = True
        Me.txtMinSubTotal.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMinSubTotal.Focusable = True
        '
        'txtLimitYearly
        '
        Me.txtLimitYearly.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitYearly.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "MaxUsageYearly", True))
        Me.txtLimitYearly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitYearly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitYearly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitYearly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitYearly.ForeColor = System.Drawing.Color.White
        Me.txtLimitYearly.IsMarked = False
        Me.txtLimitYearly.Location = New System.Drawing.Point(701, 106)
        Me.txtLimitYearly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitYearly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitYearly.Name = "txtLimitYearly"
        Me.txtLimitYearly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitYearly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitYearly.Numeric = True
        Me.txtLimitYearly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitYearly.SelectionStart = 0
        Me.txtLimitYearly.Size = New System.Drawing.Size(244, 33)
        Me.txtLimitYearly.TabIndex = 34
        Me.txtLimitYearly.Text = "0"
        Me.txtLimitYearly.UseCompatibleTextRendering = True
        Me.txtLimitYearly.UseFocusColors = True
        Me.txtLimitYearly.Focusable = True
        Me.txtLimitYearly.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.Maroon
        Me.txtAmount.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "Balance", True))
        Me.txtAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmount.FocussedColor = System.Drawing.Color.Wheat
        Me.txtAmount.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.Color.White
        Me.txtAmount.IsMarked = False
        Me.txtAmount.Location = New System.Drawing.Point(167, 106)
        Me.txtAmount.Margin = New System.Windows.Forms.Padding(1)
        Me.txtAmount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtAmount.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtAmount.Numeric = True
        Me.txtAmount.Padding = New System.Windows.Forms.Padding(0)
        Me.txtAmount.SelectionStart = 0
        Me.txtAmount.Size = New System.Drawing.Size(315, 33)
        Me.txtAmount.TabIndex = 33
        Me.txtAmount.Text = "0"
        Me.txtAmount.UseCompatibleTextRendering = True
        Me.txtAmount.UseFocusColors = True
        Me.txtAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAmount.Focusable = True
        '
        'txtLimitDaily
        '
        Me.txtLimitDaily.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitDaily.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "MaxUsageDaily", True))
        Me.txtLimitDaily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitDaily.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitDaily.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitDaily.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitDaily.ForeColor = System.Drawing.Color.White
        Me.txtLimitDaily.IsMarked = False
        Me.txtLimitDaily.Location = New System.Drawing.Point(701, 1)
        Me.txtLimitDaily.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitDaily.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitDaily.Name = "txtLimitDaily"
        Me.txtLimitDaily.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitDaily.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitDaily.Numeric = True
        Me.txtLimitDaily.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitDaily.SelectionStart = 0
        Me.txtLimitDaily.Size = New System.Drawing.Size(244, 33)
        Me.txtLimitDaily.TabIndex = 30
        Me.txtLimitDaily.Text = "0"
        Me.txtLimitDaily.UseCompatibleTextRendering = True
        Me.txtLimitDaily.UseFocusColors = True
        Me.txtLimitDaily.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLimitDaily.Focusable = True
        '
        'txtCardCode
        '
        Me.txtCardCode.BackColor = System.Drawing.Color.Maroon
        Me.txtCardCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GiftCardBindingSource, "Code", True))
        Me.txtCardCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCardCode.FocussedColor = System.Drawing.Color.Wheat
        Me.txtCardCode.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtCardCode.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCardCode.ForeColor = System.Drawing.Color.White
        Me.txtCardCode.IsMarked = False
        Me.txtCardCode.Location = New System.Drawing.Point(167, 1)
        Me.txtCardCode.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCardCode.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtCardCode.Name = "txtCardCode"
        Me.txtCardCode.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtCardCode.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtCardCode.Numeric = True
        Me.txtCardCode.Padding = New System.Windows.Forms.Padding(0)
        Me.txtCardCode.SelectionStart = 0
        Me.txtCardCode.Size = New System.Drawing.Size(315, 33)
        Me.txtCardCode.TabIndex = 28
        Me.txtCardCode.Text = "0"
        Me.txtCardCode.UseCompatibleTextRendering = True
        Me.txtCardCode.UseFocusColors = True
        Me.txtCardCode.Focusable = True
        Me.txtCardCode.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblCardNo
        '
        Me.lblCardNo.AutoSize = True
        Me.lblCardNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCardNo.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCardNo.ForeColor = System.Drawing.Color.White
        Me.lblCardNo.Location = New System.Drawing.Point(1, 1)
        Me.lblCardNo.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCardNo.Name = "lblCardNo"
        Me.lblCardNo.Size = New System.Drawing.Size(164, 33)
        Me.lblCardNo.TabIndex = 27
        Me.lblCardNo.Text = "Card Number:"
        Me.lblCardNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCardNo.UseCompatibleTextRendering = True
        '
        'txtExpireDate
        '
        Me.txtExpireDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtExpireDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.GiftCardBindingSource, "ExpireDate", True))
        Me.txtExpireDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExpireDate.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExpireDate.Format = System.Windows.Forms.DateTimePickerFormat.Long
        Me.txtExpireDate.Location = New System.Drawing.Point(170, 179)
        Me.txtExpireDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtExpireDate.Name = "txtExpireDate"
        Me.txtExpireDate.Size = New System.Drawing.Size(309, 27)
        Me.txtExpireDate.TabIndex = 46
        Me.txtExpireDate.Value = New Date(2009, 6, 19, 21, 0, 0, 486)
        '
        'GiftCardEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "GiftCardEditor"
        Me.ShowCloseButton = False
        Me.ShowMenu = False
        Me.Size = New System.Drawing.Size(946, 336)
        Me.TitleText = "Add / Edit Gift Card"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GiftCardBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLimitWeekly As Dramelio.POS.UI.POSLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLimitMonthly As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtMinSubTotal As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtLimitYearly As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtAmount As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtLimitDaily As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtCardCode As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
    Friend WithEvents txtExpireDate As Dramelio.POS.UI.DateScroller
    Friend WithEvents GiftCardBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtNumber As Dramelio.POS.UI.POSLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtName As Dramelio.POS.UI.POSLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
