<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryBlock
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label2 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ObjectPreview1 = New Dramelio.POS.Controls.ObjectPreview()
        Me.txtCategoryCode = New Dramelio.POS.Controls.LabelTextBox()
        Me.CategoryBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtCategoryName = New Dramelio.POS.Controls.LabelTextBox()
        Me.cboCatStatus = New System.Windows.Forms.ComboBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.TextBox1 = New Dramelio.POS.Controls.LabelTextBox()
        Label2 = New System.Windows.Forms.Label()
        Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CategoryBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(3, 56)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(42, 13)
        Label2.TabIndex = 13
        Label2.Text = "Status:"
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(3, 81)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(35, 13)
        Label4.TabIndex = 21
        Label4.Text = "Type:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ObjectPreview1, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCategoryCode, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCategoryName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboCatStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 0, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 8
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 191.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(718, 436)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'ObjectPreview1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ObjectPreview1, 2)
        Me.ObjectPreview1.CurrentObject = Nothing
        Me.ObjectPreview1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ObjectPreview1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObjectPreview1.Location = New System.Drawing.Point(1, 128)
        Me.ObjectPreview1.Margin = New System.Windows.Forms.Padding(1)
        Me.ObjectPreview1.Name = "ObjectPreview1"
        Me.ObjectPreview1.OriginalButton = Nothing
        Me.ObjectPreview1.OriginalGButton = Nothing
        Me.ObjectPreview1.OriginalGRadion = Nothing
        Me.ObjectPreview1.OriginalRadion = Nothing
        Me.ObjectPreview1.PreviewTitle = ""
        Me.TableLayoutPanel1.SetRowSpan(Me.ObjectPreview1, 6)
        Me.ObjectPreview1.Size = New System.Drawing.Size(630, 307)
        Me.ObjectPreview1.TabIndex = 22
        '
        'txtCategoryCode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCategoryCode, 2)
        Me.txtCategoryCode.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBS, "Code", True))
        Me.txtCategoryCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCategoryCode.Location = New System.Drawing.Point(1, 26)
        Me.txtCategoryCode.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCategoryCode.MaxLength = 32767
        Me.txtCategoryCode.Name = "txtCategoryCode"
        Me.txtCategoryCode.OpenKeybaordOnFocus = True
        Me.txtCategoryCode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCategoryCode.Size = New System.Drawing.Size(630, 23)
        Me.txtCategoryCode.TabIndex = 15
        Me.txtCategoryCode.Title = "Code:"
        Me.txtCategoryCode.UseFocusColors = True
        Me.txtCategoryCode.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'CategoryBS
        '
        Me.CategoryBS.DataSource = GetType(Dramelio.Catalog.CategoriesCollection)
        '
        'txtCategoryName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtCategoryName, 2)
        Me.txtCategoryName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBS, "Name", True))
        Me.txtCategoryName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCategoryName.Location = New System.Drawing.Point(1, 1)
        Me.txtCategoryName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCategoryName.MaxLength = 32767
        Me.txtCategoryName.Name = "txtCategoryName"
        Me.txtCategoryName.OpenKeybaordOnFocus = True
        Me.txtCategoryName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCategoryName.Size = New System.Drawing.Size(630, 23)
        Me.txtCategoryName.TabIndex = 11
        Me.txtCategoryName.Title = "Name:"
        Me.txtCategoryName.UseFocusColors = True
        Me.txtCategoryName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboCatStatus
        '
        Me.cboCatStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCatStatus.FormattingEnabled = True
        Me.cboCatStatus.Location = New System.Drawing.Point(88, 53)
        Me.cboCatStatus.Name = "cboCatStatus"
        Me.cboCatStatus.Size = New System.Drawing.Size(197, 21)
        Me.cboCatStatus.TabIndex = 12
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(88, 78)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(197, 21)
        Me.cboType.TabIndex = 20
        '
        'TextBox1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TextBox1, 2)
        Me.TextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBS, "SortOrder", True))
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.Location = New System.Drawing.Point(1, 101)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(1)
        Me.TextBox1.MaxLength = 32767
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.OpenKeybaordOnFocus = True
        Me.TextBox1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.TextBox1.Size = New System.Drawing.Size(630, 25)
        Me.TextBox1.TabIndex = 15
        Me.TextBox1.Title = "Sort Order:"
        Me.TextBox1.UseFocusColors = True
        Me.TextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'CategoryBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CategoryBlock"
        Me.Size = New System.Drawing.Size(718, 436)
        Me.TitleText = "Category "
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CategoryBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtCategoryCode As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboCatStatus As System.Windows.Forms.ComboBox
    Friend WithEvents CategoryBS As System.Windows.Forms.BindingSource
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtCategoryName As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents ObjectPreview1 As Dramelio.POS.Controls.ObjectPreview
End Class
