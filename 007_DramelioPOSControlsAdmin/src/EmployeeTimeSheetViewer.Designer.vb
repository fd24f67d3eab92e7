<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EmployeeTimeSheetViewer
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Label3 As System.Windows.Forms.Label
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EmployeeTimeSheetViewer))
        Me.tblSearch = New System.Windows.Forms.TableLayoutPanel()
        Me.cboEmps = New System.Windows.Forms.ComboBox()
        Me.EmployeeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.gvTimeSheet = New Dramelio.POS.UI.POSDataGrid()
        Me.EmployeeName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClockInDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClockOutDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalHoursDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.empsTimeEnteries = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnReprocess = New Dramelio.Controls.gButton()
        Me.btnAdd = New Dramelio.Controls.gButton()
        Me.btnDelete = New Dramelio.Controls.gButton()
        Me.rptOption = New Dramelio.POS.UI.ReporterOptionsV2()
        Me.chkArch = New System.Windows.Forms.CheckBox()
        Label3 = New System.Windows.Forms.Label()
        Me.tblSearch.SuspendLayout()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvTimeSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.empsTimeEnteries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.ForeColor = System.Drawing.Color.White
        Label3.Location = New System.Drawing.Point(3, 52)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(57, 13)
        Label3.TabIndex = 0
        Label3.Text = "Employee:"
        '
        'tblSearch
        '
        Me.tblSearch.ColumnCount = 3
        Me.tblSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.tblSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblSearch.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 126.0!))
        Me.tblSearch.Controls.Add(Me.cboEmps, 1, 1)
        Me.tblSearch.Controls.Add(Me.gvTimeSheet, 0, 2)
        Me.tblSearch.Controls.Add(Me.Panel1, 0, 3)
        Me.tblSearch.Controls.Add(Me.rptOption, 0, 0)
        Me.tblSearch.Controls.Add(Me.chkArch, 2, 1)
        Me.tblSearch.Controls.Add(Label3, 0, 1)
        Me.tblSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblSearch.Location = New System.Drawing.Point(0, 0)
        Me.tblSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tblSearch.Name = "tblSearch"
        Me.tblSearch.RowCount = 4
        Me.tblSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.tblSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblSearch.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.tblSearch.Size = New System.Drawing.Size(688, 500)
        Me.tblSearch.TabIndex = 0
        '
        'cboEmps
        '
        Me.cboEmps.DataSource = Me.EmployeeBindingSource
        Me.cboEmps.DisplayMember = "Name"
        Me.cboEmps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmps.FormattingEnabled = True
        Me.cboEmps.Location = New System.Drawing.Point(68, 50)
        Me.cboEmps.Margin = New System.Windows.Forms.Padding(0)
        Me.cboEmps.Name = "cboEmps"
        Me.cboEmps.Size = New System.Drawing.Size(484, 21)
        Me.cboEmps.TabIndex = 1
        Me.cboEmps.ValueMember = "ID"
        '
        'EmployeeBindingSource
        '
        Me.EmployeeBindingSource.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'gvTimeSheet
        '
        Me.gvTimeSheet.AllowUserToAddRows = False
        Me.gvTimeSheet.AllowUserToDeleteRows = False
        Me.gvTimeSheet.AllowUserToResizeColumns = False
        Me.gvTimeSheet.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvTimeSheet.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.gvTimeSheet.AutoGenerateColumns = False
        Me.gvTimeSheet.BackgroundColor = System.Drawing.Color.White
        Me.gvTimeSheet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvTimeSheet.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTimeSheet.ColumnHeadersHeight = 30
        Me.gvTimeSheet.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvTimeSheet.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.EmployeeName, Me.ClockInDataGridViewTextBoxColumn, Me.ClockOutDataGridViewTextBoxColumn, Me.TotalHoursDataGridViewTextBoxColumn})
        Me.tblSearch.SetColumnSpan(Me.gvTimeSheet, 3)
        Me.gvTimeSheet.DataSource = Me.empsTimeEnteries
        Me.gvTimeSheet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTimeSheet.Location = New System.Drawing.Point(2, 71)
        Me.gvTimeSheet.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.gvTimeSheet.MultiSelect = False
        Me.gvTimeSheet.Name = "gvTimeSheet"
        Me.gvTimeSheet.PrintingHeader = Nothing
        Me.gvTimeSheet.ReadOnly = True
        Me.gvTimeSheet.RowHeadersVisible = False
        Me.gvTimeSheet.RowTemplate.Height = 28
        Me.gvTimeSheet.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTimeSheet.Size = New System.Drawing.Size(684, 377)
        Me.gvTimeSheet.TabIndex = 5
        Me.gvTimeSheet.ThemeObjectKey = Nothing
        '
        'EmployeeName
        '
        Me.EmployeeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.EmployeeName.DataPropertyName = "EmployeeName"
        Me.EmployeeName.HeaderText = "Employee Name"
        Me.EmployeeName.Name = "EmployeeName"
        Me.EmployeeName.ReadOnly = True
        '
        'ClockInDataGridViewTextBoxColumn
        '
        Me.ClockInDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClockInDataGridViewTextBoxColumn.DataPropertyName = "ClockIn"
        Me.ClockInDataGridViewTextBoxColumn.HeaderText = "Clock In"
        Me.ClockInDataGridViewTextBoxColumn.Name = "ClockInDataGridViewTextBoxColumn"
        Me.ClockInDataGridViewTextBoxColumn.ReadOnly = True
        Me.ClockInDataGridViewTextBoxColumn.Width = 70
        '
        'ClockOutDataGridViewTextBoxColumn
        '
        Me.ClockOutDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClockOutDataGridViewTextBoxColumn.DataPropertyName = "ClockOut"
        Me.ClockOutDataGridViewTextBoxColumn.HeaderText = "Clock Out"
        Me.ClockOutDataGridViewTextBoxColumn.Name = "ClockOutDataGridViewTextBoxColumn"
        Me.ClockOutDataGridViewTextBoxColumn.ReadOnly = True
        Me.ClockOutDataGridViewTextBoxColumn.Width = 78
        '
        'TotalHoursDataGridViewTextBoxColumn
        '
        Me.TotalHoursDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TotalHoursDataGridViewTextBoxColumn.DataPropertyName = "TotalHours"
        Me.TotalHoursDataGridViewTextBoxColumn.HeaderText = "Total Hours"
        Me.TotalHoursDataGridViewTextBoxColumn.Name = "TotalHoursDataGridViewTextBoxColumn"
        Me.TotalHoursDataGridViewTextBoxColumn.ReadOnly = True
        Me.TotalHoursDataGridViewTextBoxColumn.Width = 87
        '
        'empsTimeEnteries
        '
        Me.empsTimeEnteries.DataSource = GetType(Dramelio.Model.Employees.EmployeeTimeEntrieCollection)
        '
        'Panel1
        '
        Me.tblSearch.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.btnReprocess)
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnDelete)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 454)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 43)
        Me.Panel1.TabIndex = 13
        '
        'btnReprocess
        '
        Me.btnReprocess.BackColor = System.Drawing.Color.Navy
        Me.btnReprocess.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnReprocess.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReprocess.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReprocess.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReprocess.Location = New System.Drawing.Point(230, 0)
        Me.btnReprocess.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnReprocess.Name = "btnReprocess"
        Me.btnReprocess.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnReprocess.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnReprocess.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnReprocess.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnReprocess.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.GradientGreen
        Me.btnReprocess.Parameters.FocusColors.BackColors = Nothing
        Me.btnReprocess.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnReprocess.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnReprocess.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnReprocess.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnReprocess.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnReprocess.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnReprocess.Parameters.UseCompatibletextRendering = True
        Me.btnReprocess.Parameters.UseMouseDownEffect = True
        Me.btnReprocess.RenderType = Dramelio.Controls.ButtonRenderType.FadeOutdoors3d
        Me.btnReprocess.Size = New System.Drawing.Size(199, 43)
        Me.btnReprocess.TabIndex = 14
        Me.btnReprocess.Text = "Recalculate Commissions"
        Me.btnReprocess.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Navy
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(429, 0)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnAdd.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnAdd.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.GradientGreen
        Me.btnAdd.Parameters.FocusColors.BackColors = Nothing
        Me.btnAdd.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnAdd.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnAdd.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnAdd.Parameters.UseCompatibletextRendering = True
        Me.btnAdd.Parameters.UseMouseDownEffect = True
        Me.btnAdd.RenderType = Dramelio.Controls.ButtonRenderType.FadeOutdoors3d
        Me.btnAdd.Size = New System.Drawing.Size(107, 43)
        Me.btnAdd.TabIndex = 13
        Me.btnAdd.Text = "Add Entry"
        Me.btnAdd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Navy
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(536, 0)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnDelete.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnDelete.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDelete.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.GradientGreen
        Me.btnDelete.Parameters.FocusColors.BackColors = Nothing
        Me.btnDelete.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnDelete.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnDelete.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnDelete.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.UseCompatibletextRendering = True
        Me.btnDelete.Parameters.UseMouseDownEffect = True
        Me.btnDelete.RenderType = Dramelio.Controls.ButtonRenderType.FadeOutdoors3d
        Me.btnDelete.Size = New System.Drawing.Size(148, 43)
        Me.btnDelete.TabIndex = 12
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'rptOption
        '
        Me.rptOption.AllowUserToChange = False
        Me.rptOption.Chart = Nothing
        Me.rptOption.ChartProv = Nothing
        Me.tblSearch.SetColumnSpan(Me.rptOption, 3)
        Me.rptOption.CurrentView = Dramelio.POS.UI.ReporterOptionsV2.ReportView.List
        Me.rptOption.DateCustomFormat = Nothing
        Me.rptOption.DateFont = Nothing
        Me.rptOption.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rptOption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptOption.EndDate = New Date(2009, 2, 1, 23, 59, 59, 0)
        Me.rptOption.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rptOption.ForeColor = System.Drawing.Color.Black
        Me.rptOption.Grid = Nothing
        Me.rptOption.GroupDateType = Dramelio.Reminders.DateFrequentlyType.NormalDate
        Me.rptOption.IsDocked = True
        Me.rptOption.Location = New System.Drawing.Point(2, 3)
        Me.rptOption.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rptOption.Name = "rptOption"
        Me.rptOption.ShowArchiveOption = False
        Me.rptOption.ShowGrouping = False
        Me.rptOption.ShowInterval = True
        Me.rptOption.ShowMaxReturn = True
        Me.rptOption.ShowPrint = False
        Me.rptOption.ShowTodayOption = False
        Me.rptOption.Size = New System.Drawing.Size(684, 44)
        Me.rptOption.StartDate = New Date(2009, 2, 1, 0, 0, 0, 0)
        Me.rptOption.TabIndex = 11
        Me.rptOption.TableBaackColor = System.Drawing.Color.Linen
        Me.rptOption.Type = Dramelio.POS.UI.ReporterOptionsV2.OptionType.Regular
        Me.rptOption.UseButton = False
        '
        'chkArch
        '
        Me.chkArch.AutoSize = True
        Me.chkArch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkArch.ForeColor = System.Drawing.Color.White
        Me.chkArch.Location = New System.Drawing.Point(562, 50)
        Me.chkArch.Margin = New System.Windows.Forms.Padding(0)
        Me.chkArch.Name = "chkArch"
        Me.chkArch.Size = New System.Drawing.Size(126, 18)
        Me.chkArch.TabIndex = 10
        Me.chkArch.Text = "Current Business Day"
        Me.chkArch.UseVisualStyleBackColor = True
        '
        'EmployeeTimeSheetViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblSearch)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "EmployeeTimeSheetViewer"
        Me.Size = New System.Drawing.Size(688, 500)
        Me.TitleText = "Time Sheet"
        Me.Controls.SetChildIndex(Me.tblSearch, 0)
        Me.tblSearch.ResumeLayout(False)
        Me.tblSearch.PerformLayout()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvTimeSheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.empsTimeEnteries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblSearch As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvTimeSheet As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents empsTimeEnteries As System.Windows.Forms.BindingSource
    Friend WithEvents chkArch As System.Windows.Forms.CheckBox
    Friend WithEvents EmployeeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClockInDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClockOutDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalHoursDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rptOption As Dramelio.POS.UI.ReporterOptionsV2
    Friend WithEvents cboEmps As System.Windows.Forms.ComboBox
    Friend WithEvents EmployeeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnDelete As Dramelio.Controls.gButton
    Friend WithEvents btnAdd As Dramelio.Controls.gButton
    Friend WithEvents btnReprocess As Dramelio.Controls.gButton
End Class
