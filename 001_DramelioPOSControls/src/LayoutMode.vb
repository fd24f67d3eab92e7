Public Enum LayoutMode
    Normal = 0
    Admin = 1
    Selection = 2
    Customizing = 3
    ''' <summary>
    ''' Implicitly 4, so an uninitialized LayoutMode is Normal, not NotSet.
    ''' </summary>
    NotSet
    ExtraPanelMode
End Enum
