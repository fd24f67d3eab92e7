<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListBoxWeltevel
    Inherits System.Windows.Forms.ListBox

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
        Me.pnlHov = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlHov
        '
        Me.pnlHov.BackColor = System.Drawing.Color.Maroon
        Me.pnlHov.Location = New System.Drawing.Point(0, 0)
        Me.pnlHov.Name = "pnlHov"
        Me.pnlHov.Size = New System.Drawing.Size(50, 50)
        Me.pnlHov.TabIndex = 0
        '
        'ListBoxWeltevel
        '
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlHov As System.Windows.Forms.Panel

End Class
