<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableLayout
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
      Me.tblTables = New Dramelio.Controls.GALayoutControl
      Me.TbHolder = New System.Windows.Forms.TableLayoutPanel
      Me.Panel1 = New System.Windows.Forms.Panel
      Me.rdStyle4 = New System.Windows.Forms.RadioButton
      Me.rdV3 = New System.Windows.Forms.RadioButton
      Me.rdV2 = New System.Windows.Forms.RadioButton
      Me.rdV1 = New System.Windows.Forms.RadioButton
      Me.pnlGrad = New System.Windows.Forms.Panel
      Me.TbHolder.SuspendLayout()
      Me.Panel1.SuspendLayout()
      Me.pnlGrad.SuspendLayout()
      Me.SuspendLayout()
      '
      'tblTables
      '
      Me.tblTables.BackColor = System.Drawing.Color.Transparent
      Me.tblTables.BorderColor = System.Drawing.Color.White
      Me.tblTables.BorderWidth = 4
      Me.tblTables.ColumnCount = 10
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.Dock = System.Windows.Forms.DockStyle.Fill
      Me.tblTables.Location = New System.Drawing.Point(64, 3)
      Me.tblTables.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.tblTables.Name = "tblTables"
      Me.tblTables.Padding = New System.Windows.Forms.Padding(4)
      Me.tblTables.RowCount = 10
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.tblTables.Size = New System.Drawing.Size(907, 484)
      Me.tblTables.TabIndex = 0
      '
      'TbHolder
      '
      Me.TbHolder.BackColor = System.Drawing.Color.Transparent
      Me.TbHolder.ColumnCount = 2
      Me.TbHolder.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
      Me.TbHolder.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 93.0!))
      Me.TbHolder.Controls.Add(Me.tblTables, 1, 0)
      Me.TbHolder.Controls.Add(Me.Panel1, 0, 0)
      Me.TbHolder.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TbHolder.Location = New System.Drawing.Point(0, 0)
      Me.TbHolder.Margin = New System.Windows.Forms.Padding(0)
      Me.TbHolder.Name = "TbHolder"
      Me.TbHolder.RowCount = 1
      Me.TbHolder.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
      Me.TbHolder.Size = New System.Drawing.Size(975, 490)
      Me.TbHolder.TabIndex = 1
      '
      'Panel1
      '
      Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(57, Byte), Integer), CType(CType(102, Byte), Integer))
      Me.Panel1.Controls.Add(Me.rdStyle4)
      Me.Panel1.Controls.Add(Me.rdV3)
      Me.Panel1.Controls.Add(Me.rdV2)
      Me.Panel1.Controls.Add(Me.rdV1)
      Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
      Me.Panel1.Location = New System.Drawing.Point(0, 0)
      Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
      Me.Panel1.Name = "Panel1"
      Me.Panel1.Size = New System.Drawing.Size(60, 490)
      Me.Panel1.TabIndex = 1
      '
      'rdStyle4
      '
      Me.rdStyle4.Appearance = System.Windows.Forms.Appearance.Button
      Me.rdStyle4.BackColor = System.Drawing.Color.Maroon
      Me.rdStyle4.Dock = System.Windows.Forms.DockStyle.Top
      Me.rdStyle4.FlatAppearance.CheckedBackColor = System.Drawing.Color.SlateGray
      Me.rdStyle4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
      Me.rdStyle4.ForeColor = System.Drawing.Color.White
      Me.rdStyle4.Location = New System.Drawing.Point(0, 132)
      Me.rdStyle4.Name = "rdStyle4"
      Me.rdStyle4.Size = New System.Drawing.Size(60, 44)
      Me.rdStyle4.TabIndex = 3
      Me.rdStyle4.TabStop = True
      Me.rdStyle4.Text = "Style 4"
      Me.rdStyle4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.rdStyle4.UseVisualStyleBackColor = False
      Me.rdStyle4.Visible = False
      '
      'rdV3
      '
      Me.rdV3.Appearance = System.Windows.Forms.Appearance.Button
      Me.rdV3.BackColor = System.Drawing.Color.Maroon
      Me.rdV3.Dock = System.Windows.Forms.DockStyle.Top
      Me.rdV3.FlatAppearance.CheckedBackColor = System.Drawing.Color.SlateGray
      Me.rdV3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
      Me.rdV3.ForeColor = System.Drawing.Color.White
      Me.rdV3.Location = New System.Drawing.Point(0, 88)
      Me.rdV3.Name = "rdV3"
      Me.rdV3.Size = New System.Drawing.Size(60, 44)
      Me.rdV3.TabIndex = 2
      Me.rdV3.TabStop = True
      Me.rdV3.Text = "Style 3"
      Me.rdV3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.rdV3.UseVisualStyleBackColor = False
      Me.rdV3.Visible = False
      '
      'rdV2
      '
      Me.rdV2.Appearance = System.Windows.Forms.Appearance.Button
      Me.rdV2.BackColor = System.Drawing.Color.Maroon
      Me.rdV2.Dock = System.Windows.Forms.DockStyle.Top
      Me.rdV2.FlatAppearance.CheckedBackColor = System.Drawing.Color.SlateGray
      Me.rdV2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
      Me.rdV2.ForeColor = System.Drawing.Color.White
      Me.rdV2.Location = New System.Drawing.Point(0, 44)
      Me.rdV2.Name = "rdV2"
      Me.rdV2.Size = New System.Drawing.Size(60, 44)
      Me.rdV2.TabIndex = 1
      Me.rdV2.TabStop = True
      Me.rdV2.Text = "Style 2"
      Me.rdV2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.rdV2.UseVisualStyleBackColor = False
      Me.rdV2.Visible = False
      '
      'rdV1
      '
      Me.rdV1.Appearance = System.Windows.Forms.Appearance.Button
      Me.rdV1.BackColor = System.Drawing.Color.Maroon
      Me.rdV1.Dock = System.Windows.Forms.DockStyle.Top
      Me.rdV1.FlatAppearance.CheckedBackColor = System.Drawing.Color.SlateGray
      Me.rdV1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
      Me.rdV1.ForeColor = System.Drawing.Color.White
      Me.rdV1.Location = New System.Drawing.Point(0, 0)
      Me.rdV1.Name = "rdV1"
      Me.rdV1.Size = New System.Drawing.Size(60, 44)
      Me.rdV1.TabIndex = 0
      Me.rdV1.TabStop = True
      Me.rdV1.Text = "Style 1"
      Me.rdV1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      Me.rdV1.UseVisualStyleBackColor = False
      Me.rdV1.Visible = False
      '
      'pnlGrad
      '
      Me.pnlGrad.BackColor = System.Drawing.Color.Black
      Me.pnlGrad.Controls.Add(Me.TbHolder)
      Me.pnlGrad.Dock = System.Windows.Forms.DockStyle.Fill
      Me.pnlGrad.Location = New System.Drawing.Point(0, 0)
      Me.pnlGrad.Margin = New System.Windows.Forms.Padding(0)
      Me.pnlGrad.Name = "pnlGrad"
      Me.pnlGrad.Size = New System.Drawing.Size(975, 490)
      Me.pnlGrad.TabIndex = 2
      '
      'TableLayout
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.Controls.Add(Me.pnlGrad)
      Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.Name = "TableLayout"
      Me.Size = New System.Drawing.Size(975, 490)
      Me.TbHolder.ResumeLayout(False)
      Me.Panel1.ResumeLayout(False)
      Me.pnlGrad.ResumeLayout(False)
      Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblTables As Dramelio.Controls.GALayoutControl
    Friend WithEvents TbHolder As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rdV1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdV2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdV3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdStyle4 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlGrad As System.Windows.Forms.Panel

End Class
