''' <summary>
''' Declares the ControlsTemplates class, which has no members in its body.
''' </summary>
Public Class ControlsTemplates
End Class
