''' <summary>
''' Builds the button instance by calling InitializeComponent in its constructor.
''' </summary>
Public Class VerticalToolStripButton

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
