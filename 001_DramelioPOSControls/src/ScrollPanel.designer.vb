Partial Class ScrollPanel
    Inherits System.Windows.Forms.FlowLayoutPanel

End Class
