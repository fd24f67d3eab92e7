<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VendorEditBlk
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
        Me.txtOpenBalance = New Dramelio.POS.Controls.LabelTextBox
        Me.VendorBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtname = New Dramelio.POS.Controls.LabelTextBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Dim Label3 As System.Windows.Forms.Label
        Label3 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VendorBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Label3.Location = New System.Drawing.Point(3, 50)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(76, 25)
        Label3.TabIndex = 18
        Label3.Text = "Status:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 297.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 15.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtOpenBalance, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtname, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(734, 170)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'txtOpenBalance
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtOpenBalance, 2)
        Me.txtOpenBalance.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.VendorBindingSource, "OpenBalance", True))
        Me.txtOpenBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOpenBalance.Location = New System.Drawing.Point(1, 26)
        Me.txtOpenBalance.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOpenBalance.MaxLength = 32767
        Me.txtOpenBalance.Name = "txtOpenBalance"
        Me.txtOpenBalance.Numeric = True
        Me.txtOpenBalance.OpenKeybaordOnFocus = True
        Me.txtOpenBalance.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtOpenBalance.Size = New System.Drawing.Size(377, 23)
        Me.txtOpenBalance.TabIndex = 16
        Me.txtOpenBalance.Text = "0"
        Me.txtOpenBalance.Title = "Open Balance:"
        Me.txtOpenBalance.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'VendorBindingSource
        '
        Me.VendorBindingSource.DataSource = GetType(Dramelio.Inventory.Vendor)
        '
        'txtname
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtname, 2)
        Me.txtname.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.VendorBindingSource, "Name", True))
        Me.txtname.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtname.Location = New System.Drawing.Point(1, 1)
        Me.txtname.Margin = New System.Windows.Forms.Padding(1)
        Me.txtname.MaxLength = 32767
        Me.txtname.Name = "txtname"
        Me.txtname.OpenKeybaordOnFocus = True
        Me.txtname.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtname.Size = New System.Drawing.Size(377, 23)
        Me.txtname.TabIndex = 15
        Me.txtname.Title = "Name:"
        Me.txtname.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboStatus
        '
        Me.cboStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.VendorBindingSource, "Status", True))
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(85, 53)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(291, 22)
        Me.cboStatus.TabIndex = 14
        '
        'VendorEditBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "VendorEditBlk"
        Me.Size = New System.Drawing.Size(734, 170)
        Me.TitleText = "Vendor Add/Edot"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VendorBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtname As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents VendorBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents txtOpenBalance As Dramelio.POS.Controls.LabelTextBox

End Class
