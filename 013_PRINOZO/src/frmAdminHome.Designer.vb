<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminHome
    Inherits Dramelio.POS.Controls.frmAdminHolder3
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

    Friend WithEvents GlobalNavigator1 As Dramelio.POS.Controls.GlobalNavigator
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GlobalNavigator1 = New Dramelio.POS.Controls.GlobalNavigator()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GlobalNavigator1
        '
        Me.GlobalNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GlobalNavigator1.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GlobalNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.GlobalNavigator1.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.GlobalNavigator1.Name = "GlobalNavigator1"
        Me.GlobalNavigator1.Size = New System.Drawing.Size(210, 562)
        Me.GlobalNavigator1.TabIndex = 15
        Me.GlobalNavigator1.Type = Dramelio.POS.Controls.GlobalNavigator.NavigatorType.AdminInventory
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Left
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.GlobalNavigator1)
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(214, 562)
        Me.SplitContainer1.SplitterDistance = 210
        Me.SplitContainer1.TabIndex = 16
        '
        'frmAdminHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.SplitContainer1)
        Me.IsMdiContainer = True
        Me.Name = "frmAdminHome"
        Me.Text = "frmAdminHome"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
