' IFadedBase
' - Painting properties and methods

Public Interface IFadedBase
    Inherits ICloneable

    ''' <summary>
    ''' Typed as Object, so callers must cast it to the concrete control before using control
    ''' members.
    ''' </summary>
    ReadOnly Property Control() As Object
    ''' <summary>
    ''' Only a getter is declared for MouseDownColors and MouseHoverColors, so those theme objects
    ''' cannot be swapped through this interface.
    ''' </summary>
    ReadOnly Property MouseDownColors() As ControlStateTheme
    Property BorderWidth() As Integer
    Property BorderColor() As Color
    Property BorderMouseOverColor() As Color
    Property BackColor() As Color
    Property FillColor() As Color
    Property BackColorMedium() As Color
    Property BackColorDark() As Color
    Property GradiantType() As System.Drawing.Drawing2D.LinearGradientMode
    Property GradientCenterAlignment() As ContentAlignment
    ReadOnly Property MouseHoverColors() As ControlStateTheme
    ReadOnly Property TextStyle() As ControlFontStyle
    Property UsePathPainting() As Boolean
    Property ForeColor() As Color
    Property IsFaded() As Boolean
    Property TextImageRelation() As TextImageRelation
    Property TextAlign() As ContentAlignment
    Property ColorStyle() As FadedColorStyle
    Property IsHorisontal() As Boolean
    Property ShapeType() As ControlShapeType
    Property RoundSize() As Integer
    Property CornerSize() As Integer
    Property IsRounded() As Boolean
    ReadOnly Property Image() As Image

    Sub ApplyStyle()
    Sub Refresh()
    ''' <summary>
    ''' Paint and PaintBackGround receive the mouse state as a MouseStatusType (Hover, Down or Up),
    ''' so the implementer draws for the state passed in rather than tracking it itself.
    ''' </summary>
    Sub Paint(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
    Sub PaintBackGround(ByVal pevent As FadePaintEventArgs, ByVal MStatus As MouseStatusType)
    Sub DrawBorder(ByVal e As FadePaintEventArgs)
    Function GetParentBackColor() As Color

    Event ColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
End Interface

''' <summary>
''' Adds a checked state and the colors used while checked to the common faded painting contract.
''' </summary>
Public Interface IFadedSelectBase
    Inherits IFadedBase
    ReadOnly Property CheckedColors() As ControlStateTheme
    Property Checked() As Boolean
End Interface

''' <summary>
''' Adds watermark text, its font style and image settings to the common faded painting contract.
''' </summary>
Public Interface IFadedWaterMarkBase
    Inherits IFadedBase
    ReadOnly Property WaterMarkFontStyle() As ControlFontStyle
    Property WaterMarkText() As String
    Property ImageBackColor() As Color
    Property IsImageShadow() As Boolean
    Property IsImageFaded() As Boolean
End Interface

Public Interface IFadeControl
    Inherits ICloneable

    ''' <summary>
    ''' IFadeControl does not inherit IFadedBase, so the two ColorsChanged declarations are separate
    ''' members. A type implementing both interfaces must cover each in its Implements clause.
    ''' </summary>
    Event ColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#Region "Base Control properties"
    Property BackColor() As Color
    Property Text() As String
    Property TextAlign() As ContentAlignment
    Property Image() As Image
    Property Padding() As Padding
    Property ImageAlign() As ContentAlignment
    Property TextImageRelation() As TextImageRelation
    Property Size() As Size
    Property Font() As Font
    Property ForeColor() As Color
    Property Parent() As Control
    Property MinimumSize() As Size

#End Region

    ''' <summary>
    ''' CopyFrom takes the concrete BaseFadeLabel type, not an interface, so copying needs that
    ''' class or one derived from it.
    ''' </summary>
    Sub CopyFrom(ByVal Control As BaseFadeLabel)
    ReadOnly Property FadeApperance() As FadedApperance

End Interface

Public Interface IFadeSelectorControl
    Inherits IFadeControl
    Property Checked As Boolean
    Property Appearance As Appearance
    ''' <summary>
    ''' Shadows hides the inherited FadeApperance rather than replacing it. Implementers provide
    ''' both, and the member reached depends on whether the reference is typed IFadeControl or
    ''' IFadeSelectorControl.
    ''' </summary>
    Shadows ReadOnly Property FadeApperance() As SelectionFlatApperance
End Interface

Public Interface IGControl

    Property TextAlign() As ContentAlignment
    Property TextImageRelation() As TextImageRelation
    Property Image() As Image
    Property ImageAlign() As ContentAlignment

    Property WaterMarkText() As String
    Property AutoSize() As Boolean
    Property UseCompatibletextRendering() As Boolean

    Sub InvPaintBack(ByVal c As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub InvPaint(ByVal c As Control, ByVal e As System.Windows.Forms.PaintEventArgs)

    Property Focusable() As Boolean
    ReadOnly Property Parameters() As DefaultRenderParameters
End Interface

''' <summary>
''' The check and radio counterpart of IGControl: the same members, with the checked/unchecked
''' render parameters in place of the normal ones.
''' </summary>
Public Interface IGCheckControl
    Inherits IGControl
    ''' <summary>
    ''' As with FadeApperance, both Parameters members must be implemented, and which one a caller
    ''' gets depends on the reference type.
    ''' </summary>
    Shadows ReadOnly Property Parameters() As CheckedRenderParameters
End Interface
