' Lists and creates the paint renderers that controls and the designer choose from. Three shared
' functions build fresh default lists for buttons, selection boxes and text boxes, and the
' PareseRenderType overloads turn a render-type enum value into a new renderer instance.
Imports System.Collections.Generic

Imports System.Windows.Forms
Imports System.Drawing.Drawing2D

Public Class RenderCollection
    Inherits List(Of IPaintRender)

    'Return a new collection of defaults Renders 
    Friend Shared Function GetDefault() As RenderCollection
        ' Each call creates new instances, so lists from separate calls share no renderer object.
        Dim rt As New RenderCollection
        rt.Add(New NullRenderer)
        rt.Add(New FaderRenderer)
        rt.Add(New FDButtonRenderer)

        rt.Add(New FDRoundBtnRenderer)
        Return rt

    End Function
    'Return a new collection of defaults Renders 
    Friend Shared Function GetDefaultSelectionControl() As RenderCollection
        Dim rt As New RenderCollection

        rt.Add(New Dramelio.Controls.SelectorRenders.selDefaultRenderer)
        rt.Add(New Dramelio.Controls.SelectorRenders.FDRoundRenderer)
        Return rt

    End Function
    'Return a new collection of defaults Renders 
    Friend Shared Function GetTextBox() As RenderCollection
        Dim rt As New RenderCollection
        rt.Add(New NullRenderer)

        rt.Add(New Dramelio.Controls.TextBoxRenders.TextBoxFadeRenderer)
        rt.Add(New Dramelio.Controls.TextBoxRenders.TextBoxFadeRoundedRenderer)

        Return rt

    End Function
    ''' <summary>
    ''' Fade and OldStyle both yield a FaderRenderer, and a value with no matching case returns
    ''' Nothing.
    ''' </summary>
    Friend Shared Function PareseRenderType(Type As ButtonRenderType) As IPaintRender
        Select Case Type
            Case Controls.ButtonRenderType.None
                Return New NullRenderer
            Case ButtonRenderType.NormalY
                Return New DefRenderer
            Case ButtonRenderType.Fade, ButtonRenderType.OldStyle
                Return New FaderRenderer
            Case ButtonRenderType.Rounded

                Return New FDRoundBtnRenderer

        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' None maps to selDefaultRenderer rather than a null renderer, and Default maps to FDRenderer,
    ''' which GetDefaultSelectionControl does not list; an unmatched value returns Nothing.
    ''' </summary>
    Friend Shared Function PareseRenderType(Type As SelectionBoxRenderType) As IPaintRender
        Select Case Type
            Case Controls.SelectionBoxRenderType.None
                Return New Dramelio.Controls.SelectorRenders.selDefaultRenderer
            Case Controls.SelectionBoxRenderType.Default
                Return New Dramelio.Controls.SelectorRenders.FDRenderer
            Case Controls.SelectionBoxRenderType.Rounded

                Return New Dramelio.Controls.SelectorRenders.FDRoundRenderer

        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' Matches GetTextBox: None gives NullRenderer, Default and Rounded give the two fade
    ''' renderers, and anything else returns Nothing.
    ''' </summary>
    Friend Shared Function PareseRenderType(Type As TextBoxRenderType) As IPaintRender
        Select Case Type
            Case Controls.TextBoxRenderType.None
                Return New NullRenderer
            Case TextBoxRenderType.Default

                Return New Dramelio.Controls.TextBoxRenders.TextBoxFadeRenderer
            Case TextBoxRenderType.Rounded

                Return New Dramelio.Controls.TextBoxRenders.TextBoxFadeRoundedRenderer

        End Select
        Return Nothing
    End Function
End Class
