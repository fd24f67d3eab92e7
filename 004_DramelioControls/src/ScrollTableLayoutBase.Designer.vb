Partial Class ScrollTableLayoutBase

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'ScrollTableLayoutBase
        '
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.WrapContents = False
        Me.ResumeLayout(False)
    End Sub

End Class
