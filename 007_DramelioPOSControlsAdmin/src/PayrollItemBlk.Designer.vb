<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PayrollItemBlk
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim Label3 As System.Windows.Forms.Label
        Dim Label1 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Dim Label2 As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.PayrollItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboFactorType = New System.Windows.Forms.ComboBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.btnSelectAgency = New Dramelio.POS.UI.POSButton
        Label3 = New System.Windows.Forms.Label
        Label1 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        Label2 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PayrollItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Label3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(4, 38)
        Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(42, 14)
        Label3.TabIndex = 24
        Label3.Text = "Type:"
        '
        'Label1
        '
        Label1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(4, 128)
        Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(56, 14)
        Label1.TabIndex = 19
        Label1.Text = "Agency "
        '
        'Label4
        '
        Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(4, 68)
        Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(51, 14)
        Label4.TabIndex = 25
        Label4.Text = "Factor:"
        '
        'Label2
        '
        Label2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(4, 98)
        Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(85, 14)
        Label2.TabIndex = 28
        Label2.Text = "Factor Type:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboFactorType, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Label1, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSelectAgency, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(726, 315)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollItemBindingSource, "ItemType", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(154, 33)
        Me.cboType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(205, 22)
        Me.cboType.TabIndex = 27
        '
        'PayrollItemBindingSource
        '
        Me.PayrollItemBindingSource.DataSource = GetType(Dramelio.Financial.Payrolls.PayrollItem)
        '
        'cboFactorType
        '
        Me.cboFactorType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollItemBindingSource, "FactorType", True))
        Me.cboFactorType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboFactorType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFactorType.FormattingEnabled = True
        Me.cboFactorType.Location = New System.Drawing.Point(154, 93)
        Me.cboFactorType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboFactorType.Name = "cboFactorType"
        Me.cboFactorType.Size = New System.Drawing.Size(205, 22)
        Me.cboFactorType.TabIndex = 21
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PayrollItemBindingSource, "Factor", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(154, 63)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(205, 22)
        Me.txtName.TabIndex = 26
        '
        'btnSelectAgency
        '
        Me.btnSelectAgency.AutoSize = True
        Me.btnSelectAgency.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelectAgency.DataBindings.Add(New System.Windows.Forms.Binding("Tag", Me.PayrollItemBindingSource, "AgencyID", True))
        Me.btnSelectAgency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSelectAgency.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnSelectAgency.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSelectAgency.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectAgency.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSelectAgency.Location = New System.Drawing.Point(153, 123)
        Me.btnSelectAgency.Name = "btnSelectAgency"
        Me.btnSelectAgency.Size = New System.Drawing.Size(207, 24)
        Me.btnSelectAgency.TabIndex = 29
        Me.btnSelectAgency.Text = "Select Payroll Agency"
        Me.btnSelectAgency.UseVisualStyleBackColor = True
        '
        'PayrollItemBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PayrollItemBlk"
        Me.Size = New System.Drawing.Size(726, 315)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PayrollItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboFactorType As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectAgency As Dramelio.POS.UI.POSButton
    Friend WithEvents PayrollItemBindingSource As System.Windows.Forms.BindingSource

End Class
