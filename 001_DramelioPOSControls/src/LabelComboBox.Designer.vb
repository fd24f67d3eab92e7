<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelComboBox
    Inherits System.Windows.Forms.Control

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
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel
        Me.lblCap = New System.Windows.Forms.Label
        Me.txt = New System.Windows.Forms.ComboBox
        Me.tblAll.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.ColumnCount = 2
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 86.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.Controls.Add(Me.lblCap, 0, 0)
        Me.tblAll.Controls.Add(Me.txt, 1, 0)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(0, 0)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 1
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.Size = New System.Drawing.Size(252, 23)
        Me.tblAll.TabIndex = 0
        '
        'lblCap
        '
        Me.lblCap.AutoSize = True
        Me.lblCap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCap.Location = New System.Drawing.Point(1, 1)
        Me.lblCap.Margin = New System.Windows.Forms.Padding(1)
        Me.lblCap.Name = "lblCap"
        Me.lblCap.Size = New System.Drawing.Size(84, 21)
        Me.lblCap.TabIndex = 0
        Me.lblCap.Text = "Title"
        Me.lblCap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt
        '
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.Location = New System.Drawing.Point(87, 1)
        Me.txt.Margin = New System.Windows.Forms.Padding(1)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(164, 20)
        Me.txt.TabIndex = 1
        '
        'LabelComboBox
        '
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Controls.Add(Me.tblAll)
        Me.Name = "LabelTextBox"
        Me.Size = New System.Drawing.Size(252, 23)
        Me.tblAll.ResumeLayout(False)
        Me.tblAll.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCap As System.Windows.Forms.Label
    Friend WithEvents txt As System.Windows.Forms.ComboBox

End Class
