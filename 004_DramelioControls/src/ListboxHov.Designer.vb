<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListboxHov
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
        Me.lst = New System.Windows.Forms.ListBox()
        Me.ml = New Dramelio.Controls.MouseLocator()
        Me.SuspendLayout()
        '
        'lst
        '
        Me.lst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst.FormattingEnabled = True
        Me.lst.Location = New System.Drawing.Point(0, 0)
        Me.lst.Name = "lst"
        Me.lst.Size = New System.Drawing.Size(294, 251)
        Me.lst.TabIndex = 1
        '
        'ml
        '
        Me.ml.ActionSecs = 10
        Me.ml.Control = Nothing
        Me.ml.Location = New System.Drawing.Point(8, 8)
        Me.ml.Name = "ml"
        Me.ml.ShowCursorLoaction = True
        Me.ml.Size = New System.Drawing.Size(83, 14)
        Me.ml.TabIndex = 2
        '
        'ListboxHov
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 255)
        Me.ControlBox = False
        Me.Controls.Add(Me.ml)
        Me.Controls.Add(Me.lst)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "ListboxHov"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "frmWeltevelLVHov"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst As System.Windows.Forms.ListBox
    Friend WithEvents ml As Dramelio.Controls.MouseLocator
End Class
