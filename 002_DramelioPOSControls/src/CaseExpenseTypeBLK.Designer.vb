<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaseExpenseTypeBLK
    Inherits BaseAdminControl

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboApplyTo = New System.Windows.Forms.ComboBox
        Me.CEXPTypeBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboCalcFrom = New System.Windows.Forms.ComboBox
        Me.cboCalcType = New System.Windows.Forms.ComboBox
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.txtName = New Dramelio.POS.UI.POSTextBox
        Me.NumericTextBoxWeltevel1 = New Dramelio.Controls.NumericTextBoxWeltevel
        Me.GVTABLES = New Dramelio.POS.UI.POSDataGrid
        Me.TableNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TablesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAddTable = New Dramelio.POS.UI.POSButton
        Me.btnRemoveTable = New Dramelio.POS.UI.POSButton
        Me.lblParentAccount = New System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CEXPTypeBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GVTABLES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TablesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(3, 9)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(82, 14)
        Label1.TabIndex = 3
        Label1.Text = "Display Name:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 41)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(39, 14)
        Label2.TabIndex = 4
        Label2.Text = "Type:"
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(276, 34)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(68, 28)
        Label3.TabIndex = 6
        Label3.Text = "Calculation Type:"
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(276, 73)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(90, 14)
        Label4.TabIndex = 8
        Label4.Text = "Calculate From:"
        '
        'Label5
        '
        Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(276, 9)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(45, 14)
        Label5.TabIndex = 10
        Label5.Text = "Factor:"
        '
        'Label7
        '
        Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(3, 73)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(64, 14)
        Label7.TabIndex = 14
        Label7.Text = "Apply To :"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.61701!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.22956!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.58096!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.57247!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboApplyTo, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCalcFrom, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCalcType, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label5, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NumericTextBoxWeltevel1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Label7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label3, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Label4, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GVTABLES, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblParentAccount, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 169.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(550, 355)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cboApplyTo
        '
        Me.cboApplyTo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "TableTypes", True))
        Me.cboApplyTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboApplyTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplyTo.FormattingEnabled = True
        Me.cboApplyTo.Location = New System.Drawing.Point(99, 67)
        Me.cboApplyTo.Name = "cboApplyTo"
        Me.cboApplyTo.Size = New System.Drawing.Size(171, 21)
        Me.cboApplyTo.TabIndex = 15
        '
        'CEXPTypeBS
        '
        Me.CEXPTypeBS.DataSource = GetType(Dramelio.Order.Expenses.CaseExpenseType)
        '
        'cboCalcFrom
        '
        Me.cboCalcFrom.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "ExpenseCalcFrom", True))
        Me.cboCalcFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCalcFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCalcFrom.FormattingEnabled = True
        Me.cboCalcFrom.Location = New System.Drawing.Point(372, 67)
        Me.cboCalcFrom.Name = "cboCalcFrom"
        Me.cboCalcFrom.Size = New System.Drawing.Size(175, 21)
        Me.cboCalcFrom.TabIndex = 9
        '
        'cboCalcType
        '
        Me.cboCalcType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "ExpenseCalcType", True))
        Me.cboCalcType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCalcType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCalcType.FormattingEnabled = True
        Me.cboCalcType.Location = New System.Drawing.Point(372, 35)
        Me.cboCalcType.Name = "cboCalcType"
        Me.cboCalcType.Size = New System.Drawing.Size(175, 21)
        Me.cboCalcType.TabIndex = 7
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "ItemType", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(99, 35)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(171, 21)
        Me.cboType.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.CustomFormat = Nothing
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "Title", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocussedColor = System.Drawing.Color.Transparent
        Me.txtName.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.IsMarked = False
        Me.txtName.Location = New System.Drawing.Point(99, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtName.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.Size = New System.Drawing.Size(171, 20)
        Me.txtName.TabIndex = 2
        Me.txtName.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtName.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'NumericTextBoxWeltevel1
        '
        Me.NumericTextBoxWeltevel1.CustomFormat = Nothing
        Me.NumericTextBoxWeltevel1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CEXPTypeBS, "Factor", True))
        Me.NumericTextBoxWeltevel1.Location = New System.Drawing.Point(371, 3)
        Me.NumericTextBoxWeltevel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.NumericTextBoxWeltevel1.Name = "NumericTextBoxWeltevel1"
        Me.NumericTextBoxWeltevel1.Numeric = True
        Me.NumericTextBoxWeltevel1.Size = New System.Drawing.Size(174, 20)
        Me.NumericTextBoxWeltevel1.TabIndex = 11
        Me.NumericTextBoxWeltevel1.Text = "0"
        Me.NumericTextBoxWeltevel1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.NumericTextBoxWeltevel1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.NumericTextBoxWeltevel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GVTABLES
        '
        Me.GVTABLES.AllowUserToAddRows = False
        Me.GVTABLES.AllowUserToDeleteRows = False
        Me.GVTABLES.AllowUserToResizeColumns = False
        Me.GVTABLES.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GVTABLES.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GVTABLES.AutoGenerateColumns = False
        Me.GVTABLES.BackgroundColor = System.Drawing.Color.DarkSlateGray
        Me.GVTABLES.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GVTABLES.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GVTABLES.ColumnHeadersHeight = 30
        Me.GVTABLES.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GVTABLES.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TableNameDataGridViewTextBoxColumn})
        Me.TableLayoutPanel1.SetColumnSpan(Me.GVTABLES, 3)
        Me.GVTABLES.DataSource = Me.TablesBindingSource
        Me.GVTABLES.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GVTABLES.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.YellowMrFit
        Me.GVTABLES.IsLoadingMode = False
        Me.GVTABLES.Location = New System.Drawing.Point(98, 99)
        Me.GVTABLES.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GVTABLES.MultiSelect = False
        Me.GVTABLES.Name = "GVTABLES"
        Me.GVTABLES.PrintingHeader = Nothing
        Me.GVTABLES.ReadOnly = True
        Me.GVTABLES.RowHeadersVisible = False
        Me.GVTABLES.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.DarkSlateGray
        Me.GVTABLES.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.White
        Me.GVTABLES.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.GVTABLES.RowTemplate.Height = 28
        Me.GVTABLES.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GVTABLES.ShowUpDownArrow = False
        Me.GVTABLES.Size = New System.Drawing.Size(450, 163)
        Me.GVTABLES.TabIndex = 19
        Me.GVTABLES.ThemeObjectKey = Nothing
        '
        'TableNameDataGridViewTextBoxColumn
        '
        Me.TableNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.TableNameDataGridViewTextBoxColumn.DataPropertyName = "TableName"
        Me.TableNameDataGridViewTextBoxColumn.HeaderText = "Table Name"
        Me.TableNameDataGridViewTextBoxColumn.Name = "TableNameDataGridViewTextBoxColumn"
        Me.TableNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'TablesBindingSource
        '
        Me.TablesBindingSource.DataMember = "Tables"
        Me.TablesBindingSource.DataSource = Me.CEXPTypeBS
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.btnAddTable)
        Me.Panel1.Controls.Add(Me.btnRemoveTable)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(98, 268)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 39)
        Me.Panel1.TabIndex = 20
        '
        'btnAddTable
        '
        Me.btnAddTable.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddTable.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddTable.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddTable.FadeApperance.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddTable.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnAddTable.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddTable.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddTable.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddTable.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTable.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddTable.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddTable.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTable.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddTable.Location = New System.Drawing.Point(241, 0)
        Me.btnAddTable.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnAddTable.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddTable.Name = "btnAddTable"
        Me.btnAddTable.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddTable.Size = New System.Drawing.Size(98, 39)
        Me.btnAddTable.TabIndex = 18
        Me.btnAddTable.Text = "Add Table"
        '
        'btnRemoveTable
        '
        Me.btnRemoveTable.BackColor = System.Drawing.Color.Gainsboro
        Me.btnRemoveTable.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRemoveTable.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnRemoveTable.FadeApperance.ForeColor = System.Drawing.Color.Maroon
        Me.btnRemoveTable.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnRemoveTable.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRemoveTable.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnRemoveTable.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemoveTable.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveTable.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Maroon
        Me.btnRemoveTable.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoveTable.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveTable.ForeColor = System.Drawing.Color.Maroon
        Me.btnRemoveTable.Location = New System.Drawing.Point(339, 0)
        Me.btnRemoveTable.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.btnRemoveTable.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnRemoveTable.Name = "btnRemoveTable"
        Me.btnRemoveTable.Padding = New System.Windows.Forms.Padding(0)
        Me.btnRemoveTable.Size = New System.Drawing.Size(111, 39)
        Me.btnRemoveTable.TabIndex = 17
        Me.btnRemoveTable.Text = "Remove Table"
        '
        'lblParentAccount
        '
        Me.lblParentAccount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblParentAccount.AutoSize = True
        Me.lblParentAccount.Location = New System.Drawing.Point(3, 166)
        Me.lblParentAccount.Name = "lblParentAccount"
        Me.lblParentAccount.Size = New System.Drawing.Size(57, 28)
        Me.lblParentAccount.TabIndex = 12
        Me.lblParentAccount.Text = "Parent Account:"
        '
        'CaseExpenseTypeBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CaseExpenseTypeBLK"
        Me.ShowCalc = False
        Me.ShowCloseButton = False
        Me.ShowMenu = False
        Me.Size = New System.Drawing.Size(550, 395)
        Me.TitleText = "Expense Type"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CEXPTypeBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GVTABLES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TablesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtName As Dramelio.POS.UI.POSTextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboCalcFrom As System.Windows.Forms.ComboBox
    Friend WithEvents cboCalcType As System.Windows.Forms.ComboBox
    Friend WithEvents NumericTextBoxWeltevel1 As Dramelio.Controls.NumericTextBoxWeltevel
    Friend WithEvents lblParentAccount As System.Windows.Forms.Label
    Friend WithEvents CEXPTypeBS As System.Windows.Forms.BindingSource
    Friend WithEvents cboApplyTo As System.Windows.Forms.ComboBox
    Friend WithEvents TablesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnAddTable As Dramelio.POS.UI.POSButton
    Friend WithEvents btnRemoveTable As Dramelio.POS.UI.POSButton
    Friend WithEvents GVTABLES As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TableNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
