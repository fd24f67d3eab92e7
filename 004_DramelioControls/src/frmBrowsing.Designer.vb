<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowsing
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
        Me.components = New System.ComponentModel.Container()
        Me.tmrNext = New System.Windows.Forms.Timer(Me.components)
        Me.TmrMoveFront = New System.Windows.Forms.Timer(Me.components)
        Me.TmrIncSize = New System.Windows.Forms.Timer(Me.components)
        Me.TmrSendBack = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'tmrNext
        '
        Me.tmrNext.Interval = 30
        '
        'TmrMoveFront
        '
        Me.TmrMoveFront.Interval = 15
        '
        'TmrIncSize
        '
        Me.TmrIncSize.Interval = 6
        '
        'TmrSendBack
        '
        Me.TmrSendBack.Interval = 30
        '
        'frmBrowsing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(565, 378)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmBrowsing"
        Me.Opacity = 0.7R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.White
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrNext As System.Windows.Forms.Timer
    Friend WithEvents TmrMoveFront As System.Windows.Forms.Timer
    Friend WithEvents TmrIncSize As System.Windows.Forms.Timer
    Friend WithEvents TmrSendBack As System.Windows.Forms.Timer

End Class
