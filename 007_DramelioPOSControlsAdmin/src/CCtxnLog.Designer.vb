Partial Class CCtxnLog
    Inherits BaseAdminControl

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  Do not modify it
    ' using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.gvTxns = New Dramelio.POS.UI.POSDataGrid
        Me.TransactionDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CaseID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AmountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreditCardDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ResponseMsgDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EPaymentLogBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.rptOptions = New ReporterOptionsV2
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnSettleBatch = New Dramelio.POS.UI.POSButton
        Me.btnSettle = New Dramelio.POS.UI.POSButton
        Me.btnVoid = New Dramelio.POS.UI.POSButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EPaymentLogBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gvTxns
        '
        Me.gvTxns.AllowUserToAddRows = False
        Me.gvTxns.AllowUserToDeleteRows = False
        Me.gvTxns.AllowUserToResizeColumns = False
        Me.gvTxns.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvTxns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.gvTxns.AutoGenerateColumns = False
        Me.gvTxns.BackgroundColor = System.Drawing.Color.White
        Me.gvTxns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvTxns.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTxns.ColumnHeadersHeight = 30
        Me.gvTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvTxns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TransactionDateDataGridViewTextBoxColumn, Me.CaseID, Me.AmountDataGridViewTextBoxColumn, Me.TypeDataGridViewTextBoxColumn, Me.CreditCardDataGridViewTextBoxColumn, Me.ResponseMsgDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.gvTxns, 2)
        Me.gvTxns.DataSource = Me.EPaymentLogBindingSource
        Me.gvTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTxns.Location = New System.Drawing.Point(3, 58)
        Me.gvTxns.MultiSelect = False
        Me.gvTxns.Name = "gvTxns"
        Me.gvTxns.PrintingHeader = Nothing
        Me.gvTxns.ReadOnly = True
        Me.gvTxns.RowHeadersVisible = False
        Me.gvTxns.RowTemplate.Height = 28
        Me.gvTxns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTxns.Size = New System.Drawing.Size(732, 410)
        Me.gvTxns.TabIndex = 2
        Me.gvTxns.ThemeObjectKey = Nothing
        Me.gvTxns.VirtualMode = True
        '
        'TransactionDateDataGridViewTextBoxColumn
        '
        Me.TransactionDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TransactionDateDataGridViewTextBoxColumn.DataPropertyName = "TransactionDate"
        Me.TransactionDateDataGridViewTextBoxColumn.HeaderText = "TransactionDate"
        Me.TransactionDateDataGridViewTextBoxColumn.Name = "TransactionDateDataGridViewTextBoxColumn"
        Me.TransactionDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.TransactionDateDataGridViewTextBoxColumn.Width = 121
        '
        'CaseID
        '
        Me.CaseID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CaseID.DataPropertyName = "Check #"
        Me.CaseID.HeaderText = "Check #"
        Me.CaseID.Name = "CaseID"
        Me.CaseID.ReadOnly = True
        Me.CaseID.Width = 78
        '
        'AmountDataGridViewTextBoxColumn
        '
        Me.AmountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AmountDataGridViewTextBoxColumn.DataPropertyName = "Amount"
        Me.AmountDataGridViewTextBoxColumn.HeaderText = "Amount"
        Me.AmountDataGridViewTextBoxColumn.Name = "AmountDataGridViewTextBoxColumn"
        Me.AmountDataGridViewTextBoxColumn.ReadOnly = True
        Me.AmountDataGridViewTextBoxColumn.Width = 76
        '
        'TypeDataGridViewTextBoxColumn
        '
        Me.TypeDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TypeDataGridViewTextBoxColumn.DataPropertyName = "Type"
        Me.TypeDataGridViewTextBoxColumn.HeaderText = "Type"
        Me.TypeDataGridViewTextBoxColumn.Name = "TypeDataGridViewTextBoxColumn"
        Me.TypeDataGridViewTextBoxColumn.ReadOnly = True
        Me.TypeDataGridViewTextBoxColumn.Width = 60
        '
        'CreditCardDataGridViewTextBoxColumn
        '
        Me.CreditCardDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CreditCardDataGridViewTextBoxColumn.DataPropertyName = "CreditCard"
        Me.CreditCardDataGridViewTextBoxColumn.HeaderText = "CreditCard"
        Me.CreditCardDataGridViewTextBoxColumn.Name = "CreditCardDataGridViewTextBoxColumn"
        Me.CreditCardDataGridViewTextBoxColumn.ReadOnly = True
        Me.CreditCardDataGridViewTextBoxColumn.Width = 88
        '
        'ResponseMsgDataGridViewTextBoxColumn
        '
        Me.ResponseMsgDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ResponseMsgDataGridViewTextBoxColumn.DataPropertyName = "ResponseMsg"
        Me.ResponseMsgDataGridViewTextBoxColumn.HeaderText = "ResponseMsg"
        Me.ResponseMsgDataGridViewTextBoxColumn.Name = "ResponseMsgDataGridViewTextBoxColumn"
        Me.ResponseMsgDataGridViewTextBoxColumn.ReadOnly = True
        Me.ResponseMsgDataGridViewTextBoxColumn.Width = 105
        '
        'EPaymentLogBindingSource
        '
        Me.EPaymentLogBindingSource.DataSource = GetType(Dramelio.CreditCards.ePaymentLog)
        '
        'rptOptions
        '
        Me.rptOptions.Chart = Nothing
        Me.rptOptions.ChartProv = Nothing
        Me.rptOptions.CurrentView = ReporterOptionsV2.ReportView.List
        Me.rptOptions.DateCustomFormat = Nothing
        Me.rptOptions.DateFont = Nothing
        Me.rptOptions.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rptOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptOptions.EndDate = New Date(2009, 5, 7, 23, 59, 59, 0)
        Me.rptOptions.Grid = Nothing
        Me.rptOptions.IsDocked = True
        Me.rptOptions.Location = New System.Drawing.Point(3, 3)
        Me.rptOptions.Name = "rptOptions"
        Me.rptOptions.ShowArchiveOption = True
        Me.rptOptions.ShowGrouping = False
        Me.rptOptions.ShowInterval = True
        Me.rptOptions.ShowPrint = False
        Me.rptOptions.ShowTodayOption = True
        Me.rptOptions.Size = New System.Drawing.Size(554, 49)
        Me.rptOptions.StartDate = New Date(2009, 5, 7, 0, 0, 0, 0)
        Me.rptOptions.TabIndex = 3
        Me.rptOptions.TableBaackColor = System.Drawing.Color.Linen
        Me.rptOptions.Type = ReporterOptionsV2.OptionType.Date
        Me.rptOptions.UseButton = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 178.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rptOptions, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gvTxns, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(738, 471)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnSettleBatch)
        Me.Panel1.Controls.Add(Me.btnSettle)
        Me.Panel1.Controls.Add(Me.btnVoid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(560, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(178, 55)
        Me.Panel1.TabIndex = 7
        '
        'btnSettleBatch
        '
        Me.btnSettleBatch.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettleBatch.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSettleBatch.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSettleBatch.FadeApperance.IsFaded = True
        Me.btnSettleBatch.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSettleBatch.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSettleBatch.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSettleBatch.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettleBatch.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSettleBatch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettleBatch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettleBatch.ForeColor = System.Drawing.Color.White
        Me.btnSettleBatch.Location = New System.Drawing.Point(-62, 0)
        Me.btnSettleBatch.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSettleBatch.Name = "btnSettleBatch"
        Me.btnSettleBatch.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSettleBatch.Size = New System.Drawing.Size(60, 55)
        Me.btnSettleBatch.TabIndex = 7
        Me.btnSettleBatch.Text = "Settle Batch"
        '
        'btnSettle
        '
        Me.btnSettle.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettle.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSettle.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettle.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnSettle.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnSettle.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettle.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSettle.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSettle.FadeApperance.IsFaded = True
        Me.btnSettle.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnSettle.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnSettle.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnSettle.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSettle.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSettle.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSettle.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSettle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSettle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSettle.ForeColor = System.Drawing.Color.White
        Me.btnSettle.Location = New System.Drawing.Point(-2, 0)
        Me.btnSettle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSettle.Name = "btnSettle"
        Me.btnSettle.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSettle.Size = New System.Drawing.Size(60, 55)
        Me.btnSettle.TabIndex = 6
        Me.btnSettle.Text = "Settle"
        '
        'btnVoid
        '
        Me.btnVoid.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnVoid.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnVoid.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnVoid.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnVoid.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnVoid.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnVoid.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnVoid.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FadeApperance.IsFaded = True
        Me.btnVoid.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnVoid.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnVoid.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnVoid.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnVoid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVoid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVoid.ForeColor = System.Drawing.Color.White
        Me.btnVoid.Location = New System.Drawing.Point(58, 0)
        Me.btnVoid.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnVoid.Name = "btnVoid"
        Me.btnVoid.Padding = New System.Windows.Forms.Padding(0)
        Me.btnVoid.Size = New System.Drawing.Size(60, 55)
        Me.btnVoid.TabIndex = 5
        Me.btnVoid.Text = "Void"
        '
        'CCtxnLog
        '
        Me.ForeColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CCtxnLog"
        Me.Size = New System.Drawing.Size(738, 471)
        Me.TitleText = "Credit Card Transaction Log"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EPaymentLogBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rptOptions As ReporterOptionsV2
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents IPAddressDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnVoid As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSettle As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSettleBatch As Dramelio.POS.UI.POSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TransactionDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CaseID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditCardDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ResponseMsgDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents EPaymentLogBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents gvTxns As Dramelio.POS.UI.POSDataGrid

End Class
