<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeltevelForm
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
        Me.GAll = New Dramelio.Controls.WeltevelTabPages()
        Me.SuspendLayout()
        '
        'GAll
        '
        Me.GAll.BackColor = System.Drawing.SystemColors.Control
        Me.GAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GAll.Location = New System.Drawing.Point(0, 0)
        Me.GAll.Name = "GAll"
        Me.GAll.NavigatorAlignment = Dramelio.Controls.WeltevelTabPages.WeltevelNavigatorAlignment.Bottom
        Me.GAll.NavigatorVisiblity = True
        Me.GAll.ProjectName = "Dramelio Project"
        Me.GAll.ShowLinkLabel = False
        Me.GAll.Size = New System.Drawing.Size(496, 369)
        Me.GAll.TabIndex = 0
        '
        'WeltevelForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 369)
        Me.Controls.Add(Me.GAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "WeltevelForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "WeltevelForm"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GAll As Dramelio.Controls.WeltevelTabPages
End Class
