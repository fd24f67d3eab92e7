<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReservationFull
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose( ByVal disposing As Boolean)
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReservationFull))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtDeposit = New Dramelio.POS.Controls.LabelTextBox
        Me.ReservationBS = New System.Windows.Forms.BindingSource
        Me.txtComment = New Dramelio.POS.Controls.LabelTextBox
        Me.cntPPL = New Dramelio.Controls.Counter
        Me.lblTitle = New Dramelio.Controls.gLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GaTextBox1 = New Dramelio.POS.Controls.LabelTextBox
        Me.ContactInfoItemBindingSource = New System.Windows.Forms.BindingSource
        Me.TextBox2 = New Dramelio.POS.Controls.LabelTextBox
        Me.TextBox1 = New Dramelio.POS.Controls.LabelTextBox
        Me.txtZipCode = New Dramelio.POS.Controls.LabelTextBox
        Me.txtState = New Dramelio.POS.Controls.LabelTextBox
        Me.txtCity = New Dramelio.POS.Controls.LabelTextBox
        Me.txtClEmail = New Dramelio.POS.Controls.LabelTextBox
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rdPM = New Dramelio.Controls.gRadioButton
        Me.rdAM = New Dramelio.Controls.gRadioButton
        Me.txtDate = New Dramelio.POS.UI.DateScroller
        Me.cntTime = New Dramelio.Controls.Counter
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.44193!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.55807!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtDeposit, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtComment, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 5)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1136, 487)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txtDeposit
        '
        Me.txtDeposit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Deposit", True))
        Me.txtDeposit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeposit.Location = New System.Drawing.Point(616, 133)
        Me.txtDeposit.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDeposit.MaxLength = 32767
        Me.txtDeposit.Name = "txtDeposit"
        Me.txtDeposit.OpenKeybaordOnFocus = True
        Me.txtDeposit.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDeposit.Size = New System.Drawing.Size(520, 34)
        Me.txtDeposit.TabIndex = 22
        Me.txtDeposit.Text = "0"
        Me.txtDeposit.Title = "Deposit:"
        Me.txtDeposit.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtDeposit.TitleWidth = 129
        Me.txtDeposit.UseFocusColors = True
        Me.txtDeposit.Value = CType(0, Decimal)
        '
        'ReservationBS
        '
        Me.ReservationBS.DataSource = GetType(Dramelio.Order.ReservationEntry)
        '
        'txtComment
        '
        Me.txtComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Comment", True))
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Location = New System.Drawing.Point(616, 167)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(0)
        Me.txtComment.MaxLength = 32767
        Me.txtComment.MultiLine = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.OpenKeybaordOnFocus = True
        Me.txtComment.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.txtComment, 2)
        Me.txtComment.Size = New System.Drawing.Size(520, 132)
        Me.txtComment.TabIndex = 18
        Me.txtComment.Text = "0"
        Me.txtComment.Title = "Comment:"
        Me.txtComment.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtComment.TitleWidth = 129
        Me.txtComment.UseFocusColors = True
        Me.txtComment.Value = CType(0, Decimal)
        '
        'cntPPL
        '
        Me.cntPPL.BackColor = System.Drawing.Color.White
        Me.cntPPL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cntPPL.ButtonsBackground = System.Drawing.Color.Transparent
        Me.cntPPL.ButtonsFlatApperance = Nothing
        Me.cntPPL.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ReservationBS, "PPLCount", True))
        Me.cntPPL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cntPPL.FlipImageAndArrow = False
        Me.cntPPL.Image = Nothing
        Me.cntPPL.ImageDown = CType(resources.GetObject("cntPPL.ImageDown"), System.Drawing.Image)
        Me.cntPPL.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.cntPPL.ImageUp = CType(resources.GetObject("cntPPL.ImageUp"), System.Drawing.Image)
        Me.cntPPL.ImageWidth = 48
        Me.cntPPL.Increameant = 1
        Me.cntPPL.Location = New System.Drawing.Point(135, 3)
        Me.cntPPL.Max = 1000
        Me.cntPPL.Min = 1
        Me.cntPPL.Name = "cntPPL"
        Me.cntPPL.ShowImage = False
        Me.cntPPL.Size = New System.Drawing.Size(478, 44)
        Me.cntPPL.TabIndex = 19
        Me.cntPPL.Type = Dramelio.Controls.Counter.CounterType.Increamentation
        Me.cntPPL.Value = "1"
        Me.cntPPL.ValueFont = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 3)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(0)
        Me.lblTitle.Size = New System.Drawing.Size(1136, 32)
        Me.lblTitle.TabIndex = 17
        Me.lblTitle.Text = "Reservation"
        Me.lblTitle.Value = CType(0, Decimal)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(126, 50)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Guest Count:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 484.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.GaTextBox1, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox2, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtZipCode, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtState, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtCity, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtClEmail, 0, 8)
        Me.TableLayoutPanel2.Controls.Add(Me.cntPPL, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 81)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel1.SetRowSpan(Me.TableLayoutPanel2, 5)
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(616, 351)
        Me.TableLayoutPanel2.TabIndex = 27
        '
        'GaTextBox1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.GaTextBox1, 2)
        Me.GaTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "Phone", True))
        Me.GaTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaTextBox1.Location = New System.Drawing.Point(3, 284)
        Me.GaTextBox1.MaxLength = 32767
        Me.GaTextBox1.Name = "GaTextBox1"
        Me.GaTextBox1.OpenKeybaordOnFocus = True
        Me.GaTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GaTextBox1.Size = New System.Drawing.Size(610, 28)
        Me.GaTextBox1.TabIndex = 18
        Me.GaTextBox1.Text = "0"
        Me.GaTextBox1.Title = "Phone:"
        Me.GaTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.GaTextBox1.TitleWidth = 129
        Me.GaTextBox1.UseFocusColors = True
        Me.GaTextBox1.Value = CType(0, Decimal)
        '
        'ContactInfoItemBindingSource
        '
        Me.ContactInfoItemBindingSource.DataMember = "ContactInfo"
        Me.ContactInfoItemBindingSource.DataSource = Me.ReservationBS
        '
        'TextBox2
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox2, 2)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "FullAddressOnly", True))
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(3, 87)
        Me.TextBox2.MaxLength = 32767
        Me.TextBox2.MultiLine = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OpenKeybaordOnFocus = True
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TableLayoutPanel2.SetRowSpan(Me.TextBox2, 2)
        Me.TextBox2.Size = New System.Drawing.Size(610, 89)
        Me.TextBox2.TabIndex = 4
        Me.TextBox2.Text = "0"
        Me.TextBox2.Title = "Address:"
        Me.TextBox2.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox2.TitleWidth = 129
        Me.TextBox2.UseFocusColors = True
        Me.TextBox2.Value = CType(0, Decimal)
        '
        'TextBox1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.TextBox1, 2)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "FullName", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(3, 53)
        Me.TextBox1.MaxLength = 32767
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OpenKeybaordOnFocus = True
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox1.Size = New System.Drawing.Size(610, 28)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = "0"
        Me.TextBox1.Title = "Name:"
        Me.TextBox1.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBox1.TitleWidth = 129
        Me.TextBox1.UseFocusColors = True
        Me.TextBox1.Value = CType(0, Decimal)
        '
        'txtZipCode
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtZipCode, 2)
        Me.txtZipCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "ZipCode", True))
        Me.txtZipCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZipCode.Location = New System.Drawing.Point(3, 182)
        Me.txtZipCode.MaxLength = 32767
        Me.txtZipCode.Name = "txtZipCode"
        Me.txtZipCode.OpenKeybaordOnFocus = True
        Me.txtZipCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtZipCode.Size = New System.Drawing.Size(610, 28)
        Me.txtZipCode.TabIndex = 16
        Me.txtZipCode.Text = "0"
        Me.txtZipCode.Title = "Zip Code:"
        Me.txtZipCode.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtZipCode.TitleWidth = 129
        Me.txtZipCode.UseFocusColors = True
        Me.txtZipCode.Value = CType(0, Decimal)
        '
        'txtState
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtState, 2)
        Me.txtState.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "State", True))
        Me.txtState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtState.ForeColor = System.Drawing.Color.White
        Me.txtState.Location = New System.Drawing.Point(3, 250)
        Me.txtState.MaxLength = 32767
        Me.txtState.Name = "txtState"
        Me.txtState.OpenKeybaordOnFocus = True
        Me.txtState.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtState.Size = New System.Drawing.Size(610, 28)
        Me.txtState.TabIndex = 14
        Me.txtState.Text = "0"
        Me.txtState.Title = "State:"
        Me.txtState.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtState.TitleWidth = 129
        Me.txtState.Value = CType(0, Decimal)
        '
        'txtCity
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtCity, 2)
        Me.txtCity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "City", True))
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCity.ForeColor = System.Drawing.Color.White
        Me.txtCity.Location = New System.Drawing.Point(3, 216)
        Me.txtCity.MaxLength = 32767
        Me.txtCity.Name = "txtCity"
        Me.txtCity.OpenKeybaordOnFocus = True
        Me.txtCity.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCity.Size = New System.Drawing.Size(610, 28)
        Me.txtCity.TabIndex = 10
        Me.txtCity.Text = "0"
        Me.txtCity.Title = "City:"
        Me.txtCity.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtCity.TitleWidth = 129
        Me.txtCity.Value = CType(0, Decimal)
        '
        'txtClEmail
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtClEmail, 2)
        Me.txtClEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource, "Email", True))
        Me.txtClEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtClEmail.Location = New System.Drawing.Point(3, 318)
        Me.txtClEmail.MaxLength = 32767
        Me.txtClEmail.Name = "txtClEmail"
        Me.txtClEmail.OpenKeybaordOnFocus = True
        Me.txtClEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtClEmail.Size = New System.Drawing.Size(610, 28)
        Me.txtClEmail.TabIndex = 12
        Me.txtClEmail.Text = "0"
        Me.txtClEmail.Title = "Email:"
        Me.txtClEmail.TitleFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.txtClEmail.TitleWidth = 129
        Me.txtClEmail.UseFocusColors = True
        Me.txtClEmail.Value = CType(0, Decimal)
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel3, 3)
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0584!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.9416!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 164.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel1, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtDate, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cntTime, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 36)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1130, 41)
        Me.TableLayoutPanel3.TabIndex = 28
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdPM)
        Me.Panel1.Controls.Add(Me.rdAM)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(968, 4)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(159, 33)
        Me.Panel1.TabIndex = 22
        '
        'rdPM
        '
        Me.rdPM.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdPM.AutoSize = True
        Me.rdPM.BackColor = System.Drawing.Color.Transparent
        Me.rdPM.Checked = True
        Me.rdPM.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdPM.ForeColor = System.Drawing.Color.Black
        Me.rdPM.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdPM.Location = New System.Drawing.Point(62, 0)
        Me.rdPM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdPM.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdPM.Name = "rdPM"
        Me.rdPM.Padding = New System.Windows.Forms.Padding(0)
        Me.rdPM.Size = New System.Drawing.Size(60, 33)
        Me.rdPM.TabIndex = 1
        Me.rdPM.TabStop = True
        Me.rdPM.Text = "  PM  "
        Me.rdPM.RenderType = Dramelio.Controls.SelectionBoxRenderType.Text
        Me.rdPM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPM.UseVisualStyleBackColor = False
        '
        'rdAM
        '
        Me.rdAM.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdAM.AutoSize = True
        Me.rdAM.BackColor = System.Drawing.Color.Transparent
        Me.rdAM.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdAM.ForeColor = System.Drawing.Color.Black
        Me.rdAM.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdAM.Location = New System.Drawing.Point(0, 0)
        Me.rdAM.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rdAM.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdAM.Name = "rdAM"
        Me.rdAM.Padding = New System.Windows.Forms.Padding(0)
        Me.rdAM.Size = New System.Drawing.Size(62, 33)
        Me.rdAM.TabIndex = 0
        Me.rdAM.TabStop = True
        Me.rdAM.Text = "  AM  "
        Me.rdAM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAM.UseVisualStyleBackColor = False
        Me.rdAM.RenderType = Dramelio.Controls.SelectionBoxRenderType.Text
        '
        'txtDate
        '
        Me.txtDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ReservationBS, "ReservationTime", True))
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtDate.Location = New System.Drawing.Point(3, 3)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(632, 35)
        Me.txtDate.TabIndex = 21
        Me.txtDate.Value = New Date(2009, 2, 9, 22, 6, 55, 839)
        '
        'cntTime
        '
        Me.cntTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cntTime.ButtonsBackground = System.Drawing.Color.Transparent
        Me.cntTime.ButtonsFlatApperance = Nothing
        Me.cntTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cntTime.FlipImageAndArrow = False
        Me.cntTime.Image = Nothing
        Me.cntTime.ImageDown = CType(resources.GetObject("cntTime.ImageDown"), System.Drawing.Image)
        Me.cntTime.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.cntTime.ImageUp = CType(resources.GetObject("cntTime.ImageUp"), System.Drawing.Image)
        Me.cntTime.ImageWidth = 48
        Me.cntTime.Increameant = 1
        Me.cntTime.Location = New System.Drawing.Point(641, 3)
        Me.cntTime.Max = 12
        Me.cntTime.Min = 0
        Me.cntTime.Name = "cntTime"
        Me.cntTime.ShowImage = False
        Me.cntTime.Size = New System.Drawing.Size(321, 35)
        Me.cntTime.TabIndex = 20
        Me.cntTime.Type = Dramelio.Controls.Counter.CounterType.Time
        Me.cntTime.Value = "12:15"
        Me.cntTime.ValueFont = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'ReservationFull
        '
        Me.SuspendLoggOff = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IgnoreBackGround = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "ReservationFull"
        Me.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContactInfoItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitle As Dramelio.Controls.gLabel
    Friend WithEvents TextBox1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents TextBox2 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtCity As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtClEmail As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtState As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtZipCode As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents ReservationBS As System.Windows.Forms.BindingSource
    Friend WithEvents txtDeposit As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtComment As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtDate As Dramelio.POS.UI.DateScroller
    Friend WithEvents cntTime As Dramelio.Controls.Counter
    Friend WithEvents cntPPL As Dramelio.Controls.Counter
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdPM As Dramelio.Controls.gRadioButton
    Friend WithEvents rdAM As Dramelio.Controls.gRadioButton
    Friend WithEvents GaTextBox1 As LabelTextBox
End Class
