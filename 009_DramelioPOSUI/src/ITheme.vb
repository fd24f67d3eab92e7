''' <summary>
''' Groups a theme's name and default font with its color styles for default, selected and admin use
''' and for critical, regular, OK and navigation buttons.
''' </summary>
Public Interface ITheme
    Property DefaultStyle As ThemeColorStyle
    Property CriticalButton As ThemeColorStyle
    Property RegularButton As ThemeColorStyle
    Property OkButton As ThemeColorStyle
    Property NavigationButton As ThemeColorStyle
    Property Name As String
    Property SelectedColor As ThemeColorStyle
    Property AdminStyle As ThemeColorStyle
    Property DefaultFont As System.Drawing.Font

End Interface
