<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GiftCardGenerator
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GiftCardGenerator))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtLimitWeekly = New Dramelio.POS.UI.POSLabel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLimitMonthly = New Dramelio.POS.UI.POSLabel
        Me.txtMinSubTotal = New Dramelio.POS.UI.POSLabel
        Me.txtLimitYearly = New Dramelio.POS.UI.POSLabel
        Me.txtAmount = New Dramelio.POS.UI.POSLabel
        Me.txtEndNo = New Dramelio.POS.UI.POSLabel
        Me.txtLimitDaily = New Dramelio.POS.UI.POSLabel
        Me.kp = New Dramelio.Controls.gKeyPad
        Me.txtStartNo = New Dramelio.POS.UI.POSLabel
        Me.lblCardNo = New System.Windows.Forms.Label
        Me.txtExpireDate = New Dramelio.POS.UI.DateScroller
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New Dramelio.POS.UI.POSAdminButton
        Me.btnOk = New Dramelio.POS.UI.POSAdminButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 258.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 340.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitWeekly, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitMonthly, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMinSubTotal, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitYearly, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAmount, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEndNo, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtLimitDaily, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.kp, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtStartNo, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCardNo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtExpireDate, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 10)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 12
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 435)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(1, 141)
        Me.Label7.Margin = New System.Windows.Forms.Padding(1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(164, 33)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Limit Weekly:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.UseCompatibleTextRendering = True
        '
        'txtLimitWeekly
        '
        Me.txtLimitWeekly.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitWeekly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitWeekly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitWeekly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitWeekly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitWeekly.ForeColor = System.Drawing.Color.White
        Me.txtLimitWeekly.IsMarked = False
        Me.txtLimitWeekly.Location = New System.Drawing.Point(167, 141)
        Me.txtLimitWeekly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitWeekly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitWeekly.Name = "txtLimitWeekly"
        Me.txtLimitWeekly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitWeekly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitWeekly.Numeric = True
        Me.txtLimitWeekly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitWeekly.SelectionStart = 0
        Me.txtLimitWeekly.Size = New System.Drawing.Size(256, 33)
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
        Me.Label8.Location = New System.Drawing.Point(1, 281)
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
        Me.Label6.Location = New System.Drawing.Point(1, 176)
        Me.Label6.Margin = New System.Windows.Forms.Padding(1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 33)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "Limt Monthly:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.UseCompatibleTextRendering = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 246)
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
        Me.Label4.Location = New System.Drawing.Point(1, 211)
        Me.Label4.Margin = New System.Windows.Forms.Padding(1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(164, 33)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "Limit Yearly:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.UseCompatibleTextRendering = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(1, 36)
        Me.Label3.Margin = New System.Windows.Forms.Padding(1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(164, 33)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "End Number:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.UseCompatibleTextRendering = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(1, 71)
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
        Me.Label1.Location = New System.Drawing.Point(1, 106)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 33)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Limit Daily:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.UseCompatibleTextRendering = True
        '
        'txtLimitMonthly
        '
        Me.txtLimitMonthly.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitMonthly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitMonthly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitMonthly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitMonthly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitMonthly.ForeColor = System.Drawing.Color.White
        Me.txtLimitMonthly.IsMarked = False
        Me.txtLimitMonthly.Location = New System.Drawing.Point(167, 176)
        Me.txtLimitMonthly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitMonthly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitMonthly.Name = "txtLimitMonthly"
        Me.txtLimitMonthly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitMonthly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitMonthly.Numeric = True
        Me.txtLimitMonthly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitMonthly.SelectionStart = 0
        Me.txtLimitMonthly.Size = New System.Drawing.Size(256, 33)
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
        Me.txtMinSubTotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMinSubTotal.FocussedColor = System.Drawing.Color.Wheat
        Me.txtMinSubTotal.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtMinSubTotal.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinSubTotal.ForeColor = System.Drawing.Color.White
        Me.txtMinSubTotal.IsMarked = False
        Me.txtMinSubTotal.Location = New System.Drawing.Point(167, 246)
        Me.txtMinSubTotal.Margin = New System.Windows.Forms.Padding(1)
        Me.txtMinSubTotal.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtMinSubTotal.Name = "txtMinSubTotal"
        Me.txtMinSubTotal.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtMinSubTotal.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtMinSubTotal.Numeric = True
        Me.txtMinSubTotal.Padding = New System.Windows.Forms.Padding(0)
        Me.txtMinSubTotal.SelectionStart = 0
        Me.txtMinSubTotal.Size = New System.Drawing.Size(256, 33)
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
        Me.txtLimitYearly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitYearly.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitYearly.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitYearly.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitYearly.ForeColor = System.Drawing.Color.White
        Me.txtLimitYearly.IsMarked = False
        Me.txtLimitYearly.Location = New System.Drawing.Point(167, 211)
        Me.txtLimitYearly.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitYearly.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitYearly.Name = "txtLimitYearly"
        Me.txtLimitYearly.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitYearly.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitYearly.Numeric = True
        Me.txtLimitYearly.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitYearly.SelectionStart = 0
        Me.txtLimitYearly.Size = New System.Drawing.Size(256, 33)
        Me.txtLimitYearly.TabIndex = 34
        Me.txtLimitYearly.Text = "0"
        Me.txtLimitYearly.UseCompatibleTextRendering = True
        Me.txtLimitYearly.UseFocusColors = True
        Me.txtLimitYearly.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLimitYearly.Focusable = True
        '
        'txtAmount
        '
        Me.txtAmount.BackColor = System.Drawing.Color.Maroon
        Me.txtAmount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAmount.FocussedColor = System.Drawing.Color.Wheat
        Me.txtAmount.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtAmount.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAmount.ForeColor = System.Drawing.Color.White
        Me.txtAmount.IsMarked = False
        Me.txtAmount.Location = New System.Drawing.Point(167, 71)
        Me.txtAmount.Margin = New System.Windows.Forms.Padding(1)
        Me.txtAmount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtAmount.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtAmount.Numeric = True
        Me.txtAmount.Padding = New System.Windows.Forms.Padding(0)
        Me.txtAmount.SelectionStart = 0
        Me.txtAmount.Size = New System.Drawing.Size(256, 33)
        Me.txtAmount.TabIndex = 33
        Me.txtAmount.Text = "0"
        Me.txtAmount.UseCompatibleTextRendering = True
        Me.txtAmount.UseFocusColors = True
        Me.txtAmount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAmount.Focusable = True
        '
        'txtEndNo
        '
        Me.txtEndNo.BackColor = System.Drawing.Color.Maroon
        Me.txtEndNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEndNo.FocussedColor = System.Drawing.Color.Wheat
        Me.txtEndNo.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtEndNo.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEndNo.ForeColor = System.Drawing.Color.White
        Me.txtEndNo.IsMarked = False
        Me.txtEndNo.Location = New System.Drawing.Point(167, 36)
        Me.txtEndNo.Margin = New System.Windows.Forms.Padding(1)
        Me.txtEndNo.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtEndNo.Name = "txtEndNo"
        Me.txtEndNo.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtEndNo.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtEndNo.Numeric = True
        Me.txtEndNo.Padding = New System.Windows.Forms.Padding(0)
        Me.txtEndNo.SelectionStart = 0
        Me.txtEndNo.Size = New System.Drawing.Size(256, 33)
        Me.txtEndNo.TabIndex = 31
        Me.txtEndNo.Text = "0"
        Me.txtEndNo.UseCompatibleTextRendering = True
        Me.txtEndNo.UseFocusColors = True
        Me.txtEndNo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtEndNo.Focusable = True
        '
        'txtLimitDaily
        '
        Me.txtLimitDaily.BackColor = System.Drawing.Color.Maroon
        Me.txtLimitDaily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLimitDaily.FocussedColor = System.Drawing.Color.Wheat
        Me.txtLimitDaily.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtLimitDaily.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimitDaily.ForeColor = System.Drawing.Color.White
        Me.txtLimitDaily.IsMarked = False
        Me.txtLimitDaily.Location = New System.Drawing.Point(167, 106)
        Me.txtLimitDaily.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLimitDaily.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtLimitDaily.Name = "txtLimitDaily"
        Me.txtLimitDaily.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtLimitDaily.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtLimitDaily.Numeric = True
        Me.txtLimitDaily.Padding = New System.Windows.Forms.Padding(0)
        Me.txtLimitDaily.SelectionStart = 0
        Me.txtLimitDaily.Size = New System.Drawing.Size(256, 33)
        Me.txtLimitDaily.TabIndex = 30
        Me.txtLimitDaily.Text = "0"
        Me.txtLimitDaily.UseCompatibleTextRendering = True
        Me.txtLimitDaily.UseFocusColors = True
        Me.txtLimitDaily.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtLimitDaily.Focusable = True
        '
        'kp
        '
        Me.kp.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.kp.CancelColorStyle = Dramelio.Controls.FadedColorStyle.SoftOrange
        Me.kp.CancelImage = CType(resources.GetObject("kp.CancelImage"), System.Drawing.Image)
        Me.kp.CancelTitle = "Cancel  "
        Me.kp.ColorStyle = Dramelio.Controls.FadedColorStyle.RedRounded
        Me.kp.CustomFormat = Nothing
        Me.kp.EnterColorStyle = Dramelio.Controls.FadedColorStyle.DarkGreen
        Me.kp.EnterImage = CType(resources.GetObject("kp.EnterImage"), System.Drawing.Image)
        Me.kp.EnterTitle = "Add "
        Me.kp.FirstTitle = ""
        Me.kp.FocussedColor = System.Drawing.Color.Wheat
        Me.kp.FocussedForeColor = System.Drawing.Color.Navy
        Me.kp.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kp.ForeColor = System.Drawing.Color.White
        Me.kp.Format = Dramelio.Controls.StringFormatType.Price
        Me.kp.Format2 = Dramelio.Controls.StringFormatType.ShortDate
        Me.kp.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.Black
        Me.kp.KeysFont = New System.Drawing.Font("Tahoma", 25.0!)
        Me.kp.KeysForeColor = System.Drawing.Color.Black
        Me.kp.Location = New System.Drawing.Point(436, 3)
        Me.kp.Margin = New System.Windows.Forms.Padding(12, 3, 0, 3)
        Me.kp.Name = "kp"
        Me.TableLayoutPanel1.SetRowSpan(Me.kp, 10)
        Me.kp.SecondTitle = "Credit Card"
        Me.kp.ShowDot = True
        Me.kp.ShowFirstTitles = False
        Me.kp.Size = New System.Drawing.Size(328, 324)
        Me.kp.Style = Dramelio.Controls.gKeyPad.ControlAttachType.Right
        Me.kp.TabIndex = 29
        Me.kp.Text2 = "0.00"
        Me.kp.UseLabels = True
        Me.kp.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kp.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtStartNo
        '
        Me.txtStartNo.BackColor = System.Drawing.Color.Maroon
        Me.txtStartNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStartNo.FocussedColor = System.Drawing.Color.Wheat
        Me.txtStartNo.FocussedForeColor = System.Drawing.Color.Navy
        Me.txtStartNo.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStartNo.ForeColor = System.Drawing.Color.White
        Me.txtStartNo.IsMarked = False
        Me.txtStartNo.Location = New System.Drawing.Point(167, 1)
        Me.txtStartNo.Margin = New System.Windows.Forms.Padding(1)
        Me.txtStartNo.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txtStartNo.Name = "txtStartNo"
        Me.txtStartNo.NotFocussedColor = System.Drawing.Color.Maroon
        Me.txtStartNo.NotFocussedForeColor = System.Drawing.Color.White
        Me.txtStartNo.Numeric = True
        Me.txtStartNo.Padding = New System.Windows.Forms.Padding(0)
        Me.txtStartNo.SelectionStart = 0
        Me.txtStartNo.Size = New System.Drawing.Size(256, 33)
        Me.txtStartNo.TabIndex = 28
        Me.txtStartNo.Text = "0"
        Me.txtStartNo.UseCompatibleTextRendering = True
        Me.txtStartNo.UseFocusColors = True
        Me.txtStartNo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtStartNo.Focusable = True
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
        Me.lblCardNo.Text = "Start Number:"
        Me.lblCardNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCardNo.UseCompatibleTextRendering = True
        '
        'txtExpireDate
        '
        Me.txtExpireDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtExpireDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExpireDate.Format = System.Windows.Forms.DateTimePickerFormat.Long
        Me.txtExpireDate.Location = New System.Drawing.Point(169, 283)
        Me.txtExpireDate.Name = "txtExpireDate"
        Me.txtExpireDate.Size = New System.Drawing.Size(252, 29)
        Me.txtExpireDate.TabIndex = 46
        Me.txtExpireDate.Value = New Date(2009, 6, 19, 21, 0, 0, 486)
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOk)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(167, 351)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 60)
        Me.Panel1.TabIndex = 47
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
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
        Me.btnCancel.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.FadeApperance.TextStyle.FontOpacity = CType(255, Byte)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.TextStyle.ShadowOpacity = CType(200, Byte)
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(190, 0)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCancel.Size = New System.Drawing.Size(203, 60)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "Cancel"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnOk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.IsFaded = True
        Me.btnOk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnOk.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.btnOk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOk.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnOk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOk.FadeApperance.TextStyle.FontOpacity = CType(255, Byte)
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.TextStyle.ShadowOpacity = CType(200, Byte)
        Me.btnOk.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.Location = New System.Drawing.Point(393, 0)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnOk.MinimumSize = New System.Drawing.Size(75, 0)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(1)
        Me.btnOk.Size = New System.Drawing.Size(203, 60)
        Me.btnOk.TabIndex = 11
        Me.btnOk.Text = "Create"
        '
        'GiftCardGenerator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "GiftCardGenerator"
        Me.ShowCloseButton = False
        Me.ShowMenu = False
        Me.Size = New System.Drawing.Size(764, 475)
        Me.TitleText = "Gift Card Generator"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtStartNo As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblCardNo As System.Windows.Forms.Label
    Friend WithEvents txtLimitMonthly As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtMinSubTotal As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtLimitYearly As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtAmount As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtEndNo As Dramelio.POS.UI.POSLabel
    Friend WithEvents txtLimitDaily As Dramelio.POS.UI.POSLabel
    Friend WithEvents kp As Dramelio.Controls.gKeyPad
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtExpireDate As Dramelio.POS.UI.DateScroller
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents btnOk As Dramelio.POS.UI.POSAdminButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLimitWeekly As Dramelio.POS.UI.POSLabel

End Class
