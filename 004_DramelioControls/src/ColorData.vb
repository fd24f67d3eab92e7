''' <summary>
''' Builds a set of paint colors from one control. Every face, highlight and frame color is the
''' control's BackColor, text uses its ForeColor, and the three shadow colors are a translucent form
''' of BackColor.
''' </summary>
Public NotInheritable Class ColorData

    Friend buttonFace As Color
    Friend buttonShadow As Color
    Friend buttonShadowDark As Color
    Friend constrastButtonShadow As Color
    Friend highlight As Color
    Friend lowButtonFace As Color
    Friend lowHighlight As Color
    Friend windowFrame As Color
    Friend windowText As Color


    Public Shared Function GetCommonCD(ByVal CTl As Control) As ColorData

        Dim CD As New ColorData

        CD.buttonFace = CTl.BackColor

        CD.lowHighlight = CTl.BackColor
        CD.lowButtonFace = CTl.BackColor
        CD.windowText = CTl.ForeColor
        CD.windowFrame = CTl.BackColor
        ' FromArgb keeps BackColor's red, green and blue and sets alpha to 50 of 255, about 20%
        ' opaque; the two shadow lines below use the same value.
        CD.buttonShadow = Color.FromArgb(50, CTl.BackColor)
        CD.highlight = CTl.BackColor
        CD.constrastButtonShadow = Color.FromArgb(50, CTl.BackColor)
        CD.buttonShadowDark = Color.FromArgb(50, CTl.BackColor)

        Return CD

    End Function

End Class
