''' <summary>
''' Gives an object a string key through its ThemeObjectKey property.
''' </summary>
Public Interface IThemeObject
    Property ThemeObjectKey As String
End Interface
