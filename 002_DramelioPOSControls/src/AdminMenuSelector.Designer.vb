<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminMenuSelector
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboCategory = New Dramelio.Controls.GaComboBox
        Me.CategoriesBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.lblCat = New System.Windows.Forms.Label
        Me.cboLineItem = New Dramelio.Controls.GaComboBox
        Me.ItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblUOM = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 0.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboCategory, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCat, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboLineItem, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblUOM, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(340, 86)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'cboCategory
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cboCategory, 2)
        Me.cboCategory.DataSource = Me.CategoriesBindingSource
        Me.cboCategory.DisplayMember = "Name"
        Me.cboCategory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.FocussedColor = System.Drawing.Color.Transparent
        Me.cboCategory.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(82, 1)
        Me.cboCategory.Margin = New System.Windows.Forms.Padding(1)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboCategory.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboCategory.Size = New System.Drawing.Size(257, 21)
        Me.cboCategory.TabIndex = 8
        Me.cboCategory.UseFocusColors = True
        '
        'CategoriesBindingSource
        '
        Me.CategoriesBindingSource.DataSource = GetType(Dramelio.Catalog.CategoriesCollection)
        '
        'lblCat
        '
        Me.lblCat.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblCat.AutoSize = True
        Me.lblCat.Location = New System.Drawing.Point(3, 5)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(52, 13)
        Me.lblCat.TabIndex = 9
        Me.lblCat.Text = "Category:"
        '
        'cboLineItem
        '
        Me.cboLineItem.DataSource = Me.ItemsBindingSource
        Me.cboLineItem.DisplayMember = "Name"
        Me.cboLineItem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboLineItem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLineItem.FocussedColor = System.Drawing.Color.Transparent
        Me.cboLineItem.FocussedForeColor = System.Drawing.Color.Transparent
        Me.cboLineItem.FormattingEnabled = True
        Me.cboLineItem.Location = New System.Drawing.Point(82, 25)
        Me.cboLineItem.Margin = New System.Windows.Forms.Padding(1)
        Me.cboLineItem.Name = "cboLineItem"
        Me.cboLineItem.NotFocussedColor = System.Drawing.Color.Transparent
        Me.cboLineItem.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.cboLineItem.Size = New System.Drawing.Size(257, 21)
        Me.cboLineItem.TabIndex = 10
        Me.cboLineItem.UseFocusColors = True
        Me.cboLineItem.ValueMember = "ID"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Line Item:"
        '
        'lblUOM
        '
        Me.lblUOM.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUOM.AutoSize = True
        Me.lblUOM.Location = New System.Drawing.Point(343, 29)
        Me.lblUOM.Name = "lblUOM"
        Me.lblUOM.Size = New System.Drawing.Size(0, 13)
        Me.lblUOM.TabIndex = 12
        '
        'AdminMenuSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AdminMenuSelector"
        Me.Size = New System.Drawing.Size(340, 86)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.CategoriesBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CategoriesBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As Dramelio.Controls.GaComboBox
    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents ItemsBindingSource As System.Windows.Forms.BindingSource
    Protected Friend WithEvents cboLineItem As Dramelio.Controls.GaComboBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label

End Class
