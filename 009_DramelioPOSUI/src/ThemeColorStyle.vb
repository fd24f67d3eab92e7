''' <summary>
''' Stores background, end background and text colors as ARGB integers.
''' </summary>
Public Class ThemeColorStyle
    Public Property Background As Integer
    Public Property ForeColor As Integer
    Public Property BackgroundEnd As Integer
End Class
