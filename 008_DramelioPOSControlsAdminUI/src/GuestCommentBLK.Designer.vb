<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GuestCommentBLK
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.GuestCommentBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.txtTitle = New Dramelio.POS.UI.POSTextBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GuestCommentBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboType, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(392, 192)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(2, 28)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 28)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Status:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Title:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(2, 56)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 28)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Type:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboType
        '
        Me.cboType.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GuestCommentBindingSource, "Type", True))
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Location = New System.Drawing.Point(71, 59)
        Me.cboType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(197, 21)
        Me.cboType.TabIndex = 3
        '
        'GuestCommentBindingSource
        '
        Me.GuestCommentBindingSource.DataSource = GetType(Dramelio.Order.GuestComment.GuestComment)
        '
        'cboStatus
        '
        Me.cboStatus.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GuestCommentBindingSource, "Status", True))
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Location = New System.Drawing.Point(71, 31)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(197, 21)
        Me.cboStatus.TabIndex = 5
        '
        'txtTitle
        '
        Me.txtTitle.CustomFormat = Nothing
        Me.txtTitle.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.GuestCommentBindingSource, "Title", True))
        Me.txtTitle.FocussedColor = System.Drawing.Color.Transparent
        Me.txtTitle.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTitle.IsMarked = False
        Me.txtTitle.Location = New System.Drawing.Point(71, 3)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtTitle.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTitle.Size = New System.Drawing.Size(197, 20)
        Me.txtTitle.TabIndex = 4
        Me.txtTitle.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTitle.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GuestCommentBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "GuestCommentBLK"
        Me.ShowCalc = False
        Me.ShowCloseButton = False
        Me.ShowMenu = False
        Me.Size = New System.Drawing.Size(392, 232)
        Me.TitleText = "Guest Comment"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GuestCommentBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents txtTitle As Dramelio.POS.UI.POSTextBox
    Friend WithEvents GuestCommentBindingSource As System.Windows.Forms.BindingSource
End Class
