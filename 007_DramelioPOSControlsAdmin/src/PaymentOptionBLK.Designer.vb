<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PaymentOptionBLK
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GaTextBox1 = New Dramelio.POS.UI.POSTextBox()
        Me.PMTOptionBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboApplyTo = New System.Windows.Forms.ComboBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.txtName = New Dramelio.POS.UI.POSTextBox()
        Me.lblParentAccount = New System.Windows.Forms.Label()
        Me.chkGTY = New System.Windows.Forms.CheckBox()
        Dim Label6 As System.Windows.Forms.Label
        Dim ReqReorderedLbl As System.Windows.Forms.Label
        Dim Label7 As System.Windows.Forms.Label
        Dim Label5 As System.Windows.Forms.Label
        Dim Label4 As Dramelio.Controls.gLabel = New Dramelio.Controls.gLabel()
        Label6 = New System.Windows.Forms.Label()
        ReqReorderedLbl = New System.Windows.Forms.Label()
        Label5 = New System.Windows.Forms.Label()
        Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PMTOptionBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Label4, 4)
        Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Label4.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold)
        Label4.ForeColor = System.Drawing.Color.White
        Label4.Location = New System.Drawing.Point(4, 3)
        Label4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Label4.MinimumSize = New System.Drawing.Size(0, 0)
        Label4.Name = "XpCaption1"
        Label4.Padding = New System.Windows.Forms.Padding(0)
        Label4.Size = New System.Drawing.Size(654, 34)
        Label4.TabIndex = 1
        Label4.Text = "Payment Option"
        Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Label4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label6
        '
        Label6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(4, 50)
        Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label6.Name = "Label1"
        Label6.Size = New System.Drawing.Size(97, 14)
        Label6.TabIndex = 3
        Label6.Text = "Display Name:"
        '
        'ReqReorderedLbl
        '
        ReqReorderedLbl.Anchor = System.Windows.Forms.AnchorStyles.Left
        ReqReorderedLbl.AutoSize = True
        ReqReorderedLbl.Location = New System.Drawing.Point(4, 85)
        ReqReorderedLbl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        ReqReorderedLbl.Name = "Label2"
        ReqReorderedLbl.Size = New System.Drawing.Size(42, 14)
        ReqReorderedLbl.TabIndex = 4
        ReqReorderedLbl.Text = "Type:"
        '
        'Label5
        '
        Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(4, 120)
        Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label5.Name = "Label7"
        Label5.Size = New System.Drawing.Size(53, 14)
        Label5.TabIndex = 14
        Label5.Text = "Status:"
        '
        'Label7
        '
        Label7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(333, 50)
        Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label7.Name = "Label3"
        Label7.Size = New System.Drawing.Size(72, 14)
        Label7.TabIndex = 18
        Label7.Text = "Comment:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.635!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.26247!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.59891!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.60573!))
        Me.TableLayoutPanel1.Controls.Add(Label7, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GaTextBox1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.cboApplyTo, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtName, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Label6, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(ReqReorderedLbl, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Label5, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblParentAccount, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkGTY, 3, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(662, 444)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'GaTextBox1
        '
        Me.GaTextBox1.CustomFormat = Nothing
        Me.GaTextBox1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PMTOptionBS, "Comment", True))
        Me.GaTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GaTextBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.GaTextBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.GaTextBox1.KeyboardFormTitle = Nothing
        Me.GaTextBox1.Location = New System.Drawing.Point(449, 43)
        Me.GaTextBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GaTextBox1.Name = "GaTextBox1"
        Me.GaTextBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.GaTextBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.GaTextBox1.OpenKeybaordOnFocus = False
        Me.GaTextBox1.Size = New System.Drawing.Size(209, 22)
        Me.GaTextBox1.TabIndex = 16
        Me.GaTextBox1.Text = "0"
        Me.GaTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GaTextBox1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.GaTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PMTOptionBS
        '
        Me.PMTOptionBS.DataSource = GetType(Dramelio.Payments.PaymentOption)
        '
        'cboApplyTo
        '
        Me.cboApplyTo.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PMTOptionBS, "Status", True))
        Me.cboApplyTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboApplyTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboApplyTo.FormattingEnabled = True
        Me.cboApplyTo.Location = New System.Drawing.Point(120, 113)
        Me.cboApplyTo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboApplyTo.Name = "cboApplyTo"
        Me.cboApplyTo.Size = New System.Drawing.Size(205, 22)
        Me.cboApplyTo.TabIndex = 15
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PMTOptionBS, "PaymentType", True))
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(120, 78)
        Me.cboType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(205, 22)
        Me.cboType.TabIndex = 5
        '
        'txtName
        '
        Me.txtName.CustomFormat = Nothing
        Me.txtName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.PMTOptionBS, "Name", True))
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.FocussedColor = System.Drawing.Color.Transparent
        Me.txtName.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.KeyboardFormTitle = Nothing
        Me.txtName.Location = New System.Drawing.Point(120, 43)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtName.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtName.OpenKeybaordOnFocus = False
        Me.txtName.Size = New System.Drawing.Size(205, 22)
        Me.txtName.TabIndex = 2
        Me.txtName.Text = "0"
        Me.txtName.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtName.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblParentAccount
        '
        Me.lblParentAccount.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblParentAccount.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblParentAccount, 2)
        Me.lblParentAccount.Location = New System.Drawing.Point(4, 155)
        Me.lblParentAccount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblParentAccount.Name = "lblParentAccount"
        Me.lblParentAccount.Size = New System.Drawing.Size(107, 14)
        Me.lblParentAccount.TabIndex = 12
        Me.lblParentAccount.Text = "Parent Account:"
        '
        'chkGTY
        '
        Me.chkGTY.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.chkGTY.AutoSize = True
        Me.chkGTY.DataBindings.Add(New System.Windows.Forms.Binding("Checked", Me.PMTOptionBS, "UseGateway", True))
        Me.chkGTY.Location = New System.Drawing.Point(448, 83)
        Me.chkGTY.Name = "chkGTY"
        Me.chkGTY.Size = New System.Drawing.Size(110, 18)
        Me.chkGTY.TabIndex = 17
        Me.chkGTY.Text = "Use Gateway"
        Me.chkGTY.UseVisualStyleBackColor = True
        '
        'PaymentOptionBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "PaymentOptionBLK"
        Me.Size = New System.Drawing.Size(662, 444)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PMTOptionBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cboApplyTo As System.Windows.Forms.ComboBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As Dramelio.POS.UI.POSTextBox
    Friend WithEvents lblParentAccount As System.Windows.Forms.Label
    Friend WithEvents GaTextBox1 As Dramelio.POS.UI.POSTextBox
    Friend WithEvents PMTOptionBS As System.Windows.Forms.BindingSource
    Friend WithEvents chkGTY As System.Windows.Forms.CheckBox
End Class
