<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskEditBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.cboAssignedTo = New Dramelio.POS.Controls.LabelComboBox
        Me.TaskGroupCollectionBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtPrio = New Dramelio.POS.Controls.LabelTextBox
        Me.cboGroup = New Dramelio.POS.Controls.LabelComboBox
        Me.txtTitle = New Dramelio.POS.Controls.LabelTextBox
        Me.txtDesc = New Dramelio.POS.Controls.LabelTextBox
        Me.cboStatus = New Dramelio.POS.Controls.LabelComboBox
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.TaskGroupCollectionBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.17784!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.82216!))
        Me.TableLayoutPanel1.Controls.Add(Me.cboAssignedTo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtPrio, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cboGroup, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtTitle, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtDesc, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.cboStatus, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 117.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(731, 196)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'cboAssignedTo
        '
        Me.cboAssignedTo.DatSource = Me.TaskGroupCollectionBindingSource
        Me.cboAssignedTo.DisplayMember = "GroupName"
        Me.cboAssignedTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboAssignedTo.Location = New System.Drawing.Point(1, 27)
        Me.cboAssignedTo.Margin = New System.Windows.Forms.Padding(1)
        Me.cboAssignedTo.Name = "cboAssignedTo"
        Me.cboAssignedTo.Size = New System.Drawing.Size(511, 24)
        Me.cboAssignedTo.TabIndex = 5
        Me.cboAssignedTo.Title = "Assigned To:"
        '
        'TaskGroupCollectionBindingSource
        '
        Me.TaskGroupCollectionBindingSource.DataSource = GetType(Dramelio.Reminders.TaskGroupCollection)
        '
        'txtPrio
        '
        Me.txtPrio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPrio.Location = New System.Drawing.Point(514, 1)
        Me.txtPrio.Margin = New System.Windows.Forms.Padding(1)
        Me.txtPrio.MaxLength = 32767
        Me.txtPrio.Name = "txtPrio"
        Me.txtPrio.Numeric = True
        Me.txtPrio.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtPrio.ShowKeyBoardButton = True
        Me.txtPrio.Size = New System.Drawing.Size(216, 24)
        Me.txtPrio.TabIndex = 2
        Me.txtPrio.Text = "0"
        Me.txtPrio.Title = "Priorety:"
        Me.txtPrio.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboGroup
        '
        Me.cboGroup.DatSource = Me.TaskGroupCollectionBindingSource
        Me.cboGroup.DisplayMember = "GroupName"
        Me.cboGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboGroup.Location = New System.Drawing.Point(1, 1)
        Me.cboGroup.Margin = New System.Windows.Forms.Padding(1)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(511, 24)
        Me.cboGroup.TabIndex = 0
        Me.cboGroup.Title = "Group:"
        '
        'txtTitle
        '
        Me.txtTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTitle.Location = New System.Drawing.Point(1, 53)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(1)
        Me.txtTitle.MaxLength = 32767
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtTitle.ShowKeyBoardButton = True
        Me.txtTitle.Size = New System.Drawing.Size(511, 21)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.Title = "Title:"
        Me.txtTitle.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtDesc
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtDesc, 2)
        Me.txtDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDesc.Location = New System.Drawing.Point(1, 76)
        Me.txtDesc.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDesc.MaxLength = 32767
        Me.txtDesc.MultiLine = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtDesc.ShowKeyBoardButton = True
        Me.txtDesc.Size = New System.Drawing.Size(729, 115)
        Me.txtDesc.TabIndex = 4
        Me.txtDesc.Title = "Memo:"
        Me.txtDesc.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'cboStatus
        '
        Me.cboStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboStatus.Location = New System.Drawing.Point(514, 53)
        Me.cboStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(216, 21)
        Me.cboStatus.TabIndex = 3
        Me.cboStatus.Title = "Status:"
        '
        'TaskEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "TaskEditBlock"
        Me.Size = New System.Drawing.Size(731, 196)
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.TaskGroupCollectionBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDesc As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboGroup As Dramelio.POS.Controls.LabelComboBox
    Friend WithEvents txtTitle As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboStatus As Dramelio.POS.Controls.LabelComboBox
    Friend WithEvents txtPrio As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents TaskGroupCollectionBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents cboAssignedTo As Dramelio.POS.Controls.LabelComboBox

End Class
