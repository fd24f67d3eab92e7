Imports Dramelio.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayrollBlk
    Inherits UI.Forms.POSBaseControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim dataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim dataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboFrequently = New System.Windows.Forms.ComboBox()
        Me.PayrollBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddAddition = New Dramelio.POS.UI.POSButton()
        Me.btnAddDeduction = New Dramelio.POS.UI.POSButton()
        Me.GaDataGrid1 = New Dramelio.POS.UI.POSDataGrid()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayRollItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Label1 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PayrollBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PayRollItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(4, 8)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(48, 14)
        Label1.TabIndex = 19
        Label1.Text = "Name:"
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(4, 38)
        Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(74, 14)
        Label3.TabIndex = 24
        Label3.Text = "Frequently"
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(4, 68)
        Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(53, 14)
        Label4.TabIndex = 25
        Label4.Text = "Status:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboFrequently, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(907, 454)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cboFrequently
        '
        Me.cboFrequently.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollBindingSource, "Frequently", True))
        Me.cboFrequently.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFrequently.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrequently.FormattingEnabled = True
        Me.cboFrequently.Location = New System.Drawing.Point(154, 33)
        Me.cboFrequently.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboFrequently.Name = "cboFrequently"
        Me.cboFrequently.Size = New System.Drawing.Size(295, 22)
        Me.cboFrequently.TabIndex = 27
        '
        'PayrollBindingSource
        '
        Me.PayrollBindingSource.DataSource = GetType(Dramelio.Financial.Payrolls.Payroll)
        '
        'cboStatus
        '
        Me.cboStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollBindingSource, "Status", True))
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(154, 63)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(295, 22)
        Me.cboStatus.TabIndex = 21
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollBindingSource, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(154, 3)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(295, 22)
        Me.txtName.TabIndex = 26
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ItemSize = New System.Drawing.Size(75, 30)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(921, 498)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(913, 460)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 34)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(913, 460)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Additions/Deductions"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddAddition, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btnAddDeduction, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GaDataGrid1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(907, 454)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'btnAddAddition
        '
        Me.btnAddAddition.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddAddition.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddAddition.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddAddition.FadeApperance.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddAddition.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnAddAddition.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddAddition.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddAddition.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddAddition.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAddition.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddAddition.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAddition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddAddition.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddAddition.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddAddition.Location = New System.Drawing.Point(547, 419)
        Me.btnAddAddition.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddAddition.Name = "btnAddAddition"
        Me.btnAddAddition.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddAddition.Size = New System.Drawing.Size(175, 35)
        Me.btnAddAddition.TabIndex = 2
        Me.btnAddAddition.Text = "Add Payroll Addition"
        '
        'btnAddDeduction
        '
        Me.btnAddDeduction.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddDeduction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddDeduction.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddDeduction.FadeApperance.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddDeduction.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnAddDeduction.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddDeduction.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddDeduction.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddDeduction.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDeduction.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddDeduction.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDeduction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddDeduction.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddDeduction.ForeColor = System.Drawing.Color.Maroon
        Me.btnAddDeduction.Location = New System.Drawing.Point(728, 419)
        Me.btnAddDeduction.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddDeduction.Name = "btnAddDeduction"
        Me.btnAddDeduction.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddDeduction.Size = New System.Drawing.Size(176, 35)
        Me.btnAddDeduction.TabIndex = 1
        Me.btnAddDeduction.Text = "Add Payroll Deduction"
        '
        'GaDataGrid1
        '
        Me.GaDataGrid1.AllowUserToAddRows = False
        Me.GaDataGrid1.AllowUserToDeleteRows = False
        Me.GaDataGrid1.AllowUserToResizeColumns = False
        Me.GaDataGrid1.AllowUserToResizeRows = False
        dataGridViewCellStyle34.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid1.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle34
        Me.GaDataGrid1.AutoGenerateColumns = False
        Me.GaDataGrid1.BackgroundColor = System.Drawing.Color.SlateGray
        Me.GaDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid1.ColumnHeadersHeight = 30
        Me.GaDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GaDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DescriptionDataGridViewTextBoxColumn})
        Me.TableLayoutPanel2.SetColumnSpan(Me.GaDataGrid1, 3)
        Me.GaDataGrid1.DataSource = Me.PayRollItemsBindingSource
        Me.GaDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid1.Location = New System.Drawing.Point(3, 3)
        Me.GaDataGrid1.MultiSelect = False
        Me.GaDataGrid1.Name = "GaDataGrid1"
        Me.GaDataGrid1.PrintingHeader = Nothing
        Me.GaDataGrid1.ReadOnly = True
        Me.GaDataGrid1.RowHeadersVisible = False
        Me.GaDataGrid1.RowTemplate.Height = 28
        Me.GaDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid1.Size = New System.Drawing.Size(901, 413)
        Me.GaDataGrid1.TabIndex = 3
        Me.GaDataGrid1.ThemeObjectKey = Nothing
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        dataGridViewCellStyle39.BackColor = System.Drawing.Color.SlateGray
        dataGridViewCellStyle39.ForeColor = System.Drawing.Color.Black
        dataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.MidnightBlue
        dataGridViewCellStyle39.SelectionForeColor = System.Drawing.Color.Lime
        Me.DescriptionDataGridViewTextBoxColumn.DefaultCellStyle = dataGridViewCellStyle39
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PayRollItemsBindingSource
        '
        Me.PayRollItemsBindingSource.DataSource = Me.ItemsBindingSource
        '
        'ItemsBindingSource
        '
        Me.ItemsBindingSource.DataMember = "Items"
        Me.ItemsBindingSource.DataSource = Me.PayrollBindingSource
        '
        'PayrollBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PayrollBlk"
        Me.Size = New System.Drawing.Size(921, 498)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PayrollBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.GaDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PayRollItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents cboFrequently As System.Windows.Forms.ComboBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddAddition As Dramelio.POS.UI.POSButton
    Friend WithEvents btnAddDeduction As Dramelio.POS.UI.POSButton
    Friend WithEvents PayRollItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PayrollBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GaDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
