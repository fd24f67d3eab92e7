<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeltevelLVHov
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MouseLocator1 = New Dramelio.Controls.MouseLocator()
        Me.WeltevelListView1 = New System.Windows.Forms.ListView()
        Me.SuspendLayout()
        '
        'MouseLocator1
        '
        Me.MouseLocator1.ActionSecs = 10
        Me.MouseLocator1.Location = New System.Drawing.Point(164, 235)
        Me.MouseLocator1.Name = "MouseLocator1"
        Me.MouseLocator1.Size = New System.Drawing.Size(66, 14)
        Me.MouseLocator1.TabIndex = 0
        Me.MouseLocator1.Visible = False
        '
        'WeltevelListView1
        '
        Me.WeltevelListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WeltevelListView1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.WeltevelListView1.FullRowSelect = True
        Me.WeltevelListView1.GridLines = True
        Me.WeltevelListView1.HideSelection = False
        Me.WeltevelListView1.Location = New System.Drawing.Point(0, 0)
        Me.WeltevelListView1.Name = "WeltevelListView1"
        Me.WeltevelListView1.Size = New System.Drawing.Size(268, 249)
        Me.WeltevelListView1.TabIndex = 0
        Me.WeltevelListView1.View = System.Windows.Forms.View.Details
        '
        'frmWeltevelLVHov
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.MouseLocator1)
        Me.Controls.Add(Me.WeltevelListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmWeltevelLVHov"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmWeltevelLVHov"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MouseLocator1 As Dramelio.Controls.MouseLocator
    Friend WithEvents WeltevelListView1 As System.Windows.Forms.ListView
End Class
