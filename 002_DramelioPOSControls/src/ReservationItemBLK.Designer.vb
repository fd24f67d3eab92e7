<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReservationItemBLK
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Control Designer
    'It can be modified using the Control Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReservationItemBLK))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDeposit = New System.Windows.Forms.TextBox()
        Me.ReservationBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.cntTime = New Dramelio.Controls.Counter()
        Me.cntPPL = New Dramelio.Controls.Counter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rdPM = New Dramelio.Controls.GARadioButton()
        Me.rdAM = New Dramelio.Controls.GARadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ReservationBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 168.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtDeposit, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPhone, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtComment, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cntTime, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cntPPL, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 2, 4)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 109.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 102.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(781, 530)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtDeposit
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDeposit, 2)
        Me.txtDeposit.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Deposit", True))
        Me.txtDeposit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDeposit.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeposit.Location = New System.Drawing.Point(171, 42)
        Me.txtDeposit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtDeposit.Name = "txtDeposit"
        Me.txtDeposit.Size = New System.Drawing.Size(607, 32)
        Me.txtDeposit.TabIndex = 15
        '
        'ReservationBS
        '
        Me.ReservationBS.DataSource = GetType(Dramelio.Order.ReservationEntry)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 38)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Deposit:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 60)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Time:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(3, 273)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 109)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Comment:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 38)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Date:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhone
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtPhone, 2)
        Me.txtPhone.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Phone", True))
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhone.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(171, 80)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(607, 32)
        Me.txtPhone.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 38)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Phone:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 38)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtName, 2)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(171, 4)
        Me.txtName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(607, 32)
        Me.txtName.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 212)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 61)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "People Count:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtComment
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtComment, 2)
        Me.txtComment.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReservationBS, "Comment", True))
        Me.txtComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtComment.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtComment.Location = New System.Drawing.Point(171, 277)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(607, 101)
        Me.txtComment.TabIndex = 7
        '
        'txtDate
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDate, 2)
        Me.txtDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ReservationBS, "ReservationTime", True))
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDate.Location = New System.Drawing.Point(171, 119)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(607, 32)
        Me.txtDate.TabIndex = 11
        '
        'cntTime
        '
        Me.cntTime.ButtonsBackground = System.Drawing.Color.Transparent
        Me.cntTime.ButtonsFlatApperance = Nothing
        Me.cntTime.Dock = System.Windows.Forms.DockStyle.Left
        Me.cntTime.FlipImageAndArrow = False
        Me.cntTime.Image = Nothing
        Me.cntTime.ImageDown = CType(resources.GetObject("cntTime.ImageDown"), System.Drawing.Image)
        Me.cntTime.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.cntTime.ImageUp = CType(resources.GetObject("cntTime.ImageUp"), System.Drawing.Image)
        Me.cntTime.ImageWidth = 48
        Me.cntTime.Increameant = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cntTime.Location = New System.Drawing.Point(170, 154)
        Me.cntTime.Margin = New System.Windows.Forms.Padding(2)
        Me.cntTime.Max = CType(12, Long)
        Me.cntTime.Min = CType(0, Long)
        Me.cntTime.Name = "cntTime"
        Me.cntTime.ShowImage = False
        Me.cntTime.Size = New System.Drawing.Size(431, 56)
        Me.cntTime.TabIndex = 10
        Me.cntTime.Type = Dramelio.Controls.Counter.CounterType.Time
        Me.cntTime.Value = "12:15"
        Me.cntTime.ValueFont = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'cntPPL
        '
        Me.cntPPL.ButtonsBackground = System.Drawing.Color.Transparent
        Me.cntPPL.ButtonsFlatApperance = Nothing
        Me.cntPPL.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ReservationBS, "PPLCount", True))
        Me.cntPPL.Dock = System.Windows.Forms.DockStyle.Left
        Me.cntPPL.FlipImageAndArrow = False
        Me.cntPPL.Image = Nothing
        Me.cntPPL.ImageDown = CType(resources.GetObject("cntPPL.ImageDown"), System.Drawing.Image)
        Me.cntPPL.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.cntPPL.ImageUp = CType(resources.GetObject("cntPPL.ImageUp"), System.Drawing.Image)
        Me.cntPPL.ImageWidth = 48
        Me.cntPPL.Increameant = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cntPPL.Location = New System.Drawing.Point(170, 214)
        Me.cntPPL.Margin = New System.Windows.Forms.Padding(2)
        Me.cntPPL.Max = CType(1000, Long)
        Me.cntPPL.Min = CType(1, Long)
        Me.cntPPL.Name = "cntPPL"
        Me.cntPPL.ShowImage = False
        Me.cntPPL.Size = New System.Drawing.Size(433, 57)
        Me.cntPPL.TabIndex = 9
        Me.cntPPL.Type = Dramelio.Controls.Counter.CounterType.[Long]
        Me.cntPPL.Value = "1"
        Me.cntPPL.ValueFont = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rdPM)
        Me.Panel1.Controls.Add(Me.rdAM)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(627, 155)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(151, 54)
        Me.Panel1.TabIndex = 13
        '
        'rdPM
        '
        Me.rdPM.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdPM.AutoSize = True
        Me.rdPM.BackColor = System.Drawing.Color.Transparent
        Me.rdPM.Checked = True
        Me.rdPM.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdPM.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.rdPM.FadeApperance.BaseControl = Me.rdPM
        Me.rdPM.FadeApperance.Checked = True
        Me.rdPM.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.SlateGray
        Me.rdPM.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.rdPM.FadeApperance.CheckedColors.BackColorMedium = System.Drawing.Color.Empty
        Me.rdPM.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdPM.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPM.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdPM.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdPM.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdPM.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdPM.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdPM.Location = New System.Drawing.Point(66, 0)
        Me.rdPM.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdPM.Name = "rdPM"
        Me.rdPM.Padding = New System.Windows.Forms.Padding(0)
        Me.rdPM.Size = New System.Drawing.Size(67, 54)
        Me.rdPM.TabIndex = 1
        Me.rdPM.TabStop = True
        Me.rdPM.Text = "  PM  "
        Me.rdPM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdPM.TransparentPercentage = 50
        Me.rdPM.UseVisualStyleBackColor = False
        '
        'rdAM
        '
        Me.rdAM.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdAM.AutoSize = True
        Me.rdAM.BackColor = System.Drawing.Color.Transparent
        Me.rdAM.Dock = System.Windows.Forms.DockStyle.Left
        Me.rdAM.FadeApperance.BackColor = System.Drawing.Color.Transparent
        Me.rdAM.FadeApperance.BaseControl = Me.rdAM
        Me.rdAM.FadeApperance.Checked = False
        Me.rdAM.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.SlateGray
        Me.rdAM.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.rdAM.FadeApperance.CheckedColors.BackColorMedium = System.Drawing.Color.Empty
        Me.rdAM.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdAM.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAM.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdAM.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdAM.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdAM.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rdAM.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdAM.Location = New System.Drawing.Point(0, 0)
        Me.rdAM.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdAM.Name = "rdAM"
        Me.rdAM.Padding = New System.Windows.Forms.Padding(0)
        Me.rdAM.Size = New System.Drawing.Size(66, 54)
        Me.rdAM.TabIndex = 0
        Me.rdAM.TabStop = True
        Me.rdAM.Text = "  AM  "
        Me.rdAM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAM.TransparentPercentage = 50
        Me.rdAM.UseVisualStyleBackColor = False
        '
        'ReservationItemBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "ReservationItemBLK"
        Me.Size = New System.Drawing.Size(781, 530)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ReservationBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cntTime As Dramelio.Controls.Counter
    Friend WithEvents cntPPL As Dramelio.Controls.Counter
    Friend WithEvents ReservationBS As System.Windows.Forms.BindingSource
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdPM As Dramelio.Controls.GARadioButton
    Friend WithEvents rdAM As Dramelio.Controls.GARadioButton
    Friend WithEvents txtDeposit As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
