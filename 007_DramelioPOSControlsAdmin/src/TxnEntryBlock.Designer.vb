<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TxnEntryBlock
    Inherits Dramelio.POS.UI.Forms.BaseControl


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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TxnEntryBlock))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgTxns = New System.Windows.Forms.DataGridView()
        Me.TxnsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnOk = New Dramelio.Controls.gButton()
        Me.JournalEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxnIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AccountNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentTypeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CreditDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DebitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BalanceDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxnsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.JournalEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgTxns
        '
        Me.dgTxns.AllowUserToAddRows = False
        Me.dgTxns.AutoGenerateColumns = False
        Me.dgTxns.BackgroundColor = System.Drawing.Color.Honeydew
        Me.dgTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgTxns.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TxnIDDataGridViewTextBoxColumn, Me.AccountNameDataGridViewTextBoxColumn, Me.DocumentTypeDataGridViewTextBoxColumn, Me.CreditDataGridViewTextBoxColumn, Me.DebitDataGridViewTextBoxColumn, Me.BalanceDataGridViewTextBoxColumn})
        Me.dgTxns.DataSource = Me.TxnsBindingSource
        Me.dgTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgTxns.Location = New System.Drawing.Point(3, 3)
        Me.dgTxns.Name = "dgTxns"
        Me.dgTxns.RowHeadersVisible = False
        Me.dgTxns.Size = New System.Drawing.Size(731, 154)
        Me.dgTxns.TabIndex = 0
        '
        'TxnsBindingSource
        '
        Me.TxnsBindingSource.DataSource = GetType(Dramelio.Financial.Txns.TxnCollection)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnOk, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgTxns, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(737, 195)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(608, 161)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOk.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnOk.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOk.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.faded8
        Me.btnOk.Parameters.FocusColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnOk.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.Parameters.UseCompatibletextRendering = True
        Me.btnOk.Parameters.UseMouseDownEffect = True
        Me.btnOk.RenderType = Dramelio.Controls.ButtonRenderType.WELTEVEL_CXP
        Me.btnOk.Size = New System.Drawing.Size(128, 33)
        Me.btnOk.TabIndex = 18
        Me.btnOk.Text = "Save"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'JournalEntryBindingSource
        '
        Me.JournalEntryBindingSource.DataSource = GetType(Dramelio.Financial.Txns.JournalEntry)
        '
        'TxnIDDataGridViewTextBoxColumn
        '
        Me.TxnIDDataGridViewTextBoxColumn.DataPropertyName = "TxnID"
        Me.TxnIDDataGridViewTextBoxColumn.HeaderText = "TxnID"
        Me.TxnIDDataGridViewTextBoxColumn.Name = "TxnIDDataGridViewTextBoxColumn"
        Me.TxnIDDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AccountNameDataGridViewTextBoxColumn
        '
        Me.AccountNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AccountNameDataGridViewTextBoxColumn.DataPropertyName = "AccountName"
        Me.AccountNameDataGridViewTextBoxColumn.HeaderText = "Account "
        Me.AccountNameDataGridViewTextBoxColumn.Name = "AccountNameDataGridViewTextBoxColumn"
        Me.AccountNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DocumentTypeDataGridViewTextBoxColumn
        '
        Me.DocumentTypeDataGridViewTextBoxColumn.DataPropertyName = "DocumentType"
        Me.DocumentTypeDataGridViewTextBoxColumn.HeaderText = "DocumentType"
        Me.DocumentTypeDataGridViewTextBoxColumn.Name = "DocumentTypeDataGridViewTextBoxColumn"
        Me.DocumentTypeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'CreditDataGridViewTextBoxColumn
        '
        Me.CreditDataGridViewTextBoxColumn.DataPropertyName = "Credit"
        Me.CreditDataGridViewTextBoxColumn.HeaderText = "Credit"
        Me.CreditDataGridViewTextBoxColumn.Name = "CreditDataGridViewTextBoxColumn"
        '
        'DebitDataGridViewTextBoxColumn
        '
        Me.DebitDataGridViewTextBoxColumn.DataPropertyName = "Debit"
        Me.DebitDataGridViewTextBoxColumn.HeaderText = "Debit"
        Me.DebitDataGridViewTextBoxColumn.Name = "DebitDataGridViewTextBoxColumn"
        '
        'BalanceDataGridViewTextBoxColumn
        '
        Me.BalanceDataGridViewTextBoxColumn.DataPropertyName = "Balance"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "C2"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.BalanceDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle1
        Me.BalanceDataGridViewTextBoxColumn.HeaderText = "Balance"
        Me.BalanceDataGridViewTextBoxColumn.Name = "BalanceDataGridViewTextBoxColumn"
        Me.BalanceDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TxnEntryBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "TxnEntryBlock"
        Me.ShowSaveNew = False
        Me.Size = New System.Drawing.Size(737, 195)
        CType(Me.dgTxns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxnsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.JournalEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgTxns As System.Windows.Forms.DataGridView
    Friend WithEvents TxnsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents JournalEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnOk As Dramelio.Controls.gButton
    Friend WithEvents TxnIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AccountNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocumentTypeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CreditDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DebitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BalanceDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
