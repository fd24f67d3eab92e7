<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableDetail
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim Label1 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label6 As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label8 As System.Windows.Forms.Label
        Dim Label9 As System.Windows.Forms.Label
        Dim Label3 As System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.TableBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtColumnIndex = New System.Windows.Forms.TextBox()
        Me.txtRowIndex = New System.Windows.Forms.TextBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.txtTableName = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tztTo = New System.Windows.Forms.DateTimePicker()
        Me.txtFrom = New System.Windows.Forms.DateTimePicker()
        Me.GaDataGrid2 = New Dramelio.POS.UI.POSDataGrid()
        Me.selPriceList = New SelectorBLK()
        Label1 = New System.Windows.Forms.Label()
        Label2 = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label6 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Label8 = New System.Windows.Forms.Label()
        Label9 = New System.Windows.Forms.Label()
        Label3 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TableBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.GaDataGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(3, 30)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(76, 14)
        Label1.TabIndex = 0
        Label1.Text = "Table Name:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 55)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(73, 14)
        Label2.TabIndex = 1
        Label2.Text = "Table Type:"
        '
        'Label5
        '
        Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(3, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(38, 25)
        Label5.TabIndex = 2
        Label5.Text = "From Date:"
        '
        'Label6
        '
        Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(263, 0)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(37, 25)
        Label6.TabIndex = 3
        Label6.Text = "To Date:"
        '
        'Label7
        '
        Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(251, 30)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(86, 14)
        Label7.TabIndex = 15
        Label7.Text = "Column Index:"
        '
        'Label8
        '
        Label8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(251, 55)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(70, 14)
        Label8.TabIndex = 17
        Label8.Text = "Row Index:"
        '
        'Label9
        '
        Label9.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(3, 80)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(46, 14)
        Label9.TabIndex = 32
        Label9.Text = "Status:"
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(85, 105)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(97, 14)
        Label3.TabIndex = 17
        Label3.Text = "Select Price List:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(517, 329)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.ForeColor = System.Drawing.Color.White
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage1.Size = New System.Drawing.Size(509, 303)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Details"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 166.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.selPriceList, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtColumnIndex, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtRowIndex, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTableName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Label8, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Label9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Label3, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(503, 297)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cboStatus
        '
        Me.cboStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TableBindingSource, "Status", True))
        Me.cboStatus.DisplayMember = "RoleName"
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(85, 78)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(160, 21)
        Me.cboStatus.TabIndex = 33
        Me.cboStatus.ValueMember = "RoleID"
        '
        'TableBindingSource
        '
        Me.TableBindingSource.DataSource = GetType(Dramelio.POS.Tables.Table)
        '
        'txtColumnIndex
        '
        Me.txtColumnIndex.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TableBindingSource, "ColumnIndex", True))
        Me.txtColumnIndex.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtColumnIndex.Location = New System.Drawing.Point(348, 28)
        Me.txtColumnIndex.Name = "txtColumnIndex"
        Me.txtColumnIndex.Size = New System.Drawing.Size(153, 20)
        Me.txtColumnIndex.TabIndex = 18
        '
        'txtRowIndex
        '
        Me.txtRowIndex.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TableBindingSource, "RowIndex", True))
        Me.txtRowIndex.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtRowIndex.Location = New System.Drawing.Point(348, 53)
        Me.txtRowIndex.Name = "txtRowIndex"
        Me.txtRowIndex.Size = New System.Drawing.Size(153, 20)
        Me.txtRowIndex.TabIndex = 16
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TableBindingSource, "TableType", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Top
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(85, 53)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(160, 21)
        Me.cboType.TabIndex = 7
        '
        'txtTableName
        '
        Me.txtTableName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.TableBindingSource, "TableName", True))
        Me.txtTableName.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtTableName.Location = New System.Drawing.Point(85, 28)
        Me.txtTableName.Name = "txtTableName"
        Me.txtTableName.Size = New System.Drawing.Size(160, 20)
        Me.txtTableName.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.SlateGray
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.ForeColor = System.Drawing.Color.White
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 3, 3, 3)
        Me.TabPage2.Size = New System.Drawing.Size(509, 303)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "History"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 68.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 192.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 188.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.tztTo, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Label6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtFrom, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.GaDataGrid2, 1, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(503, 297)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'tztTo
        '
        Me.tztTo.Location = New System.Drawing.Point(320, 3)
        Me.tztTo.Name = "tztTo"
        Me.tztTo.Size = New System.Drawing.Size(152, 20)
        Me.tztTo.TabIndex = 5
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(71, 3)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(160, 20)
        Me.txtFrom.TabIndex = 4
        '
        'GaDataGrid2
        '
        Me.GaDataGrid2.AllowUserToAddRows = False
        Me.GaDataGrid2.AllowUserToDeleteRows = False
        Me.GaDataGrid2.AllowUserToResizeColumns = False
        Me.GaDataGrid2.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GaDataGrid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.GaDataGrid2.BackgroundColor = System.Drawing.Color.White
        Me.GaDataGrid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GaDataGrid2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.GaDataGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel2.SetColumnSpan(Me.GaDataGrid2, 4)
        Me.GaDataGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaDataGrid2.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.Tour
        Me.GaDataGrid2.IsLoadingMode = False
        Me.GaDataGrid2.Location = New System.Drawing.Point(3, 78)
        Me.GaDataGrid2.MultiSelect = False
        Me.GaDataGrid2.Name = "GaDataGrid2"
        Me.GaDataGrid2.PrintingHeader = Nothing
        Me.GaDataGrid2.ReadOnly = True
        Me.GaDataGrid2.RowHeadersVisible = False
        Me.GaDataGrid2.RowTemplate.Height = 28
        Me.GaDataGrid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GaDataGrid2.ShowUpDownArrow = False
        Me.GaDataGrid2.Size = New System.Drawing.Size(499, 216)
        Me.GaDataGrid2.TabIndex = 15
        Me.GaDataGrid2.ThemeObjectKey = Nothing
        '
        'selPriceList
        '
        Me.selPriceList.AdminMode = False
        Me.selPriceList.AutoScroll = True
        Me.selPriceList.ButtonHeight = 40
        Me.selPriceList.Caption = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.selPriceList, 3)
        Me.selPriceList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selPriceList.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.selPriceList.ItemID = -1
        Me.selPriceList.Location = New System.Drawing.Point(84, 127)
        Me.selPriceList.Margin = New System.Windows.Forms.Padding(2)
        Me.selPriceList.Name = "selPriceList"
        Me.TableLayoutPanel1.SetRowSpan(Me.selPriceList, 3)
        Me.selPriceList.SelType = Dramelio.POS.UI.SelectionType.Single
        Me.selPriceList.ShowAllButton = True
        Me.selPriceList.Size = New System.Drawing.Size(418, 168)
        Me.selPriceList.TabIndex = 34
        Me.selPriceList.Type = Dramelio.POS.UI.SelectionListType.PriceList
        '
        'TableDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "TableDetail"
        Me.Size = New System.Drawing.Size(517, 366)
        Me.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.TableBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.GaDataGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtTableName As System.Windows.Forms.TextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tztTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents GaDataGrid2 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents TableBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtColumnIndex As System.Windows.Forms.TextBox
    Friend WithEvents txtRowIndex As System.Windows.Forms.TextBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents selPriceList As SelectorBLK

End Class
