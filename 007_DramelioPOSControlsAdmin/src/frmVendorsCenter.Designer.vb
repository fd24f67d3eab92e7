<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVendorsCenter
    Inherits Dramelio.POS.UI.Forms.frmMaster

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'vCenter
        '
        vCenter = New VendorCenterBlk()
        vCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(vCenter)
        ' The window's own close: a standalone window refuses the title-bar close.
        Me.Controls.Add(Dramelio.POS.UI.Forms.BaseControl.CloseStrip())
        '
        'frmVendorsCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(946, 563)
        Me.Name = "frmVendorsCenter"
        Me.Text = "Vendor Center"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vCenter As Dramelio.POS.Controls.Admin.VendorCenterBlk
End Class
