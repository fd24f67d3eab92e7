''' <summary>
''' Declares no members, so its instances hold no state or behavior.
''' </summary>
Public Class POSThemeEngine

End Class
