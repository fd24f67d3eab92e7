<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserLogViewer
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvLog = New Dramelio.POS.UI.POSDataGrid()
        Me.ReporterOptions1 = New Dramelio.POS.UI.ReporterOptions()
        Me.tblEmpChk = New System.Windows.Forms.TableLayoutPanel()
        Me.cboActionType = New System.Windows.Forms.ComboBox()
        Me.cboCheck = New System.Windows.Forms.ComboBox()
        Me.CasesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboEmployees = New System.Windows.Forms.ComboBox()
        Me.EmployeeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReporterOptions1.SuspendLayout()
        Me.tblEmpChk.SuspendLayout()
        CType(Me.CasesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.ForeColor = System.Drawing.Color.White
        Label1.Location = New System.Drawing.Point(3, 4)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(81, 17)
        Label1.TabIndex = 0
        Label1.Text = "Employee:"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.ForeColor = System.Drawing.Color.White
        Label3.Location = New System.Drawing.Point(263, 0)
        Label3.Name = "Label3"
        Label3.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Label3.Size = New System.Drawing.Size(77, 25)
        Label3.TabIndex = 5
        Label3.Text = "Check #:"
        Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Label2.ForeColor = System.Drawing.Color.White
        Label2.Location = New System.Drawing.Point(485, 0)
        Label2.Name = "Label2"
        Label2.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Label2.Size = New System.Drawing.Size(70, 25)
        Label2.TabIndex = 6
        Label2.Text = "Action:"
        Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.5589!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.31579!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvLog, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ReporterOptions1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(798, 332)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'gvLog
        '
        Me.gvLog.AllowUserToAddRows = False
        Me.gvLog.AllowUserToDeleteRows = False
        Me.gvLog.AllowUserToResizeColumns = False
        Me.gvLog.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvLog.BackgroundColor = System.Drawing.Color.LightSteelBlue
        Me.gvLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvLog.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.RaisedHorizontal
        Me.gvLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvLog, 5)
        Me.gvLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvLog.Location = New System.Drawing.Point(3, 64)
        Me.gvLog.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gvLog.MultiSelect = False
        Me.gvLog.Name = "gvLog"
        Me.gvLog.PrintingHeader = Nothing
        Me.gvLog.ReadOnly = True
        Me.gvLog.RowHeadersVisible = False
        Me.gvLog.RowTemplate.Height = 25
        Me.gvLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvLog.Size = New System.Drawing.Size(792, 264)
        Me.gvLog.TabIndex = 6
        Me.gvLog.ThemeObjectKey = Nothing
        '
        'ReporterOptions1
        '
        Me.ReporterOptions1.Chart = Nothing
        Me.ReporterOptions1.ChartProv = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.ReporterOptions1, 5)
        Me.ReporterOptions1.Controls.Add(Me.tblEmpChk)
        Me.ReporterOptions1.CurrentView = Dramelio.POS.UI.ReporterOptions.ReportView.Grid
        Me.ReporterOptions1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReporterOptions1.EndDate = New Date(2009, 2, 1, 23, 59, 59, 0)
        Me.ReporterOptions1.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReporterOptions1.Grid = Nothing
        Me.ReporterOptions1.GroupDateType = Dramelio.Reminders.DateFrequentlyType.None
        Me.ReporterOptions1.IsDocked = True
        Me.ReporterOptions1.Location = New System.Drawing.Point(3, 3)
        Me.ReporterOptions1.MaxReturn = 10
        Me.ReporterOptions1.Name = "ReporterOptions1"
        Me.TableLayoutPanel1.SetRowSpan(Me.ReporterOptions1, 2)
        Me.ReporterOptions1.ShowArchiveOption = False
        Me.ReporterOptions1.ShowChart = False
        Me.ReporterOptions1.ShowGrouping = False
        Me.ReporterOptions1.ShowInterval = False
        Me.ReporterOptions1.ShowMaxReturn = True
        Me.ReporterOptions1.ShowTodayOption = False
        Me.ReporterOptions1.Size = New System.Drawing.Size(792, 54)
        Me.ReporterOptions1.StartDate = New Date(2009, 2, 1, 0, 0, 0, 0)
        Me.ReporterOptions1.TabIndex = 8
        Me.ReporterOptions1.TableBaackColor = System.Drawing.Color.Linen
        Me.ReporterOptions1.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Standard
        Me.ReporterOptions1.UseButton = False
        '
        'tblEmpChk
        '
        Me.tblEmpChk.ColumnCount = 6
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.90024!))
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.91241!))
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.tblEmpChk.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.18735!))
        Me.tblEmpChk.Controls.Add(Me.cboActionType, 5, 0)
        Me.tblEmpChk.Controls.Add(Label2, 4, 0)
        Me.tblEmpChk.Controls.Add(Label1, 0, 0)
        Me.tblEmpChk.Controls.Add(Me.cboCheck, 3, 0)
        Me.tblEmpChk.Controls.Add(Me.cboEmployees, 1, 0)
        Me.tblEmpChk.Controls.Add(Label3, 2, 0)
        Me.tblEmpChk.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblEmpChk.Location = New System.Drawing.Point(0, 29)
        Me.tblEmpChk.Name = "tblEmpChk"
        Me.tblEmpChk.RowCount = 1
        Me.tblEmpChk.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblEmpChk.Size = New System.Drawing.Size(792, 25)
        Me.tblEmpChk.TabIndex = 10
        '
        'cboActionType
        '
        Me.cboActionType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboActionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActionType.FormattingEnabled = True
        Me.cboActionType.Location = New System.Drawing.Point(561, 4)
        Me.cboActionType.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.cboActionType.Name = "cboActionType"
        Me.cboActionType.Size = New System.Drawing.Size(231, 24)
        Me.cboActionType.TabIndex = 7
        '
        'cboCheck
        '
        Me.cboCheck.DataSource = Me.CasesBindingSource
        Me.cboCheck.DisplayMember = "ID"
        Me.cboCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCheck.FormattingEnabled = True
        Me.cboCheck.Location = New System.Drawing.Point(346, 4)
        Me.cboCheck.Margin = New System.Windows.Forms.Padding(3, 4, 0, 4)
        Me.cboCheck.Name = "cboCheck"
        Me.cboCheck.Size = New System.Drawing.Size(136, 24)
        Me.cboCheck.TabIndex = 4
        Me.cboCheck.ValueMember = "ID"
        '
        'cboEmployees
        '
        Me.cboEmployees.DataSource = Me.EmployeeBindingSource
        Me.cboEmployees.DisplayMember = "Name"
        Me.cboEmployees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboEmployees.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboEmployees.FormattingEnabled = True
        Me.cboEmployees.Location = New System.Drawing.Point(97, 4)
        Me.cboEmployees.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cboEmployees.Name = "cboEmployees"
        Me.cboEmployees.Size = New System.Drawing.Size(160, 24)
        Me.cboEmployees.TabIndex = 1
        Me.cboEmployees.ValueMember = "ID"
        '
        'EmployeeBindingSource
        '
        Me.EmployeeBindingSource.DataSource = GetType(Dramelio.Model.Employees.Employee)
        '
        'UserLogViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "UserLogViewer"
        Me.ShowCloseButton = True
        Me.Size = New System.Drawing.Size(798, 332)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReporterOptions1.ResumeLayout(False)
        Me.tblEmpChk.ResumeLayout(False)
        Me.tblEmpChk.PerformLayout()
        CType(Me.CasesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmployeeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvLog As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents EmployeeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CasesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboEmployees As System.Windows.Forms.ComboBox
    Friend WithEvents cboCheck As System.Windows.Forms.ComboBox
    Friend WithEvents ReporterOptions1 As Dramelio.POS.UI.ReporterOptions
    Friend WithEvents tblEmpChk As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboActionType As System.Windows.Forms.ComboBox

End Class
