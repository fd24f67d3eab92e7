<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelLabel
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
        Me.txt = New Dramelio.POS.UI.POSLabel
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
        Me.txt.BackColor = System.Drawing.SystemColors.Control
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt.CustomFormat = Nothing
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.FocussedColor = System.Drawing.Color.Transparent
        Me.txt.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt.IsMarked = False
        Me.txt.Location = New System.Drawing.Point(87, 1)
        Me.txt.Margin = New System.Windows.Forms.Padding(1)
        Me.txt.MinimumSize = New System.Drawing.Size(0, 0)
        Me.txt.Name = "txt"
        Me.txt.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txt.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.Padding = New System.Windows.Forms.Padding(0)
        Me.txt.SelectionStart = 0
        Me.txt.Size = New System.Drawing.Size(164, 21)
        Me.txt.TabIndex = 1
        Me.txt.UseCompatibleTextRendering = True
        Me.txt.UseFocusColors = True
        Me.txt.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'LabelLabel
        '
        Me.Controls.Add(Me.tblAll)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "LabelTextBox"
        Me.Size = New System.Drawing.Size(252, 23)
        Me.tblAll.ResumeLayout(False)
        Me.tblAll.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblCap As System.Windows.Forms.Label
    Friend WithEvents txt As Dramelio.POS.UI.POSLabel

End Class
