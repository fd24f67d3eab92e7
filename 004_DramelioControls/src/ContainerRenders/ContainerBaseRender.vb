' Defines the contract between a container control and a pluggable renderer. The control exposes
' its parameters and watermark image and holds a replaceable renderer, and the renderer receives
' the control's size, visibility, mouse and paint events with the control passed as sender.
Namespace ContainerRenders


    Public Interface IGContainerControl

        Property WaterMarkImage() As Image

        ReadOnly Property Parameters As ContainerParameters

        Property Render() As IGContainerRender
    End Interface

    Public Interface IGContainerRender

        'sender events
        Sub OnSizeChanged(ByVal sender As Control, ByVal e As EventArgs)
        Sub OnVisibleChanged(ByVal sender As Control, ByVal e As EventArgs)

        'painting
        Sub DrawBackground(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Sub OnPaint(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Sub OnPaintBackground(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)

        Sub OnMouseEnter(ByVal sender As Control, ByVal e As EventArgs)
        Sub OnMouseLeave(ByVal sender As Control, ByVal e As EventArgs)
        Sub DrawBorder(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        ''' <summary>
        ''' ToString is part of the contract so a renderer can report an identifying name;
        ''' ContainerFadeRenderer returns "FDRenderer".
        ''' </summary>
        Overloads Function ToString() As String
    End Interface
End Namespace
