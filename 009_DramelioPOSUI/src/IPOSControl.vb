''' <summary>
''' Lets a control carry a marked flag and two temporary colors.
''' </summary>
Public Interface IPOSControl
    Property IsMarked As Boolean
    Property TempColor1 As Color
    Property TempColor2 As Color
End Interface
