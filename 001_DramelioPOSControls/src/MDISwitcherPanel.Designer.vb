Partial Class MDISwitcherPanel

  Private Sub InitializeComponent()
    Me.SuspendLayout()
    '
    'MDISwitcherPanel
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.DoubleBuffered = True
    Me.Name = "MDISwitcherPanel"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
