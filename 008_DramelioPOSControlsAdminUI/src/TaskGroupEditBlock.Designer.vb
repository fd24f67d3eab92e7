<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskGroupEditBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtGroupName = New Dramelio.POS.Controls.LabelTextBox()
        Me.CboParent = New Dramelio.POS.Controls.LabelComboBox()
        Me.cboStatus = New Dramelio.POS.Controls.LabelComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 296.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.CboParent, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtGroupName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 12.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(699, 76)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'txtGroupName
        '
        Me.txtGroupName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtGroupName.Location = New System.Drawing.Point(1, 1)
        Me.txtGroupName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtGroupName.MaxLength = 32767
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtGroupName.Size = New System.Drawing.Size(294, 25)
        Me.txtGroupName.TabIndex = 0
        Me.txtGroupName.Title = "Group Name:"
        Me.txtGroupName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'CboParent
        '
        Me.CboParent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CboParent.Location = New System.Drawing.Point(1, 28)
        Me.CboParent.Margin = New System.Windows.Forms.Padding(1)
        Me.CboParent.Name = "CboParent"
        Me.CboParent.Size = New System.Drawing.Size(294, 26)
        Me.CboParent.TabIndex = 1
        Me.CboParent.Title = "Parent Group:"
        '
        'cboStatus
        '
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.Location = New System.Drawing.Point(297, 1)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(401, 25)
        Me.cboStatus.TabIndex = 2
        Me.cboStatus.Title = "Status:"
        '
        'TaskGroupEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "TaskGroupEditBlock"
        Me.Size = New System.Drawing.Size(699, 76)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtGroupName As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents CboParent As Dramelio.POS.Controls.LabelComboBox
    Friend WithEvents cboStatus As Dramelio.POS.Controls.LabelComboBox

End Class
