<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UnitMeasureBLK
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox3 = New Dramelio.POS.Controls.LabelTextBox()
        Me.UnitMeasureBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox2 = New Dramelio.POS.Controls.LabelTextBox()
        Me.TextBox1 = New Dramelio.POS.Controls.LabelTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GaComboBox1 = New Dramelio.Controls.GaComboBox()
        Me.UnitMeaserTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.UnitMeasureBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UnitMeaserTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GaComboBox1, 3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(572, 114)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TextBox3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox3, 2)
        Me.TextBox3.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UnitMeasureBindingSource, "Unit", True))
        Me.TextBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox3.Location = New System.Drawing.Point(2, 53)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox3.MaxLength = 20
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.OpenKeybaordOnFocus = True
        Me.TextBox3.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox3.Size = New System.Drawing.Size(295, 19)
        Me.TextBox3.TabIndex = 44
        Me.TextBox3.Title = "Unit:"
        Me.TextBox3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'UnitMeasureBindingSource
        '
        Me.UnitMeasureBindingSource.DataSource = GetType(Dramelio.Inventory.UnitMeasure)
        '
        'TextBox2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox2, 4)
        Me.TextBox2.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UnitMeasureBindingSource, "BaseUnitCount", True))
        Me.TextBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox2.Location = New System.Drawing.Point(2, 28)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox2.MaxLength = 20
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.OpenKeybaordOnFocus = True
        Me.TextBox2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox2.Size = New System.Drawing.Size(568, 19)
        Me.TextBox2.TabIndex = 43
        Me.TextBox2.Title = "Base Unit:"
        Me.TextBox2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TextBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox1, 4)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.UnitMeasureBindingSource, "Name", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(2, 3)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OpenKeybaordOnFocus = True
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox1.Size = New System.Drawing.Size(568, 19)
        Me.TextBox1.TabIndex = 42
        Me.TextBox1.Title = "Name:"
        Me.TextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(302, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 25)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "From:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GaComboBox1
        '
        Me.GaComboBox1.DataBindings.Add(New System.Windows.Forms.Binding("SelectedValue", Me.UnitMeasureBindingSource, "UnitMeasureTypeID", True))
        Me.GaComboBox1.DataSource = Me.UnitMeaserTypeBindingSource
        Me.GaComboBox1.DisplayMember = "Name"
        Me.GaComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.GaComboBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.GaComboBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.GaComboBox1.FormattingEnabled = True
        Me.GaComboBox1.Location = New System.Drawing.Point(362, 53)
        Me.GaComboBox1.Name = "GaComboBox1"
        Me.GaComboBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.GaComboBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.GaComboBox1.Size = New System.Drawing.Size(207, 21)
        Me.GaComboBox1.TabIndex = 46
        Me.GaComboBox1.ValueMember = "UnitMeasureTypeID"
        '
        'UnitMeaserTypeBindingSource
        '
        Me.UnitMeaserTypeBindingSource.DataSource = GetType(Dramelio.Inventory.UnitMeaserType)
        '
        'UnitMeasureBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "UnitMeasureBLK"
        Me.Size = New System.Drawing.Size(572, 114)
        Me.TitleText = "Unit Measure"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.UnitMeasureBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UnitMeaserTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TextBox1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents TextBox3 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents UnitMeasureBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox2 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GaComboBox1 As Dramelio.Controls.GaComboBox
    Friend WithEvents UnitMeaserTypeBindingSource As System.Windows.Forms.BindingSource

End Class
