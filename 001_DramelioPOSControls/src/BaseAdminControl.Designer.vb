<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseAdminControl
  Inherits Dramelio.POS.UI.Forms.BaseControl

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

  'NOTE: The following procedure is required by the Component Designer
  'It can be modified using the Component Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    'BaseAdminControl
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.Name = "BaseAdminControl"
    Me.Size = New System.Drawing.Size(628, 440)
    Me.ResumeLayout(False)

  End Sub

End Class
