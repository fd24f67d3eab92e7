<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CheckHandler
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
        Me.components = New System.ComponentModel.Container()
        Dim lbl1 As System.Windows.Forms.Label
        Dim lbl2 As System.Windows.Forms.Label
        Dim lbl3 As System.Windows.Forms.Label
        Dim lbl4 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label11 As System.Windows.Forms.Label
        Dim Label13 As System.Windows.Forms.Label
        Dim Label12 As System.Windows.Forms.Label
        Dim Label15 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CheckHandler))
        Me.XpRoundedRect1 = New Dramelio.Controls.GradiantPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblAmountStr = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtPayto = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.CheckBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        lbl1 = New System.Windows.Forms.Label()
        lbl2 = New System.Windows.Forms.Label()
        lbl3 = New System.Windows.Forms.Label()
        lbl4 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label11 = New System.Windows.Forms.Label()
        Label13 = New System.Windows.Forms.Label()
        Label12 = New System.Windows.Forms.Label()
        Label15 = New System.Windows.Forms.Label()
        Me.XpRoundedRect1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CheckBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpRoundedRect1
        '
        Me.XpRoundedRect1.BackColor = System.Drawing.Color.Transparent
        Me.XpRoundedRect1.Controls.Add(Me.TableLayoutPanel1)
        Me.XpRoundedRect1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpRoundedRect1.Color1 = System.Drawing.Color.AliceBlue
        Me.XpRoundedRect1.Color2 = System.Drawing.Color.CornflowerBlue
        Me.XpRoundedRect1.Location = New System.Drawing.Point(0, 0)
        Me.XpRoundedRect1.Margin = New System.Windows.Forms.Padding(1)
        Me.XpRoundedRect1.Name = "XpRoundedRect1"
        Me.XpRoundedRect1.Padding = New System.Windows.Forms.Padding(1)
        Me.XpRoundedRect1.Size = New System.Drawing.Size(710, 304)
        Me.XpRoundedRect1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.73938!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.81!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.68704!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.76359!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox3, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Label15, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(lbl4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(lbl1, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Label3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Label4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Label5, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(lbl3, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAmountStr, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(lbl2, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.lblAddress, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Label11, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Label13, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Label12, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPayto, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.DateTimePicker1, 3, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(8)
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 9.72925!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 11.35371!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.77729!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 19.94456!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.04306!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.01435!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(708, 302)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label1
        '
        lbl1.AutoSize = True
        lbl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl1.Location = New System.Drawing.Point(11, 99)
        lbl1.Name = "Label1"
        lbl1.Size = New System.Drawing.Size(149, 13)
        lbl1.TabIndex = 0
        lbl1.Text = "PAY TO THE ORDER OF"
        '
        'Label2
        '
        lbl2.AutoSize = True
        lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        lbl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl2.Location = New System.Drawing.Point(11, 195)
        lbl2.Name = "Label2"
        lbl2.Size = New System.Drawing.Size(151, 69)
        lbl2.TabIndex = 1
        lbl2.Text = "Address"
        lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label3.Location = New System.Drawing.Point(505, 99)
        Label3.Name = "Label4"
        Label3.Size = New System.Drawing.Size(67, 40)
        Label3.TabIndex = 3
        Label3.Text = "$"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAmountStr
        '
        Me.lblAmountStr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAmountStr.Location = New System.Drawing.Point(168, 144)
        Me.lblAmountStr.Name = "lblAmountStr"
        Me.lblAmountStr.Size = New System.Drawing.Size(331, 46)
        Me.lblAmountStr.TabIndex = 4
        Me.lblAmountStr.Text = "One Thousand"
        Me.lblAmountStr.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label7
        '
        lbl3.AutoSize = True
        lbl3.Dock = System.Windows.Forms.DockStyle.Fill
        lbl3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl3.Location = New System.Drawing.Point(11, 264)
        lbl3.Name = "Label7"
        lbl3.Size = New System.Drawing.Size(151, 23)
        lbl3.TabIndex = 6
        lbl3.Text = "Memo"
        lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Label4.Dock = System.Windows.Forms.DockStyle.Left
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.Location = New System.Drawing.Point(576, 140)
        Label4.Margin = New System.Windows.Forms.Padding(1)
        Label4.Name = "Label8"
        Label4.Size = New System.Drawing.Size(123, 3)
        Label4.TabIndex = 7
        Label4.Text = resources.GetString("Label8.Text")
        Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label9
        '
        Me.TableLayoutPanel1.SetColumnSpan(Label5, 2)
        Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label5.Location = New System.Drawing.Point(166, 191)
        Label5.Margin = New System.Windows.Forms.Padding(1)
        Label5.Name = "Label9"
        Label5.Size = New System.Drawing.Size(408, 3)
        Label5.TabIndex = 8
        Label5.Text = resources.GetString("Label9.Text")
        '
        'lblAddress
        '
        Me.lblAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAddress.Location = New System.Drawing.Point(167, 197)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(333, 65)
        Me.lblAddress.TabIndex = 9
        Me.lblAddress.Text = "Address"
        '
        'Label11
        '
        Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.Location = New System.Drawing.Point(503, 9)
        Label11.Margin = New System.Windows.Forms.Padding(1)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(71, 20)
        Label11.TabIndex = 11
        Label11.Text = "Check #:"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(503, 31)
        Label13.Margin = New System.Windows.Forms.Padding(1)
        Label13.Name = "Label13"
        Label13.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Label13.Size = New System.Drawing.Size(71, 24)
        Label13.TabIndex = 13
        Label13.Text = "Dated:"
        '
        'Label16
        '
        Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Label12.Location = New System.Drawing.Point(578, 144)
        Label12.Name = "Label16"
        Label12.Size = New System.Drawing.Size(119, 46)
        Label12.TabIndex = 16
        Label12.Text = "Dollars"
        Label12.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label10
        '
        Me.TableLayoutPanel1.SetColumnSpan(lbl4, 2)
        lbl4.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl4.Location = New System.Drawing.Point(166, 140)
        lbl4.Margin = New System.Windows.Forms.Padding(1)
        lbl4.Name = "Label10"
        lbl4.Size = New System.Drawing.Size(392, 3)
        lbl4.TabIndex = 17
        lbl4.Text = resources.GetString("Label10.Text")
        lbl4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label15
        '
        Me.TableLayoutPanel1.SetColumnSpan(Label15, 3)
        Label15.Dock = System.Windows.Forms.DockStyle.Left
        Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 2.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label15.Location = New System.Drawing.Point(166, 288)
        Label15.Margin = New System.Windows.Forms.Padding(1)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(533, 5)
        Label15.TabIndex = 18
        Label15.Text = resources.GetString("Label15.Text")
        '
        'txtPayto
        '
        Me.txtPayto.BackColor = System.Drawing.Color.Lavender
        Me.txtPayto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPayto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPayto.Location = New System.Drawing.Point(166, 100)
        Me.txtPayto.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPayto.Multiline = True
        Me.txtPayto.Name = "txtPayto"
        Me.txtPayto.Size = New System.Drawing.Size(335, 38)
        Me.txtPayto.TabIndex = 21
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Lavender
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CheckBindingSource, "Value", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(578, 102)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(119, 34)
        Me.TextBox1.TabIndex = 22
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.White
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CheckBindingSource, "CheckNum", True))
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(576, 9)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(123, 20)
        Me.TextBox2.TabIndex = 23
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarMonthBackground = System.Drawing.SystemColors.InactiveCaption
        Me.DateTimePicker1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.CheckBindingSource, "DueDate", True))
        Me.DateTimePicker1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(578, 33)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(119, 22)
        Me.DateTimePicker1.TabIndex = 24
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.Lavender
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(166, 265)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(335, 21)
        Me.TextBox3.TabIndex = 25
        '
        'CheckBindingSource
        '
        Me.CheckBindingSource.DataSource = GetType(Dramelio.Financial.Checks.Check)
        '
        'CheckHandler
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.Controls.Add(Me.XpRoundedRect1)
        Me.Name = "CheckHandler"
        Me.Size = New System.Drawing.Size(710, 304)
        Me.XpRoundedRect1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CheckBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpRoundedRect1 As Dramelio.Controls.GradiantPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblAmountStr As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtPayto As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBindingSource As System.Windows.Forms.BindingSource
End Class
