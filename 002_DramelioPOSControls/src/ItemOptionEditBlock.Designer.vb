<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemOptionEditBlock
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PosTextBox1 = New Dramelio.POS.Controls.LabelTextBox()
        Me.SubItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GaTextBox1 = New Dramelio.POS.Controls.LabelTextBox()
        Me.txtName = New Dramelio.POS.Controls.LabelTextBox()
        Me.InvRecieptManager = New Dramelio.POS.Controls.InventorySubItemReciepesSelector()
        Me.RecieptsBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BsUms = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboUM = New Dramelio.Controls.GaComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.SubItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RecieptsBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BsUms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 124.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboUM, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PosTextBox1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GaTextBox1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.InvRecieptManager, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 11.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(709, 380)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'PosTextBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.PosTextBox1, 2)
        Me.PosTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SubItemBindingSource, "SortOrder", True))
        Me.PosTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosTextBox1.Location = New System.Drawing.Point(0, 54)
        Me.PosTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PosTextBox1.MaxLength = 20
        Me.PosTextBox1.Name = "PosTextBox1"
        Me.PosTextBox1.OpenKeybaordOnFocus = True
        Me.PosTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.PosTextBox1.Size = New System.Drawing.Size(709, 27)
        Me.PosTextBox1.TabIndex = 4
        Me.PosTextBox1.Title = "Sort Order:"
        Me.PosTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox1.TitleWidth = 124
        Me.PosTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'SubItemBindingSource
        '
        Me.SubItemBindingSource.DataSource = GetType(Dramelio.Catalog.SubItem)
        '
        'GaTextBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.GaTextBox1, 2)
        Me.GaTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SubItemBindingSource, "Price", True))
        Me.GaTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaTextBox1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GaTextBox1.Location = New System.Drawing.Point(0, 27)
        Me.GaTextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GaTextBox1.MaxLength = 20
        Me.GaTextBox1.Name = "GaTextBox1"
        Me.GaTextBox1.OpenKeybaordOnFocus = True
        Me.GaTextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.GaTextBox1.Size = New System.Drawing.Size(709, 27)
        Me.GaTextBox1.TabIndex = 3
        Me.GaTextBox1.Title = "Price:"
        Me.GaTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaTextBox1.TitleWidth = 124
        Me.GaTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtName, 2)
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.SubItemBindingSource, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.Location = New System.Drawing.Point(0, 0)
        Me.txtName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtName.MaxLength = 50
        Me.txtName.Name = "txtName"
        Me.txtName.OpenKeybaordOnFocus = True
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(709, 27)
        Me.txtName.TabIndex = 2
        Me.txtName.Title = "Option Name:"
        Me.txtName.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtName.TitleWidth = 124
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'InvRecieptManager
        '
        Me.InvRecieptManager.BackColor = System.Drawing.Color.SlateGray
        Me.InvRecieptManager.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.InvRecieptManager, 2)
        Me.InvRecieptManager.dirty = False
        Me.InvRecieptManager.Dock = System.Windows.Forms.DockStyle.Fill
        Me.InvRecieptManager.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.InvRecieptManager.ForeColor = System.Drawing.Color.White
        Me.InvRecieptManager.IgnoreBackGround = True
        Me.InvRecieptManager.IsModal = True
        Me.InvRecieptManager.Location = New System.Drawing.Point(3, 111)
        Me.InvRecieptManager.Name = "InvRecieptManager"
        Me.InvRecieptManager.ParentEditor = Nothing
        Me.InvRecieptManager.ShowDelete = False
        Me.InvRecieptManager.ShowSaveClose = True
        Me.InvRecieptManager.ShowSaveNew = True
        Me.InvRecieptManager.Size = New System.Drawing.Size(703, 255)
        Me.InvRecieptManager.TabIndex = 10
        Me.InvRecieptManager.ThemeObjectKey = Nothing
        '
        'RecieptsBindingSource1
        '
        Me.RecieptsBindingSource1.DataMember = "Reciepts"
        Me.RecieptsBindingSource1.DataSource = Me.SubItemBindingSource
        '
        'BsUms
        '
        Me.BsUms.DataSource = GetType(Dramelio.Inventory.UnitMeasure)
        '
        'cboUM
        '
        Me.cboUM.DataSource = Me.BsUms
        Me.cboUM.DisplayMember = "Name"
        Me.cboUM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboUM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUM.FocussedColor = System.Drawing.Color.Transparent
        Me.cboUM.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboUM.FormattingEnabled = True
        Me.cboUM.Location = New System.Drawing.Point(125, 82)
        Me.cboUM.Margin = New System.Windows.Forms.Padding(1)
        Me.cboUM.Name = "cboUM"
        Me.cboUM.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboUM.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboUM.Size = New System.Drawing.Size(583, 22)
        Me.cboUM.TabIndex = 51
        Me.cboUM.UseFocusColors = True
        Me.cboUM.ValueMember = "MeasureID"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 14)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "Sale Unit Measure:"
        '
        'ItemOptionEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "ItemOptionEditBlock"
        Me.Size = New System.Drawing.Size(709, 380)
        Me.TitleText = "Modifier Option Add/Edit"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.SubItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RecieptsBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BsUms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GaTextBox1 As LabelTextBox
    Friend WithEvents txtName As LabelTextBox
    Public WithEvents SubItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PosTextBox1 As LabelTextBox
    Friend WithEvents RecieptsBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents InvRecieptManager As InventorySubItemReciepesSelector
    Friend WithEvents BsUms As System.Windows.Forms.BindingSource
    Friend WithEvents cboUM As Dramelio.Controls.GaComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
