' Holds the colour settings a container control paints with, and ApplyStyle turns a chosen
' FadedColorStyle preset into concrete normal and hover colours, border width, text colour and,
' for some presets, a font. The constructor seeds the normal theme from the owning control's
' BackColor and ForeColor, and the Colors getter rebuilds that seed if the field is ever Nothing.
' ApplyStyle writes into Colors, MouseHoverColors, BorderWidth and TextTheme, and then refreshes
' the owning control so the preset is drawn at once. Settings a preset does not touch keep
' whatever an earlier preset or the designer left there.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

Namespace ContainerRenders
''' <summary>
''' The designer uses BaseRenderParamtersConverter for this type, so the property grid shows and
''' edits these parameters through that converter rather than the default one.
''' </summary>
<System.ComponentModel.TypeConverter((GetType(Dramelio.Controls.BaseRenderParamtersConverter)))> _
Public Class ContainerParameters
    Inherits BRenderParameters

    ''' <summary>
    ''' Normal-state theme; it starts with a one-element BackColors array holding the owner's back
    ''' colour, and every preset except None replaces that with a three-colour array.
    ''' </summary>
    Private m_BackColors As ColorTheme

    ''' <summary>
    ''' Parent must not be Nothing, since its BackColor and ForeColor are read here; Color is a
    ''' structure, so the theme keeps copies taken at construction and later changes to the control
    ''' do not reach this theme through this code.
    ''' </summary>
    Public Sub New(Parent As Control)
        MyBase.New(Parent)
        Me.m_BackColors = New ColorTheme() With {.BackColors = New Color() {Parent.BackColor}, .ForeColor = Parent.ForeColor}
    End Sub
    ''' <summary>
    ''' Content serialization makes the designer write out the members of the ColorTheme rather than
    ''' replace the object, which suits a read-only property that keeps returning the same instance
    ''' once created.
    ''' </summary>
    <Browsable(True), _
         Description("Fade Appeance Settings"), _
         DefaultValue(GetType(ColorTheme), ""), _
         DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
