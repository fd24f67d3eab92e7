<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlobalComissionBLK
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GlobalComissionBLK))
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvCommissions = New Dramelio.POS.UI.POSDataGrid()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EditColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeComissionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnRemoveEmp = New Dramelio.POS.UI.POSButton()
        Me.gvEmps = New Dramelio.POS.UI.POSDataGrid()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAddEmp = New Dramelio.POS.UI.POSButton()
        Me.btnAddNewCommission = New Dramelio.POS.UI.POSButton()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.gvCommissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeeComissionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gvCommissions, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnRemoveEmp, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.gvEmps, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddEmp, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddNewCommission, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(672, 337)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'gvCommissions
        '
        Me.gvCommissions.AllowUserToAddRows = False
        Me.gvCommissions.AllowUserToDeleteRows = False
        Me.gvCommissions.AllowUserToResizeColumns = False
        Me.gvCommissions.AllowUserToResizeRows = False
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCommissions.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.gvCommissions.AutoGenerateColumns = False
        Me.gvCommissions.BackgroundColor = System.Drawing.Color.SlateGray
        Me.gvCommissions.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvCommissions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvCommissions.ColumnHeadersHeight = 30
        Me.gvCommissions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvCommissions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Description, Me.StatusDataGridViewTextBoxColumn, Me.EditColumn})
        Me.gvCommissions.DataSource = Me.EmployeeComissionBindingSource
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.Color.GreenYellow
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvCommissions.DefaultCellStyle = DataGridViewCellStyle24
        Me.gvCommissions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCommissions.Location = New System.Drawing.Point(1, 36)
        Me.gvCommissions.Margin = New System.Windows.Forms.Padding(1)
        Me.gvCommissions.MultiSelect = False
        Me.gvCommissions.Name = "gvCommissions"
        Me.gvCommissions.PrintingHeader = Nothing
        Me.gvCommissions.ReadOnly = True
        Me.gvCommissions.RowHeadersVisible = False
        Me.TableLayoutPanel2.SetRowSpan(Me.gvCommissions, 2)
        Me.gvCommissions.RowTemplate.Height = 30
        Me.gvCommissions.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCommissions.Size = New System.Drawing.Size(401, 300)
        Me.gvCommissions.TabIndex = 2
        Me.gvCommissions.ThemeObjectKey = Nothing
        Me.gvCommissions.VirtualMode = True
        '
        'Description
        '
        Me.Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Description.DataPropertyName = "Description"
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Description.DefaultCellStyle = DataGridViewCellStyle25
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        '
        'StatusDataGridViewTextBoxColumn
        '
        Me.StatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.StatusDataGridViewTextBoxColumn.DataPropertyName = "Status"
        Me.StatusDataGridViewTextBoxColumn.HeaderText = "Status"
        Me.StatusDataGridViewTextBoxColumn.Name = "StatusDataGridViewTextBoxColumn"
        Me.StatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.StatusDataGridViewTextBoxColumn.Width = 67
        '
        'EditColumn
        '
        Me.EditColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Arial Narrow", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.EditColumn.DefaultCellStyle = DataGridViewCellStyle26
        Me.EditColumn.HeaderText = ""
        Me.EditColumn.Name = "EditColumn"
        Me.EditColumn.ReadOnly = True
        Me.EditColumn.Width = 19
        Me.EditColumn.MinimumWidth = 110
        '
        'EmployeeComissionBindingSource
        '
        Me.EmployeeComissionBindingSource.DataSource = GetType(Dramelio.Model.Employees.Commissions.GlobalComission)
        '
        'btnRemoveEmp
        '
        Me.btnRemoveEmp.BackColor = System.Drawing.Color.LightGray
        Me.btnRemoveEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRemoveEmp.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnRemoveEmp.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnRemoveEmp.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnRemoveEmp.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnRemoveEmp.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnRemoveEmp.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnRemoveEmp.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnRemoveEmp.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmp.FadeApperance.IsFaded = True
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRemoveEmp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnRemoveEmp.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRemoveEmp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemoveEmp.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnRemoveEmp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmp.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRemoveEmp.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveEmp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveEmp.ForeColor = System.Drawing.Color.Black
        Me.btnRemoveEmp.Image = CType(resources.GetObject("btnRemoveEmp.Image"), System.Drawing.Image)
        Me.btnRemoveEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoveEmp.Location = New System.Drawing.Point(540, 285)
        Me.btnRemoveEmp.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.btnRemoveEmp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnRemoveEmp.Name = "btnRemoveEmp"
        Me.btnRemoveEmp.Padding = New System.Windows.Forms.Padding(3)
        Me.btnRemoveEmp.Size = New System.Drawing.Size(130, 52)
        Me.btnRemoveEmp.TabIndex = 5
        Me.btnRemoveEmp.Text = "Remove Selected"
        '
        'gvEmps
        '
        Me.gvEmps.AllowUserToAddRows = False
        Me.gvEmps.AllowUserToDeleteRows = False
        Me.gvEmps.AllowUserToResizeColumns = False
        Me.gvEmps.AllowUserToResizeRows = False
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvEmps.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle28
        Me.gvEmps.AutoGenerateColumns = False
        Me.gvEmps.BackgroundColor = System.Drawing.Color.White
        Me.gvEmps.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvEmps.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvEmps.ColumnHeadersHeight = 30
        Me.gvEmps.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvEmps.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn})
        Me.TableLayoutPanel2.SetColumnSpan(Me.gvEmps, 2)
        Me.gvEmps.DataSource = Me.EmployeesBindingSource
        Me.gvEmps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvEmps.Location = New System.Drawing.Point(404, 36)
        Me.gvEmps.Margin = New System.Windows.Forms.Padding(1)
        Me.gvEmps.MultiSelect = False
        Me.gvEmps.Name = "gvEmps"
        Me.gvEmps.PrintingHeader = Nothing
        Me.gvEmps.ReadOnly = True
        Me.gvEmps.RowHeadersVisible = False
        Me.gvEmps.RowTemplate.Height = 28
        Me.gvEmps.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvEmps.Size = New System.Drawing.Size(267, 248)
        Me.gvEmps.TabIndex = 3
        Me.gvEmps.ThemeObjectKey = Nothing
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EmployeesBindingSource
        '
        Me.EmployeesBindingSource.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'btnAddEmp
        '
        Me.btnAddEmp.BackColor = System.Drawing.Color.LightGray
        Me.btnAddEmp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddEmp.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnAddEmp.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnAddEmp.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddEmp.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnAddEmp.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnAddEmp.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Glossy
        Me.btnAddEmp.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddEmp.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnAddEmp.FadeApperance.IsFaded = True
        Me.btnAddEmp.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddEmp.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnAddEmp.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddEmp.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddEmp.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddEmp.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnAddEmp.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddEmp.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnAddEmp.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnAddEmp.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddEmp.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddEmp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEmp.ForeColor = System.Drawing.Color.Black
        Me.btnAddEmp.Image = CType(resources.GetObject("btnAddEmp.Image"), System.Drawing.Image)
        Me.btnAddEmp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAddEmp.Location = New System.Drawing.Point(406, 285)
        Me.btnAddEmp.Margin = New System.Windows.Forms.Padding(3, 0, 2, 0)
        Me.btnAddEmp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddEmp.Name = "btnAddEmp"
        Me.btnAddEmp.Padding = New System.Windows.Forms.Padding(3)
        Me.btnAddEmp.Size = New System.Drawing.Size(129, 52)
        Me.btnAddEmp.TabIndex = 6
        Me.btnAddEmp.Text = "Add Employee"
        '
        'btnAddNewCommission
        '
        Me.btnAddNewCommission.BackColor = System.Drawing.Color.LightGray
        Me.btnAddNewCommission.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnAddNewCommission.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnAddNewCommission.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnAddNewCommission.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddNewCommission.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnAddNewCommission.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnAddNewCommission.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddNewCommission.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnAddNewCommission.FadeApperance.IsFaded = True
        Me.btnAddNewCommission.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddNewCommission.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnAddNewCommission.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddNewCommission.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddNewCommission.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddNewCommission.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnAddNewCommission.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNewCommission.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnAddNewCommission.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewCommission.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnAddNewCommission.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddNewCommission.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewCommission.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNewCommission.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNewCommission.ForeColor = System.Drawing.Color.Black
        Me.btnAddNewCommission.Location = New System.Drawing.Point(1, 0)
        Me.btnAddNewCommission.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnAddNewCommission.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnAddNewCommission.Name = "btnAddNewCommission"
        Me.btnAddNewCommission.Padding = New System.Windows.Forms.Padding(3)
        Me.btnAddNewCommission.Size = New System.Drawing.Size(133, 35)
        Me.btnAddNewCommission.TabIndex = 1
        Me.btnAddNewCommission.Text = "New Comission"
        '
        'gvEmps
        '
        Me.gvEmps.ForeColor = System.Drawing.Color.Black
        '
        'GlobalComissionBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "GlobalComissionBLK"
        Me.Size = New System.Drawing.Size(672, 337)
        Me.TitleText = "Global Commission"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.gvCommissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeeComissionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvEmps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddNewCommission As Dramelio.POS.UI.POSButton
    Friend WithEvents EmployeeComissionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvCommissions As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents gvEmps As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnAddEmp As Dramelio.POS.UI.POSButton
    Friend WithEvents btnRemoveEmp As Dramelio.POS.UI.POSButton
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EditColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
