<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InventoryAdjItem
    Inherits BaseAdminControl

    'UserControl 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label3 = New System.Windows.Forms.Label
        Me.InventoryAdjEntryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCurrentBalance = New System.Windows.Forms.Label
        Me.lblItemName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAdjreson = New Dramelio.POS.Controls.LabelTextBox
        Me.cboReasons = New System.Windows.Forms.ComboBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.InventoryAdjEntryBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NumericUpDown1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCurrentBalance, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblItemName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAdjreson, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cboReasons, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 7.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(436, 225)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label3.AutoSize = True
        Me.Label3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.InventoryAdjEntryBindingSource, "ItemName", True))
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(148, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 14)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Item name"
        '
        'InventoryAdjEntryBindingSource
        '
        Me.InventoryAdjEntryBindingSource.DataSource = GetType(Dramelio.Inventory.InventoryTransferItem)
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown1.Dock = System.Windows.Forms.DockStyle.Left
        Me.NumericUpDown1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(148, 49)
        Me.NumericUpDown1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(149, 27)
        Me.NumericUpDown1.TabIndex = 37
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 14)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Item name"
        '
        'lblCurrentBalance
        '
        Me.lblCurrentBalance.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCurrentBalance.AutoSize = True
        Me.lblCurrentBalance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentBalance.ForeColor = System.Drawing.Color.White
        Me.lblCurrentBalance.Location = New System.Drawing.Point(2, 27)
        Me.lblCurrentBalance.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblCurrentBalance.Name = "lblCurrentBalance"
        Me.lblCurrentBalance.Size = New System.Drawing.Size(93, 14)
        Me.lblCurrentBalance.TabIndex = 36
        Me.lblCurrentBalance.Text = "Current Balance"
        '
        'lblItemName
        '
        Me.lblItemName.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblItemName.AutoSize = True
        Me.lblItemName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.InventoryAdjEntryBindingSource, "CurrentBalance", True))
        Me.lblItemName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblItemName.ForeColor = System.Drawing.Color.White
        Me.lblItemName.Location = New System.Drawing.Point(148, 27)
        Me.lblItemName.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(78, 14)
        Me.lblItemName.TabIndex = 34
        Me.lblItemName.Text = "Item name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(2, 46)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(0, 7, 0, 0)
        Me.Label2.Size = New System.Drawing.Size(90, 21)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Adjust Amount"
        '
        'txtAdjreson
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtAdjreson, 2)
        Me.txtAdjreson.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAdjreson.Location = New System.Drawing.Point(1, 111)
        Me.txtAdjreson.Margin = New System.Windows.Forms.Padding(1)
        Me.txtAdjreson.MaxLength = 32767
        Me.txtAdjreson.MultiLine = True
        Me.txtAdjreson.Name = "txtAdjreson"
        Me.txtAdjreson.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.txtAdjreson, 3)
        Me.txtAdjreson.ShowKeyBoardButton = True
        Me.txtAdjreson.Size = New System.Drawing.Size(434, 113)
        Me.txtAdjreson.TabIndex = 40
        Me.txtAdjreson.Title = "Adjustment Reason:"
        Me.txtAdjreson.TitleWidth = 146
        Me.txtAdjreson.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboReasons
        '
        Me.cboReasons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboReasons.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReasons.FormattingEnabled = True
        Me.cboReasons.Location = New System.Drawing.Point(147, 84)
        Me.cboReasons.Margin = New System.Windows.Forms.Padding(1)
        Me.cboReasons.Name = "cboReasons"
        Me.cboReasons.Size = New System.Drawing.Size(288, 22)
        Me.cboReasons.TabIndex = 41
        '
        'InventoryAdjItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "InventoryAdjItem"
        Me.Size = New System.Drawing.Size(436, 225)
        Me.TitleText = "Inventory Adjustment Entry"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.InventoryAdjEntryBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents lblCurrentBalance As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents InventoryAdjEntryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtAdjreson As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboReasons As System.Windows.Forms.ComboBox
End Class
