<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ContactInfoLabelBlock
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFax = New Dramelio.POS.Controls.LabelLabel()
        Me.ContactInfoItemBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtPhone = New Dramelio.POS.Controls.LabelLabel()
        Me.txtEmail = New Dramelio.POS.Controls.LabelLabel()
        Me.txtName = New Dramelio.POS.Controls.LabelLabel()
        Me.txtAddress = New Dramelio.POS.Controls.LabelLabel()
        Me.txtZip = New Dramelio.POS.Controls.LabelLabel()
        Me.txtCity = New Dramelio.POS.Controls.LabelLabel()
        Me.txtState = New Dramelio.POS.Controls.LabelLabel()
        Me.txtNotes = New Dramelio.POS.Controls.LabelLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ContactInfoItemBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtFax, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPhone, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEmail, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAddress, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtZip, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtCity, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtState, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.txtNotes, 0, 8)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(363, 291)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'txtFax
        '
        Me.txtFax.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "Fax", True))
        Me.txtFax.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFax.Location = New System.Drawing.Point(1, 51)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(1)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtFax.Size = New System.Drawing.Size(361, 23)
        Me.txtFax.TabIndex = 4
        Me.txtFax.Title = "Fax:"
        '
        'ContactInfoItemBindingSource1
        '
        Me.ContactInfoItemBindingSource1.DataSource = GetType(Dramelio.Common.AddressBook)
        '
        'txtPhone
        '
        Me.txtPhone.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "Phone", True))
        Me.txtPhone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPhone.Location = New System.Drawing.Point(1, 26)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPhone.Size = New System.Drawing.Size(361, 23)
        Me.txtPhone.TabIndex = 3
        Me.txtPhone.Title = "Phone:"
        '
        'txtEmail
        '
        Me.txtEmail.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "Email", True))
        Me.txtEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEmail.Location = New System.Drawing.Point(1, 76)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(1)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtEmail.Size = New System.Drawing.Size(361, 23)
        Me.txtEmail.TabIndex = 2
        Me.txtEmail.Title = "Email:"
        '
        'txtName
        '
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "FullName", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(1, 1)
        Me.txtName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtName.Name = "txtName"
        Me.txtName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtName.Size = New System.Drawing.Size(361, 23)
        Me.txtName.TabIndex = 0
        Me.txtName.Title = "Name:"
        '
        'txtAddress
        '
        Me.txtAddress.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "FullAddress", True))
        Me.txtAddress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAddress.Location = New System.Drawing.Point(1, 101)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(1)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAddress.Size = New System.Drawing.Size(361, 48)
        Me.txtAddress.TabIndex = 1
        Me.txtAddress.Title = "Address:"
        '
        'txtZip
        '
        Me.txtZip.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "ZipCode", True))
        Me.txtZip.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtZip.Location = New System.Drawing.Point(1, 151)
        Me.txtZip.Margin = New System.Windows.Forms.Padding(1)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtZip.Size = New System.Drawing.Size(361, 23)
        Me.txtZip.TabIndex = 1
        Me.txtZip.Title = "Zip:"
        '
        'txtCity
        '
        Me.txtCity.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "City", True))
        Me.txtCity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCity.Location = New System.Drawing.Point(1, 176)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(1)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtCity.Size = New System.Drawing.Size(361, 23)
        Me.txtCity.TabIndex = 1
        Me.txtCity.Title = "City:"
        '
        'txtState
        '
        Me.txtState.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "State", True))
        Me.txtState.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtState.Location = New System.Drawing.Point(1, 201)
        Me.txtState.Margin = New System.Windows.Forms.Padding(1)
        Me.txtState.Name = "txtState"
        Me.txtState.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtState.Size = New System.Drawing.Size(361, 23)
        Me.txtState.TabIndex = 1
        Me.txtState.Title = "State:"
        '
        'txtNotes
        '
        Me.txtNotes.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.ContactInfoItemBindingSource1, "Notes", True))
        Me.txtNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtNotes.Location = New System.Drawing.Point(1, 226)
        Me.txtNotes.Margin = New System.Windows.Forms.Padding(1)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtNotes.Size = New System.Drawing.Size(361, 46)
        Me.txtNotes.TabIndex = 1
        Me.txtNotes.Title = "Notes:"
        '
        'ContactInfoBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ContactInfoBlock"
        Me.Size = New System.Drawing.Size(363, 291)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ContactInfoItemBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtName As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtAddress As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtZip As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtCity As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtState As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtNotes As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtPhone As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents txtEmail As Dramelio.POS.Controls.LabelLabel
    Friend WithEvents ContactInfoItemBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents txtFax As LabelLabel

End Class
