<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccDetailGrid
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.gvTxns = New Dramelio.POS.UI.POSDataGrid
        Me.TxnDateDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AccountName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DocumentType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CreditDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DebitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Balance = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CaseIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BillID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TxnBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxnBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gvTxns
        '
        Me.gvTxns.AllowUserToAddRows = False
        Me.gvTxns.AllowUserToDeleteRows = False
        Me.gvTxns.AllowUserToResizeColumns = False
        Me.gvTxns.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvTxns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvTxns.AutoGenerateColumns = False
        Me.gvTxns.BackgroundColor = System.Drawing.Color.Snow
        Me.gvTxns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvTxns.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTxns.ColumnHeadersHeight = 30
        Me.gvTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvTxns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TxnDateDataGridViewTextBoxColumn, Me.AccountID, Me.AccountName, Me.DocumentType, Me.CreditDataGridViewTextBoxColumn, Me.DebitDataGridViewTextBoxColumn, Me.Balance, Me.CaseIDDataGridViewTextBoxColumn, Me.BillID})
        Me.gvTxns.DataSource = Me.TxnBindingSource
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvTxns.DefaultCellStyle = DataGridViewCellStyle5
        Me.gvTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTxns.Location = New System.Drawing.Point(0, 0)
        Me.gvTxns.Margin = New System.Windows.Forms.Padding(1)
        Me.gvTxns.MultiSelect = False
        Me.gvTxns.Name = "gvTxns"
        Me.gvTxns.PrintingHeader = Nothing
        Me.gvTxns.ReadOnly = True
        Me.gvTxns.RowHeadersVisible = False
        Me.gvTxns.RowTemplate.Height = 26
        Me.gvTxns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTxns.ShowUpDownArrow = True
        Me.gvTxns.Size = New System.Drawing.Size(753, 480)
        Me.gvTxns.TabIndex = 11
        Me.gvTxns.ThemeObjectKey = Nothing
        '
        'TxnDateDataGridViewTextBoxColumn
        '
        Me.TxnDateDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TxnDateDataGridViewTextBoxColumn.DataPropertyName = "TxnDate"
        Me.TxnDateDataGridViewTextBoxColumn.HeaderText = "Date"
        Me.TxnDateDataGridViewTextBoxColumn.Name = "TxnDateDataGridViewTextBoxColumn"
        Me.TxnDateDataGridViewTextBoxColumn.ReadOnly = True
        Me.TxnDateDataGridViewTextBoxColumn.Width = 55
        '
        'AccountID
        '
        Me.AccountID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AccountID.DataPropertyName = "AccountID"
        Me.AccountID.HeaderText = ""
        Me.AccountID.Name = "AccountID"
        Me.AccountID.ReadOnly = True
        Me.AccountID.Width = 19
        '
        'AccountName
        '
        Me.AccountName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.AccountName.DataPropertyName = "AccountName"
        Me.AccountName.HeaderText = "Account"
        Me.AccountName.Name = "AccountName"
        Me.AccountName.ReadOnly = True
        Me.AccountName.Width = 72
        '
        'DocumentType
        '
        Me.DocumentType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DocumentType.DataPropertyName = "DocumentType"
        Me.DocumentType.HeaderText = "Doc. Type"
        Me.DocumentType.Name = "DocumentType"
        Me.DocumentType.ReadOnly = True
        Me.DocumentType.Width = 82
        '
        'CreditDataGridViewTextBoxColumn
        '
        Me.CreditDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CreditDataGridViewTextBoxColumn.DataPropertyName = "Credit"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.Format = "C2"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.CreditDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle2
        Me.CreditDataGridViewTextBoxColumn.HeaderText = "Credit"
        Me.CreditDataGridViewTextBoxColumn.Name = "CreditDataGridViewTextBoxColumn"
        Me.CreditDataGridViewTextBoxColumn.ReadOnly = True
        Me.CreditDataGridViewTextBoxColumn.Width = 59
        '
        'DebitDataGridViewTextBoxColumn
        '
        Me.DebitDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DebitDataGridViewTextBoxColumn.DataPropertyName = "Debit"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.Format = "C2"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DebitDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle3
        Me.DebitDataGridViewTextBoxColumn.HeaderText = "Debit"
        Me.DebitDataGridViewTextBoxColumn.Name = "DebitDataGridViewTextBoxColumn"
        Me.DebitDataGridViewTextBoxColumn.ReadOnly = True
        Me.DebitDataGridViewTextBoxColumn.Width = 57
        '
        'Balance
        '
        Me.Balance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Balance.DataPropertyName = "Balance"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Format = "C2"
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.SlateGray
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        Me.Balance.DefaultCellStyle = DataGridViewCellStyle4
        Me.Balance.HeaderText = "Balance"
        Me.Balance.Name = "Balance"
        Me.Balance.ReadOnly = True
        Me.Balance.Width = 71
        '
        'CaseIDDataGridViewTextBoxColumn
        '
        Me.CaseIDDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.CaseIDDataGridViewTextBoxColumn.DataPropertyName = "CaseID"
        Me.CaseIDDataGridViewTextBoxColumn.HeaderText = "Check"
        Me.CaseIDDataGridViewTextBoxColumn.Name = "CaseIDDataGridViewTextBoxColumn"
        Me.CaseIDDataGridViewTextBoxColumn.ReadOnly = True
        Me.CaseIDDataGridViewTextBoxColumn.Width = 63
        '
        'BillID
        '
        Me.BillID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BillID.DataPropertyName = "BillID"
        Me.BillID.HeaderText = "Bill"
        Me.BillID.Name = "BillID"
        Me.BillID.ReadOnly = True
        Me.BillID.Width = 45
        '
        'TxnBindingSource
        '
        Me.TxnBindingSource.DataSource = GetType(Dramelio.Financial.Txns.Txn)
        '
        'AccDetailGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gvTxns)
        Me.Name = "AccDetailGrid"
        Me.ForeColor = System.Drawing.Color.Black
        Me.Size = New System.Drawing.Size(753, 480)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxnBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TxnBindingSource As System.Windows.Forms.BindingSource
    Public WithEvents gvTxns As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TxnDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DebitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Balance As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CaseIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BillID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
