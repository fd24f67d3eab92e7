''' <summary>
''' Constructs the strip by calling the base constructor and then InitializeComponent.
''' </summary>
Public Class VerticalToolStrip

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
