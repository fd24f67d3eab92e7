<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSNavButton
    Inherits POSButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'POSNavButton
        '
        Me.BackColor = System.Drawing.Color.Transparent
        Me.ForeColor = System.Drawing.Color.White
        Me.Size = New System.Drawing.Size(77, 50)
        Me.ResumeLayout(False)

    End Sub

End Class
