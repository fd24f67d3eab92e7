Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WareHouseEditBlk
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.WareHouseBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox1 = New LabelTextBox
        Me.TextBox2 = New LabelTextBox
        Me.TextBox5 = New LabelTextBox
        Me.chkActive = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLoc = New LabelTextBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.WareHouseBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.35484!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.69355!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.95161!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtLoc, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox5, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.chkActive, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(552, 117)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'cboStatus
        '
        Me.cboStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WareHouseBindingSource, "Status", True))
        Me.cboStatus.DisplayMember = "RoleName"
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(64, 53)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(211, 21)
        Me.cboStatus.TabIndex = 31
        Me.cboStatus.ValueMember = "RoleID"
        '
        'WareHouseBindingSource
        '
        Me.WareHouseBindingSource.DataSource = GetType(Dramelio.Inventory.Warehouse)
        '
        'TextBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox1, 2)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WareHouseBindingSource, "Name", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(1, 1)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OpenKeybaordOnFocus = True
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox1.Size = New System.Drawing.Size(276, 23)
        Me.TextBox1.TabIndex = 14
        Me.TextBox1.Title = "Name:"
        Me.TextBox1.TitleWidth = 61
        Me.TextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TextBox2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox2, 2)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WareHouseBindingSource, "Code", True))
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(1, 26)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OpenKeybaordOnFocus = True
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox2.Size = New System.Drawing.Size(276, 23)
        Me.TextBox2.TabIndex = 18
        Me.TextBox2.Title = "Code:"
        Me.TextBox2.TitleWidth = 61
        Me.TextBox2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TextBox5
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox5, 2)
        Me.TextBox5.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WareHouseBindingSource, "Notes", True))
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Location = New System.Drawing.Point(279, 51)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox5.MaxLength = 50
        Me.TextBox5.MultiLine = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.OpenKeybaordOnFocus = True
        Me.TextBox5.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.TextBox5, 2)
        Me.TextBox5.Size = New System.Drawing.Size(272, 48)
        Me.TextBox5.TabIndex = 24
        Me.TextBox5.Title = "Notes:"
        Me.TextBox5.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'chkActive
        '
        Me.chkActive.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkActive.AutoSize = True
        Me.chkActive.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.WareHouseBindingSource, "DefaultWareHouse", True))
        Me.chkActive.Location = New System.Drawing.Point(64, 79)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(120, 17)
        Me.chkActive.TabIndex = 12
        Me.chkActive.Text = "Default WareHouse"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 25)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Status:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLoc
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtLoc, 2)
        Me.txtLoc.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.WareHouseBindingSource, "Location", True))
        Me.txtLoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLoc.Location = New System.Drawing.Point(279, 1)
        Me.txtLoc.Margin = New System.Windows.Forms.Padding(1)
        Me.txtLoc.MaxLength = 50
        Me.txtLoc.MultiLine = True
        Me.txtLoc.Name = "txtLoc"
        Me.txtLoc.OpenKeybaordOnFocus = True
        Me.txtLoc.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.txtLoc, 2)
        Me.txtLoc.Size = New System.Drawing.Size(272, 48)
        Me.txtLoc.TabIndex = 33
        Me.txtLoc.Title = "Location:"
        Me.txtLoc.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'WareHouseEditBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "WareHouseEditBlk"
        Me.Size = New System.Drawing.Size(552, 117)
        Me.TitleText = "Warehouse Add/Edit"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.WareHouseBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents TextBox2 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents TextBox5 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents WareHouseBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLoc As Dramelio.POS.Controls.LabelTextBox
End Class
