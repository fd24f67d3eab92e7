<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderEditBlk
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
        Me.components = New System.ComponentModel.Container
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblInstatnceDate = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtDate = New System.Windows.Forms.DateTimePicker
        Me.ReminderBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboFreq = New System.Windows.Forms.ComboBox
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.btnAddEmp = New Dramelio.POS.UI.POSButton
        Me.btnRemoveEmp = New Dramelio.POS.UI.POSButton
        Me.txtInstanceDate = New System.Windows.Forms.DateTimePicker
        Me.gvEmployees = New Dramelio.POS.UI.POSDataGrid
        Me.EmployeeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EmployeesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Label1 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ReminderBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEmployees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.ForeColor = System.Drawing.Color.White
        Label1.Location = New System.Drawing.Point(2, 7)
        Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(38, 13)
        Label1.TabIndex = 0
        Label1.Text = "Name:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.ForeColor = System.Drawing.Color.White
        Label2.Location = New System.Drawing.Point(2, 34)
        Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(56, 13)
        Label2.TabIndex = 1
        Label2.Text = "Frequently"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.ForeColor = System.Drawing.Color.White
        Label3.Location = New System.Drawing.Point(2, 111)
        Label3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(87, 109)
        Label3.TabIndex = 4
        Label3.Text = "Description"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Label4.ForeColor = System.Drawing.Color.White
        Label4.Location = New System.Drawing.Point(2, 57)
        Label4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(87, 24)
        Label4.TabIndex = 6
        Label4.Text = "Start Date:"
        AddHandler Label4.Click, AddressOf Me.Label4_Click
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.BackColor = System.Drawing.SystemColors.Info
        Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Label5, 4)
        Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Label5.ForeColor = System.Drawing.SystemColors.InfoText
        Label5.Location = New System.Drawing.Point(2, 253)
        Label5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(535, 32)
        Label5.TabIndex = 11
        Label5.Text = "If you leave the reminder with no employees it will reminde all the employees" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Instance Date , is the current reminder item " & _
            "of this reminder"
        '
        'lblInstatnceDate
        '
        Me.lblInstatnceDate.AutoSize = True
        Me.lblInstatnceDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInstatnceDate.ForeColor = System.Drawing.Color.White
        Me.lblInstatnceDate.Location = New System.Drawing.Point(2, 84)
        Me.lblInstatnceDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 0)
        Me.lblInstatnceDate.Name = "lblInstatnceDate"
        Me.lblInstatnceDate.Size = New System.Drawing.Size(87, 24)
        Me.lblInstatnceDate.TabIndex = 12
        Me.lblInstatnceDate.Text = "Instance Date:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 204.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 104.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblInstatnceDate, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Label5, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDate, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboFreq, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDesc, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddEmp, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRemoveEmp, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtInstanceDate, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.gvEmployees, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(539, 303)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtDate
        '
        Me.txtDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.ReminderBindingSource, "StartDate", True))
        Me.txtDate.Location = New System.Drawing.Point(93, 57)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(200, 20)
        Me.txtDate.TabIndex = 2
        '
        'ReminderBindingSource
        '
        Me.ReminderBindingSource.DataSource = GetType(Dramelio.Reminders.Reminder)
        '
        'cboFreq
        '
        Me.cboFreq.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFreq.FormattingEnabled = True
        Me.cboFreq.Location = New System.Drawing.Point(93, 30)
        Me.cboFreq.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboFreq.Name = "cboFreq"
        Me.cboFreq.Size = New System.Drawing.Size(200, 21)
        Me.cboFreq.TabIndex = 3
        '
        'txtDesc
        '
        Me.txtDesc.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReminderBindingSource, "Description", True))
        Me.txtDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDesc.Location = New System.Drawing.Point(93, 111)
        Me.txtDesc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(200, 106)
        Me.txtDesc.TabIndex = 5
        '
        'TextBox1
        '
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ReminderBindingSource, "ReminderName", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(93, 3)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(200, 20)
        Me.TextBox1.TabIndex = 7
        '
        'btnAddEmp
        '
        Me.btnAddEmp.BackColor = System.Drawing.Color.SlateGray
        Me.btnAddEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddEmp.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnAddEmp.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddEmp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnAddEmp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddEmp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddEmp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddEmp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddEmp.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddEmp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.ForeColor = System.Drawing.Color.White
        Me.btnAddEmp.Location = New System.Drawing.Point(296, 221)
        Me.btnAddEmp.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAddEmp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddEmp.Name = "btnAddEmp"
        Me.btnAddEmp.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddEmp.Size = New System.Drawing.Size(138, 28)
        Me.btnAddEmp.TabIndex = 9
        Me.btnAddEmp.Text = "Add Emp."
        '
        'btnRemoveEmp
        '
        Me.btnRemoveEmp.BackColor = System.Drawing.Color.SlateGray
        Me.btnRemoveEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRemoveEmp.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnRemoveEmp.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnRemoveEmp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemoveEmp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnRemoveEmp.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveEmp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.ForeColor = System.Drawing.Color.White
        Me.btnRemoveEmp.Location = New System.Drawing.Point(436, 221)
        Me.btnRemoveEmp.Margin = New System.Windows.Forms.Padding(1)
        Me.btnRemoveEmp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnRemoveEmp.Name = "btnRemoveEmp"
        Me.btnRemoveEmp.Padding = New System.Windows.Forms.Padding(0)
        Me.btnRemoveEmp.Size = New System.Drawing.Size(102, 28)
        Me.btnRemoveEmp.TabIndex = 10
        Me.btnRemoveEmp.Text = "Remove Emp."
        '
        'txtInstanceDate
        '
        Me.txtInstanceDate.Location = New System.Drawing.Point(93, 84)
        Me.txtInstanceDate.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInstanceDate.Name = "txtInstanceDate"
        Me.txtInstanceDate.Size = New System.Drawing.Size(200, 20)
        Me.txtInstanceDate.TabIndex = 2
        '
        'gvEmployees
        '
        Me.gvEmployees.AllowUserToAddRows = False
        Me.gvEmployees.AllowUserToDeleteRows = False
        Me.gvEmployees.AllowUserToResizeColumns = False
        Me.gvEmployees.AllowUserToResizeRows = False
        Me.gvEmployees.AutoGenerateColumns = False
        Me.gvEmployees.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmployees.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvEmployees.ColumnHeadersHeight = 25
        Me.gvEmployees.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvEmployees.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmployeeNameDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvEmployees, 2)
        Me.gvEmployees.DataSource = Me.EmployeesBindingSource
        Me.gvEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvEmployees.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Red
        Me.gvEmployees.IsLoadingMode = False
        Me.gvEmployees.Location = New System.Drawing.Point(296, 1)
        Me.gvEmployees.Margin = New System.Windows.Forms.Padding(1)
        Me.gvEmployees.MultiSelect = False
        Me.gvEmployees.Name = "gvEmployees"
        Me.gvEmployees.PrintingHeader = Nothing
        Me.gvEmployees.ReadOnly = True
        Me.gvEmployees.RowHeadersVisible = False
        Me.TableLayoutPanel1.SetRowSpan(Me.gvEmployees, 5)
        Me.gvEmployees.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmployees.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvEmployees.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvEmployees.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvEmployees.RowTemplate.Height = 28
        Me.gvEmployees.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvEmployees.ShowUpDownArrow = False
        Me.gvEmployees.Size = New System.Drawing.Size(242, 218)
        Me.gvEmployees.TabIndex = 13
        Me.gvEmployees.ThemeObjectKey = Nothing
        '
        'EmployeeNameDataGridViewTextBoxColumn
        '
        Me.EmployeeNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EmployeeNameDataGridViewTextBoxColumn.DataPropertyName = "EmployeeName"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.EmployeeNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.EmployeeNameDataGridViewTextBoxColumn.HeaderText = "Employee "
        Me.EmployeeNameDataGridViewTextBoxColumn.Name = "EmployeeNameDataGridViewTextBoxColumn"
        Me.EmployeeNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EmployeesBindingSource
        '
        Me.EmployeesBindingSource.DataMember = "Employees"
        Me.EmployeesBindingSource.DataSource = Me.ReminderBindingSource
        '
        'ReminderEditBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ReminderEditBlk"
        Me.ShowMenu = False
        Me.Size = New System.Drawing.Size(539, 343)
        Me.TitleText = "Reminder Add/Edit"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ReminderBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEmployees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboFreq As System.Windows.Forms.ComboBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents ReminderBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents btnAddEmp As Dramelio.POS.UI.POSButton
    Friend WithEvents btnRemoveEmp As Dramelio.POS.UI.POSButton
    Friend WithEvents EmployeesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtInstanceDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblInstatnceDate As System.Windows.Forms.Label
    Friend WithEvents gvEmployees As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
