''' <summary>
''' Holds layout rectangles and an image start point for check, face, focus, image and text areas,
''' with no behavior.
''' </summary>
Friend Class LayoutData
    Friend checkArea As Rectangle
    Friend checkBounds As Rectangle
    Friend client As Rectangle
    Friend face As Rectangle
    Friend field As Rectangle
    Friend focus As Rectangle
    Friend imageBounds As Rectangle
    Friend imageStart As Point
    Friend textBounds As Rectangle
End Class