Public Overrides ReadOnly Property Colors() As ColorTheme
        Get
            ' Lazy fallback when the field is Nothing: it rebuilds the same one-colour seed the
            ' constructor uses, but from the owning control's current colours.
            If Me.m_BackColors Is Nothing Then
                Me.m_BackColors = New ColorTheme() With {.BackColors = New Color() {Me.parent.BackColor}, .ForeColor = Me.parent.ForeColor}
            End If
            Return Me.m_BackColors
        End Get
    End Property
    ''' <summary>
    ''' True only while ApplyStyle runs; the Finally block clears it even when a preset throws.
    ''' </summary>
    Private isBusyApplyingColorStyle As Boolean
    ''' <summary>
    ''' Rebuilds the visual settings for the current ColorStyle. Each case is independent, assigns
    ''' only the settings it names, and starts a fresh LcSets list before each new group of stops.
    ''' </summary>
    Protected Overrides Sub ApplyStyle()
        ' Untyped scratch list; ToArray(GetType(Color)) turns its boxed items into a typed array
        ' that CType can then cast to Color().
        Dim LcSets As ArrayList

        Try
            Me.isBusyApplyingColorStyle = True

            LcSets = New ArrayList

            ' None leaves every setting as it is; the Return still passes through Finally, so the
            ' flag is cleared and the owner is refreshed.
            Select Case Me.ColorStyle
                Case FadedColorStyle.None
                    Return

                Case FadedColorStyle.Black
                    ' The three-argument FromArgb sets alpha to 255, so these stops are fully
                    ' opaque like the packed &HFF values used in the other presets.
                    LcSets.Add(Color.FromArgb(&H40, &H0, &H0))

                    LcSets.Add(Color.FromArgb(&H0, &H0, &H40))

                    LcSets.Add(Color.FromArgb(&H0, &H0, &H0))
                    Me.BorderWidth = 1
                    ' Colors always hands back the instance held in m_BackColors, so these writes
                    ' land on the theme the renderers read through Parameters.Colors.
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    ' The hex literal is a signed Integer that the single-argument FromArgb
                    ' unpacks byte by byte, alpha first, so a leading FF gives full opacity.
                    Me.Colors.BorderColor = Color.FromArgb(&HFFFFFFFF)
                    LcSets = New ArrayList

                    LcSets.Add(Color.FromArgb(&H0, &H0, &H0))
                    LcSets.Add(Color.FromArgb(&H0, &H40, &H0))

                    ' The hover fill for this preset has two stops, unlike the three-stop normal
                    ' fill.
                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&H0, &H0, &H0))

                    LcSets.Add(Color.FromArgb(&H0, &H0, &H40))

                    LcSets.Add(Color.FromArgb(&H40, &H0, &H0))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFF9ACD32)
                    ' The text colour goes into the theme only; SetCrColorTheme in the base
                    ' renderer copies it onto the control when it differs.
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)

                Case FadedColorStyle.Blue
                    LcSets.Add(Color.FromArgb(&HFF364E83))

                    LcSets.Add(Color.FromArgb(&HFF0000FF))
                    LcSets.Add(Color.FromArgb(&H0, &H0, &H40))
                    Me.BorderWidth = 1

                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFFFFFFF)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&H0, &H0, &H40))

                    LcSets.Add(Color.FromArgb(&HFF0000FF))
                    LcSets.Add(Color.FromArgb(&HFF364E83))

                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFF9ACD32)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                Case FadedColorStyle.Azure

                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    LcSets.Add(Color.FromArgb(&HFFF0FFFF))
                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFFFFFFF)
                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFFF0FFF0))

                    ' The hover fill here is a single colour, so the hover theme holds a
                    ' one-element array.
                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    LcSets.Add(Color.FromArgb(&HFFF0FFFF))

                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFF9ACD32)

                    Me.Colors.ForeColor = Color.FromArgb(&HFF000000)

                ' Obsidian uses named colours and never sets BorderWidth, so it keeps the earlier
                ' width: 0 if Aero was applied before, 1 after any other preset, or the designer's
                ' value.
                Case FadedColorStyle.Obsidian

                    LcSets = New ArrayList
                    LcSets.Add(Color.Silver)
                    LcSets.Add(Color.WhiteSmoke)
                    LcSets.Add(Color.Silver)

                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    Me.Colors.BorderColor = Color.White

                    LcSets = New ArrayList
                    LcSets.Add(Color.LightGray)
                    LcSets.Add(Color.WhiteSmoke)
                    LcSets.Add(Color.LightGray)

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    Me.MouseHoverColors.BorderColor = Color.Silver
                    Me.Colors.ForeColor = Color.Black
                Case FadedColorStyle.White
                    LcSets.Add(Color.FromArgb(&HFF007D00))

                    LcSets.Add(Color.FromArgb(&HFF007D00))
                    LcSets.Add(Color.FromArgb(&HFF005F00))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFF5F5F5)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFF005F00))
                    LcSets.Add(Color.FromArgb(&HFF007D00))

                    LcSets.Add(Color.FromArgb(&HFF007D00))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFFFFFC0)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                ' Same layout as White and Carbon, with the same border, hover-border and text
                ' values; the three presets differ only in their fill colours.
                Case FadedColorStyle.Gallica 'Wine Red

                    LcSets.Add(Color.FromArgb(&HFFFC0000))
                    LcSets.Add(Color.FromArgb(&HFFFC0000))
                    LcSets.Add(Color.FromArgb(&HFFDC0000))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFF5F5F5)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFFDC0000))
                    LcSets.Add(Color.FromArgb(&HFFFC0000))
                    LcSets.Add(Color.FromArgb(&HFFFC0000))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFFFFFC0)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                Case FadedColorStyle.Carbon
                    LcSets.Add(Color.FromArgb(&HFF3E3E3E))

                    LcSets.Add(Color.FromArgb(&HFF3E3E3E))
                    LcSets.Add(Color.FromArgb(&HFF0E0D20))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFF5F5F5)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFF0E0D20))
                    LcSets.Add(Color.FromArgb(&HFF3E3E3E))
                    LcSets.Add(Color.FromArgb(&HFF3E3E3E))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFFFFFC0)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                Case FadedColorStyle.MainStreet
                    LcSets.Add(Color.FromArgb(&HFFCAE1F7))
                    LcSets.Add(Color.FromArgb(&HFF558BC1))

                    LcSets.Add(Color.FromArgb(&HFF7CA5D0))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFF35488A)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFF7CA5D0))
                    LcSets.Add(Color.FromArgb(&HFF558BC1))
                    LcSets.Add(Color.FromArgb(&HFFCAE1F7))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFF800000)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFC0)
                ' BlueBell sets no hover fill, so MouseHoverColors.BackColors stays as the
                ' previous preset or the designer left it; only the hover border changes.
                Case FadedColorStyle.BlueBell
                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    LcSets.Add(Color.FromArgb(&HFFF5F5F5))
                    LcSets.Add(Color.FromArgb(&HFFD3D3D3))

                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.Gray
                    Me.Colors.ForeColor = Color.FromArgb(&HFF000000)
                    Me.MouseHoverColors.BorderColor = Color.White

                Case FadedColorStyle.LavenderGrey
                    LcSets.Add(Color.FromArgb(&HFF708090))

                    LcSets.Add(Color.FromArgb(&HFF708090))
                    LcSets.Add(Color.FromArgb(&HFF5A6D80))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFFFFFFF)
                    LcSets = New ArrayList

                    LcSets.Add(Color.FromArgb(&HFF778899))
                    LcSets.Add(Color.FromArgb(&HFF778899))
                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList

                    LcSets.Add(Color.FromArgb(&HFF5A6D80))
                    LcSets.Add(Color.FromArgb(&HFF708090))
                    LcSets.Add(Color.FromArgb(&HFF708090))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFA9A9A9)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                    ' This preset also replaces the owning control's Font, and a later preset with
                    ' no font line, such as Black, leaves that font in place.
                    Me.parent.Font = New Font("Tahoma", 15, FontStyle.Bold)

                    ' LavenderGrey is the only preset that touches the text shadow, and no other
                    ' case resets it.
                    Me.TextTheme.ShadowForeColor = Color.Black
                    Me.TextTheme.ShadowOpacity = 100
                Case FadedColorStyle.Aero

                    LcSets.Add(Color.FromArgb(&HFF5A87D7))

                    LcSets.Add(Color.FromArgb(&HFF033791))

                    LcSets.Add(Color.FromArgb(&HFF5A87D7))
                    ' Aero is the only preset that sets the border width to 0.
                    Me.BorderWidth = 0
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFFFFFFFF)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFF5A87D7))
                    LcSets.Add(Color.FromArgb(&HFF033791))

                    LcSets.Add(Color.FromArgb(&HFF5A87D7))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFF9ACD32)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                    Me.parent.Font = New Font("Arial", 12, FontStyle.Bold)
                Case FadedColorStyle.FireEngine

                    LcSets.Add(Color.FromArgb(&HFF5D7288))
                    LcSets.Add(Color.FromArgb(&HFF5E6780))

                    LcSets.Add(Color.FromArgb(&HFF708090))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFF5D6479)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList
                    LcSets.Add(Color.FromArgb(&HFF708090))
                    LcSets.Add(Color.FromArgb(&HFF5E6780))

                    LcSets.Add(Color.FromArgb(&HFF5D7288))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFA9A9A9)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                    Me.parent.Font = New Font("Verdana", 15, FontStyle.Bold)

                ' Luna assigns the same colour values as FireEngine and differs only in the font
                ' it gives the owner.
                Case FadedColorStyle.Luna

                    LcSets.Add(Color.FromArgb(&HFF5D7288))
                    LcSets.Add(Color.FromArgb(&HFF5E6780))

                    LcSets.Add(Color.FromArgb(&HFF708090))
                    Me.BorderWidth = 1
                    Me.Colors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())

                    LcSets = New ArrayList

                    Me.Colors.BorderColor = Color.FromArgb(&HFF5D6479)
                    LcSets = New ArrayList

                    Me.MouseHoverColors.BackColors = CType(LcSets.ToArray(GetType(Color)), Color())
                    LcSets = New ArrayList

                    LcSets.Add(Color.FromArgb(&HFF708090))
                    LcSets.Add(Color.FromArgb(&HFF5E6780))

                    LcSets.Add(Color.FromArgb(&HFF5D7288))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(&HFFA9A9A9)
                    Me.Colors.ForeColor = Color.FromArgb(&HFFFFFFFF)
                    Me.parent.Font = New Font("Tahoma", 10, FontStyle.Bold)

            End Select

        Catch ex As Exception
            ' Throw without an argument rethrows the original exception with its stack trace
            ' intact, and Finally still runs as it leaves.
            Throw
        Finally

            Me.isBusyApplyingColorStyle = False
            ' Refresh repaints the owner synchronously, so the new colours show right after
            ' ApplyStyle; because it sits in Finally it also runs after a preset fails.
            Me.parent.Refresh()
        End Try
    End Sub


End Class
End Namespace
