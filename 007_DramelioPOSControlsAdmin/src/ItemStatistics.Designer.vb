<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemStatistics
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
        Me.flow = New System.Windows.Forms.FlowLayoutPanel()
        Me.lblBalance = New Dramelio.POS.UI.POSLabel()
        Me.lblWarehouses = New Dramelio.POS.UI.POSLabel()
        Me.flow.SuspendLayout()
        Me.SuspendLayout()
        '
        'flow
        '
        Me.flow.Controls.Add(Me.lblBalance)
        Me.flow.Controls.Add(Me.lblWarehouses)
        Me.flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flow.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flow.Location = New System.Drawing.Point(0, 0)
        Me.flow.Margin = New System.Windows.Forms.Padding(1)
        Me.flow.Name = "flow"
        Me.flow.Size = New System.Drawing.Size(288, 149)
        Me.flow.TabIndex = 0
        '
        'lblBalance
        '
        Me.lblBalance.BackColor = System.Drawing.Color.White
        Me.lblBalance.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.ForeColor = System.Drawing.Color.Black
        Me.lblBalance.IsMarked = False
        Me.lblBalance.Location = New System.Drawing.Point(3, 0)
        Me.lblBalance.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Padding = New System.Windows.Forms.Padding(0)
        Me.lblBalance.Size = New System.Drawing.Size(150, 48)
        Me.lblBalance.TabIndex = 25
        Me.lblBalance.Text = "Label2"
        Me.lblBalance.UseCompatibleTextRendering = True
        Me.lblBalance.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblBalance.Visible = False
        '
        'lblWarehouses
        '
        Me.lblWarehouses.BackColor = System.Drawing.Color.White
        Me.lblWarehouses.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarehouses.ForeColor = System.Drawing.Color.Black
        Me.lblWarehouses.IsMarked = False
        Me.lblWarehouses.Location = New System.Drawing.Point(3, 48)
        Me.lblWarehouses.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblWarehouses.Name = "lblWarehouses"
        Me.lblWarehouses.Padding = New System.Windows.Forms.Padding(0)
        Me.lblWarehouses.Size = New System.Drawing.Size(150, 48)
        Me.lblWarehouses.TabIndex = 26
        Me.lblWarehouses.Text = "Label2"
        Me.lblWarehouses.UseCompatibleTextRendering = True
        Me.lblWarehouses.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblWarehouses.Visible = False
        '
        'ItemStatistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.flow)
        Me.Name = "ItemStatistics"
        Me.Size = New System.Drawing.Size(288, 149)
        Me.flow.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents flow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblBalance As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblWarehouses As Dramelio.POS.UI.POSLabel

End Class
