Imports Dramelio.POS.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableInfoBLK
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
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PnlPagesControl1 = New Dramelio.POS.Controls.PnlPagesControl()
        Me.pnlActivity = New System.Windows.Forms.TableLayoutPanel()
        Me.gvLog = New Dramelio.POS.UI.POSDataGrid()
        Me.scroller = New Dramelio.POS.Controls.POSHScroll()
        Me.tblGeneral = New System.Windows.Forms.TableLayoutPanel()
        Me.lblPriceList = New Dramelio.POS.UI.POSLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblGuestName = New Dramelio.POS.UI.POSLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblGuestCount = New Dramelio.POS.UI.POSLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbltitle = New Dramelio.Controls.gLabel()
        Me.lblMainEmployee = New Dramelio.POS.UI.POSLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblTableName = New Dramelio.POS.UI.POSLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblStartTime = New Dramelio.POS.UI.POSLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rdActivity = New Dramelio.POS.UI.POSRadioButton()
        Me.rdGenreal = New Dramelio.POS.UI.POSRadioButton()
        Me.btnClear = New Dramelio.POS.UI.POSButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblLastOrder = New Dramelio.POS.UI.POSLabel()
        Me.UserNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ActionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MachineNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogItemReturnBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel2.SuspendLayout()
        Me.PnlPagesControl1.SuspendLayout()
        Me.pnlActivity.SuspendLayout()
        CType(Me.gvLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblGeneral.SuspendLayout()
        CType(Me.LogItemReturnBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.rdActivity)
        Me.Panel2.Controls.Add(Me.rdGenreal)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(40, 506)
        Me.Panel2.TabIndex = 6
        '
        'PnlPagesControl1
        '
        Me.PnlPagesControl1.Controls.Add(Me.tblGeneral)
        Me.PnlPagesControl1.Controls.Add(Me.pnlActivity)
        Me.PnlPagesControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlPagesControl1.Location = New System.Drawing.Point(40, 0)
        Me.PnlPagesControl1.Name = "PnlPagesControl1"
        Me.PnlPagesControl1.SelectedIndex = 0
        Me.PnlPagesControl1.SelectedPanel = Me.tblGeneral
        Me.PnlPagesControl1.Size = New System.Drawing.Size(634, 506)
        Me.PnlPagesControl1.TabIndex = 5
        '
        'pnlActivity
        '
        Me.pnlActivity.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.pnlActivity.ColumnCount = 2
        Me.pnlActivity.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlActivity.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.pnlActivity.Controls.Add(Me.gvLog, 0, 0)
        Me.pnlActivity.Controls.Add(Me.scroller, 1, 0)
        Me.pnlActivity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlActivity.Location = New System.Drawing.Point(0, 0)
        Me.pnlActivity.Name = "pnlActivity"
        Me.pnlActivity.RowCount = 1
        Me.pnlActivity.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 506.0!))
        Me.pnlActivity.Size = New System.Drawing.Size(634, 506)
        Me.pnlActivity.TabIndex = 4
        '
        'gvLog
        '
        Me.gvLog.AllowUserToAddRows = False
        Me.gvLog.AllowUserToDeleteRows = False
        Me.gvLog.AllowUserToResizeColumns = False
        Me.gvLog.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvLog.AutoGenerateColumns = False
        Me.gvLog.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvLog.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvLog.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvLog.ColumnHeadersHeight = 40
        Me.gvLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserNameDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.ActionDataGridViewTextBoxColumn, Me.MachineNameDataGridViewTextBoxColumn})
        Me.gvLog.DataSource = Me.LogItemReturnBindingSource
        Me.gvLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvLog.Location = New System.Drawing.Point(1, 1)
        Me.gvLog.Margin = New System.Windows.Forms.Padding(1)
        Me.gvLog.MultiSelect = False
        Me.gvLog.Name = "gvLog"
        Me.gvLog.PrintingHeader = Nothing
        Me.gvLog.ReadOnly = True
        Me.gvLog.RowHeadersVisible = False
        Me.gvLog.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvLog.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gvLog.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvLog.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvLog.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvLog.RowTemplate.Height = 28
        Me.gvLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvLog.Size = New System.Drawing.Size(591, 504)
        Me.gvLog.TabIndex = 0
        Me.gvLog.ThemeObjectKey = Nothing
        '
        'scroller
        '
        Me.scroller.ColumnCount = 1
        Me.scroller.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.scroller.CurrentValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.scroller.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scroller.IsVertical = True
        Me.scroller.Location = New System.Drawing.Point(596, 3)
        Me.scroller.Max = New Decimal(New Integer() {0, 0, 0, 0})
        Me.scroller.Min = New Decimal(New Integer() {0, 0, 0, 0})
        Me.scroller.Name = "scroller"
        Me.scroller.RowCount = 2
        Me.scroller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.scroller.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.scroller.Size = New System.Drawing.Size(35, 500)
        Me.scroller.TabIndex = 1
        '
        'tblGeneral
        '
        Me.tblGeneral.ColumnCount = 2
        Me.tblGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 37.26708!))
        Me.tblGeneral.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.73292!))
        Me.tblGeneral.Controls.Add(Me.lblLastOrder, 0, 7)
        Me.tblGeneral.Controls.Add(Me.Label8, 0, 7)
        Me.tblGeneral.Controls.Add(Me.lblPriceList, 1, 6)
        Me.tblGeneral.Controls.Add(Me.Label6, 0, 6)
        Me.tblGeneral.Controls.Add(Me.lblGuestName, 1, 5)
        Me.tblGeneral.Controls.Add(Me.Label4, 0, 5)
        Me.tblGeneral.Controls.Add(Me.Label2, 0, 8)
        Me.tblGeneral.Controls.Add(Me.lblGuestCount, 1, 4)
        Me.tblGeneral.Controls.Add(Me.Label7, 0, 4)
        Me.tblGeneral.Controls.Add(Me.lbltitle, 0, 0)
        Me.tblGeneral.Controls.Add(Me.lblMainEmployee, 1, 3)
        Me.tblGeneral.Controls.Add(Me.Label5, 0, 3)
        Me.tblGeneral.Controls.Add(Me.lblTableName, 1, 2)
        Me.tblGeneral.Controls.Add(Me.Label3, 0, 2)
        Me.tblGeneral.Controls.Add(Me.lblStartTime, 1, 1)
        Me.tblGeneral.Controls.Add(Me.Label1, 0, 1)
        Me.tblGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblGeneral.Location = New System.Drawing.Point(0, 0)
        Me.tblGeneral.Name = "tblGeneral"
        Me.tblGeneral.RowCount = 12
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.tblGeneral.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblGeneral.Size = New System.Drawing.Size(634, 506)
        Me.tblGeneral.TabIndex = 0
        '
        'lblPriceList
        '
        Me.lblPriceList.AutoSize = True
        Me.lblPriceList.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPriceList.FocussedColor = System.Drawing.Color.Wheat
        Me.lblPriceList.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblPriceList.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPriceList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPriceList.IsMarked = False
        Me.lblPriceList.KeyboardFormTitle = Nothing
        Me.lblPriceList.Location = New System.Drawing.Point(239, 211)
        Me.lblPriceList.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblPriceList.Name = "lblPriceList"
        Me.lblPriceList.OpenKeybaordOnFocus = False
        Me.lblPriceList.Padding = New System.Windows.Forms.Padding(0)
        Me.lblPriceList.SelectionStart = 0
        Me.lblPriceList.Size = New System.Drawing.Size(392, 35)
        Me.lblPriceList.TabIndex = 24
        Me.lblPriceList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPriceList.UseCompatibleTextRendering = True
        Me.lblPriceList.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(230, 35)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Price List:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGuestName
        '
        Me.lblGuestName.AutoSize = True
        Me.lblGuestName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblGuestName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGuestName.FocussedColor = System.Drawing.Color.Wheat
        Me.lblGuestName.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblGuestName.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuestName.IsMarked = False
        Me.lblGuestName.KeyboardFormTitle = Nothing
        Me.lblGuestName.Location = New System.Drawing.Point(239, 176)
        Me.lblGuestName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblGuestName.Name = "lblGuestName"
        Me.lblGuestName.OpenKeybaordOnFocus = False
        Me.lblGuestName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblGuestName.Size = New System.Drawing.Size(392, 35)
        Me.lblGuestName.TabIndex = 21
        Me.lblGuestName.Text = "Sam"
        Me.lblGuestName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGuestName.UseCompatibleTextRendering = True
        Me.lblGuestName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(230, 35)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Guest Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 281)
        Me.Label2.Name = "Label2"
        Me.tblGeneral.SetRowSpan(Me.Label2, 4)
        Me.Label2.Size = New System.Drawing.Size(230, 225)
        Me.Label2.TabIndex = 19
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblGuestCount
        '
        Me.lblGuestCount.AutoSize = True
        Me.lblGuestCount.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblGuestCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGuestCount.FocussedColor = System.Drawing.Color.Wheat
        Me.lblGuestCount.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblGuestCount.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGuestCount.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGuestCount.IsMarked = False
        Me.lblGuestCount.KeyboardFormTitle = Nothing
        Me.lblGuestCount.Location = New System.Drawing.Point(239, 141)
        Me.lblGuestCount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblGuestCount.Name = "lblGuestCount"
        Me.lblGuestCount.OpenKeybaordOnFocus = False
        Me.lblGuestCount.Padding = New System.Windows.Forms.Padding(0)
        Me.lblGuestCount.Size = New System.Drawing.Size(392, 35)
        Me.lblGuestCount.TabIndex = 18
        Me.lblGuestCount.Text = "0"
        Me.lblGuestCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblGuestCount.UseCompatibleTextRendering = True
        Me.lblGuestCount.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Gainsboro
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 141)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(230, 35)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Guest Count:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltitle
        '
        Me.lbltitle.BackColor = System.Drawing.Color.SlateGray
        Me.tblGeneral.SetColumnSpan(Me.lbltitle, 2)
        Me.lbltitle.CustomFormat = Nothing
        Me.lbltitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltitle.FocussedColor = System.Drawing.Color.Transparent
        Me.lbltitle.FocussedForeColor = System.Drawing.Color.Transparent
        Me.lbltitle.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbltitle.ForeColor = System.Drawing.Color.White
        Me.lbltitle.Location = New System.Drawing.Point(0, 0)
        Me.lbltitle.Margin = New System.Windows.Forms.Padding(0)
        Me.lbltitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.NotFocussedColor = System.Drawing.Color.Transparent
        Me.lbltitle.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.lbltitle.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lbltitle.Size = New System.Drawing.Size(634, 36)
        Me.lbltitle.TabIndex = 16
        Me.lbltitle.Text = "Ticket Information"
        Me.lbltitle.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lbltitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblMainEmployee
        '
        Me.lblMainEmployee.AutoSize = True
        Me.lblMainEmployee.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblMainEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMainEmployee.FocussedColor = System.Drawing.Color.Wheat
        Me.lblMainEmployee.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblMainEmployee.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMainEmployee.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMainEmployee.IsMarked = False
        Me.lblMainEmployee.KeyboardFormTitle = Nothing
        Me.lblMainEmployee.Location = New System.Drawing.Point(239, 106)
        Me.lblMainEmployee.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblMainEmployee.Name = "lblMainEmployee"
        Me.lblMainEmployee.OpenKeybaordOnFocus = False
        Me.lblMainEmployee.Padding = New System.Windows.Forms.Padding(0)
        Me.lblMainEmployee.Size = New System.Drawing.Size(392, 35)
        Me.lblMainEmployee.TabIndex = 5
        Me.lblMainEmployee.Text = "Dana"
        Me.lblMainEmployee.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMainEmployee.UseCompatibleTextRendering = True
        Me.lblMainEmployee.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 106)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(230, 35)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Server:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTableName
        '
        Me.lblTableName.AutoSize = True
        Me.lblTableName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblTableName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTableName.FocussedColor = System.Drawing.Color.Wheat
        Me.lblTableName.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblTableName.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTableName.IsMarked = False
        Me.lblTableName.KeyboardFormTitle = Nothing
        Me.lblTableName.Location = New System.Drawing.Point(239, 71)
        Me.lblTableName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.OpenKeybaordOnFocus = False
        Me.lblTableName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblTableName.Size = New System.Drawing.Size(392, 35)
        Me.lblTableName.TabIndex = 3
        Me.lblTableName.Text = "Hib 5 L"
        Me.lblTableName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTableName.UseCompatibleTextRendering = True
        Me.lblTableName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 35)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Table:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblStartTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStartTime.FocussedColor = System.Drawing.Color.Wheat
        Me.lblStartTime.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblStartTime.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStartTime.IsMarked = False
        Me.lblStartTime.KeyboardFormTitle = Nothing
        Me.lblStartTime.Location = New System.Drawing.Point(239, 36)
        Me.lblStartTime.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.OpenKeybaordOnFocus = False
        Me.lblStartTime.Padding = New System.Windows.Forms.Padding(0)
        Me.lblStartTime.Size = New System.Drawing.Size(392, 35)
        Me.lblStartTime.TabIndex = 1
        Me.lblStartTime.Text = "0"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStartTime.UseCompatibleTextRendering = True
        Me.lblStartTime.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(230, 35)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Start Time:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rdActivity
        '
        Me.rdActivity.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdActivity.BackColor = System.Drawing.Color.LightGray
        Me.rdActivity.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdActivity.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.rdActivity.FadeApperance.BackColorDark = System.Drawing.Color.Gainsboro
        Me.rdActivity.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdActivity.FadeApperance.BaseControl = Me.rdActivity
        Me.rdActivity.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.rdActivity.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.rdActivity.FadeApperance.Checked = False
        Me.rdActivity.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rdActivity.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.LightSteelBlue
        Me.rdActivity.FadeApperance.CheckedColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdActivity.FadeApperance.CheckedColors.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.rdActivity.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdActivity.FadeApperance.IsFaded = True
        Me.rdActivity.FadeApperance.IsHorisontal = True
        Me.rdActivity.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Gainsboro
        Me.rdActivity.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.rdActivity.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdActivity.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdActivity.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.rdActivity.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.rdActivity.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdActivity.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdActivity.FadeApperance.TextStyle.AutoShadowColor = True
        Me.rdActivity.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdActivity.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdActivity.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdActivity.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdActivity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdActivity.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdActivity.ForeColor = System.Drawing.Color.Black
        Me.rdActivity.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdActivity.Location = New System.Drawing.Point(0, 105)
        Me.rdActivity.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdActivity.Name = "rdActivity"
        Me.rdActivity.Padding = New System.Windows.Forms.Padding(0)
        Me.rdActivity.Size = New System.Drawing.Size(40, 101)
        Me.rdActivity.TabIndex = 1
        Me.rdActivity.Text = "  Actvities"
        Me.rdActivity.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdActivity.TransparentPercentage = 50
        Me.rdActivity.UseVisualStyleBackColor = False
        '
        'rdGenreal
        '
        Me.rdGenreal.Appearance = System.Windows.Forms.Appearance.Button
        Me.rdGenreal.BackColor = System.Drawing.Color.LightGray
        Me.rdGenreal.Checked = True
        Me.rdGenreal.Dock = System.Windows.Forms.DockStyle.Top
        Me.rdGenreal.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.rdGenreal.FadeApperance.BackColorDark = System.Drawing.Color.Gainsboro
        Me.rdGenreal.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdGenreal.FadeApperance.BaseControl = Me.rdGenreal
        Me.rdGenreal.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.rdGenreal.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.rdGenreal.FadeApperance.Checked = True
        Me.rdGenreal.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.LightSteelBlue
        Me.rdGenreal.FadeApperance.CheckedColors.BackColorDark = System.Drawing.Color.LightSteelBlue
        Me.rdGenreal.FadeApperance.CheckedColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdGenreal.FadeApperance.CheckedColors.GradiantType = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.rdGenreal.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdGenreal.FadeApperance.IsFaded = True
        Me.rdGenreal.FadeApperance.IsHorisontal = True
        Me.rdGenreal.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Gainsboro
        Me.rdGenreal.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.rdGenreal.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdGenreal.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdGenreal.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.rdGenreal.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.rdGenreal.FadeApperance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdGenreal.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdGenreal.FadeApperance.TextStyle.AutoShadowColor = True
        Me.rdGenreal.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdGenreal.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdGenreal.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdGenreal.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdGenreal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rdGenreal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdGenreal.ForeColor = System.Drawing.Color.Black
        Me.rdGenreal.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdGenreal.Location = New System.Drawing.Point(0, 0)
        Me.rdGenreal.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdGenreal.Name = "rdGenreal"
        Me.rdGenreal.Padding = New System.Windows.Forms.Padding(0)
        Me.rdGenreal.Size = New System.Drawing.Size(40, 105)
        Me.rdGenreal.TabIndex = 0
        Me.rdGenreal.TabStop = True
        Me.rdGenreal.Text = " General Info."
        Me.rdGenreal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdGenreal.TransparentPercentage = 50
        Me.rdGenreal.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Black
        Me.btnClear.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnClear.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnClear.FadeApperance.BackColorDark = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.BackColorMedium = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnClear.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnClear.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnClear.FadeApperance.IsFaded = True
        Me.btnClear.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnClear.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.DimGray
        Me.btnClear.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnClear.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnClear.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnClear.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnClear.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.Location = New System.Drawing.Point(0, 506)
        Me.btnClear.Margin = New System.Windows.Forms.Padding(1)
        Me.btnClear.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.btnClear.Size = New System.Drawing.Size(674, 40)
        Me.btnClear.TabIndex = 22
        Me.btnClear.Text = "Back To Menu"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Gainsboro
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(3, 246)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(230, 35)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Last Order:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLastOrder
        '
        Me.lblLastOrder.AutoSize = True
        Me.lblLastOrder.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblLastOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLastOrder.FocussedColor = System.Drawing.Color.Wheat
        Me.lblLastOrder.FocussedForeColor = System.Drawing.Color.Navy
        Me.lblLastOrder.Font = New System.Drawing.Font("Tahoma", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastOrder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastOrder.IsMarked = False
        Me.lblLastOrder.KeyboardFormTitle = Nothing
        Me.lblLastOrder.Location = New System.Drawing.Point(239, 246)
        Me.lblLastOrder.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblLastOrder.Name = "lblLastOrder"
        Me.lblLastOrder.OpenKeybaordOnFocus = False
        Me.lblLastOrder.Padding = New System.Windows.Forms.Padding(0)
        Me.lblLastOrder.SelectionStart = 0
        Me.lblLastOrder.Size = New System.Drawing.Size(392, 35)
        Me.lblLastOrder.TabIndex = 26
        Me.lblLastOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLastOrder.UseCompatibleTextRendering = True
        Me.lblLastOrder.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'UserNameDataGridViewTextBoxColumn
        '
        Me.UserNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.UserNameDataGridViewTextBoxColumn.DataPropertyName = "UserName"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.UserNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.UserNameDataGridViewTextBoxColumn.HeaderText = "User"
        Me.UserNameDataGridViewTextBoxColumn.Name = "UserNameDataGridViewTextBoxColumn"
        Me.UserNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.UserNameDataGridViewTextBoxColumn.Width = 54
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DescriptionDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ActionDataGridViewTextBoxColumn
        '
        Me.ActionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ActionDataGridViewTextBoxColumn.DataPropertyName = "Action"
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.ActionDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        Me.ActionDataGridViewTextBoxColumn.HeaderText = "Action"
        Me.ActionDataGridViewTextBoxColumn.Name = "ActionDataGridViewTextBoxColumn"
        Me.ActionDataGridViewTextBoxColumn.ReadOnly = True
        Me.ActionDataGridViewTextBoxColumn.Width = 62
        '
        'MachineNameDataGridViewTextBoxColumn
        '
        Me.MachineNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.MachineNameDataGridViewTextBoxColumn.DataPropertyName = "MachineName"
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.MachineNameDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.MachineNameDataGridViewTextBoxColumn.HeaderText = "MachineName"
        Me.MachineNameDataGridViewTextBoxColumn.Name = "MachineNameDataGridViewTextBoxColumn"
        Me.MachineNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.MachineNameDataGridViewTextBoxColumn.Width = 98
        '
        'LogItemReturnBindingSource
        '
        Me.LogItemReturnBindingSource.DataSource = GetType(Dramelio.Logging.LogItemReturn)
        '
        'TableInfoBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.PnlPagesControl1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnClear)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "TableInfoBLK"
        Me.Size = New System.Drawing.Size(674, 546)
        Me.Panel2.ResumeLayout(False)
        Me.PnlPagesControl1.ResumeLayout(False)
        Me.pnlActivity.ResumeLayout(False)
        CType(Me.gvLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblGeneral.ResumeLayout(False)
        Me.tblGeneral.PerformLayout()
        CType(Me.LogItemReturnBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblGeneral As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblMainEmployee As Dramelio.POS.UI.POSLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblTableName As POSLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStartTime As POSLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlActivity As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltitle As Dramelio.Controls.gLabel
    Friend WithEvents lblGuestCount As POSLabel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblGuestName As POSLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnClear As Dramelio.POS.UI.POSButton
    Friend WithEvents gvLog As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents LogItemReturnBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents UserNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MachineNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPriceList As POSLabel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PnlPagesControl1 As PnlPagesControl
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rdGenreal As Dramelio.POS.UI.POSRadioButton
    Friend WithEvents rdActivity As Dramelio.POS.UI.POSRadioButton
    Friend WithEvents scroller As POSHScroll
    Friend WithEvents lblLastOrder As POSLabel
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
