' Builds the default list of container renderers, a DefaultContainerRenderer followed by a
' ContainerFadeRenderer, as new instances on each call.
Imports System.Collections.Generic

Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Namespace ContainerRenders
Public Class ContainerRenderCollection
    Inherits List(Of IGContainerRender)

    Friend Shared Function GetDefault() As ContainerRenderCollection
        Dim rt As New ContainerRenderCollection
        Dim rtd As New DefaultContainerRenderer
        rt.Add(rtd)
        rt.Add(New ContainerFadeRenderer)

        Return rt

    End Function
End Class
End Namespace
