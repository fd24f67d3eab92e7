<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CatalogCategoryViewer
    Inherits Dramelio.Controls.ScrollPanel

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
        Me.SuspendLayout()
        '
        'bar
        '
        Me.bar.Dock = System.Windows.Forms.DockStyle.Left
        Me.bar.IsVertical = True
        Me.bar.Location = New System.Drawing.Point(0, 2)
        Me.bar.Size = New System.Drawing.Size(10, 577)
        Me.bar.Visible = False
        '
        'CatalogCategoryViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.IsVertical = True
        Me.Name = "CatalogCategoryViewer"
        Me.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Size = New System.Drawing.Size(302, 581)
        Me.ResumeLayout(False)

    End Sub

End Class
