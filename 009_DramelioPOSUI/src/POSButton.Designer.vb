<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSButton
    Inherits Global.Dramelio.Controls.GAButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'POSButton
        '
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResumeLayout(False)

    End Sub

End Class
