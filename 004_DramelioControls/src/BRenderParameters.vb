Imports System.ComponentModel

''' <summary>
''' Base of the render parameter classes (DefaultRenderParameters, CheckedRenderParameters,
''' ContainerParameters): the settings every renderer reads, the cached theme of the current state
''' (m_CrTheme, cleared by RaiseResetEvent) and the preset ColorStyle that ApplyStyle expands.
''' </summary>
<TypeConverter(GetType(BaseRenderParamtersConverter))> _
Public MustInherit Class BRenderParameters

    ''' <summary>
    ''' The control that RaiseResetEvent repaints and TextAlign reads. It may be Nothing, and then a
    ''' reset only clears the cached theme.
    ''' </summary>
    Protected parent As Control
    ''' <summary>
    ''' Cache of Colors for the current settings. CrTheme fills it on first read and RaiseResetEvent
    ''' empties it, so each setter below that calls RaiseResetEvent makes the next read build the
    ''' theme again.
    ''' </summary>
    Protected m_CrTheme As ColorTheme
    Protected m_MouseHoverColors As ColorTheme
    ''' <summary>
    ''' Setting MStatus only stores the value. Unlike most setters here, it neither clears the
    ''' cached theme nor repaints the parent.
    ''' </summary>
    Private m_MStatus As MouseStatusType
    Private m_ColorStyle As FadedColorStyle
    Private m_BorderWidth As Single = 1
    Private m_Orientation As Orientation = Orientation.Horizontal
    Private m_UseMouseDownEffect As Boolean
    Private m_GradiantType As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
    Private m_UseCompatibletextRendering As Boolean
    Private m_UseMnemonic As Boolean = True
    Private m_TextTheme As TextTheme
    Private m_WaterMarkTheme As WmTextTheme
    Private m_ImageBackColor As Color

    Protected Sub New(Parent As Control)
        Me.parent = Parent
    End Sub

    ''' <summary>
    ''' Clears the cached theme, so the next read of CrTheme builds it again, and repaints the
    ''' parent.
    ''' </summary>
    Public Sub RaiseResetEvent()
        ' The cache is emptied before the repaint is requested, so the paint that follows reads a
        ' theme built from the new settings.
        m_CrTheme = Nothing
        If parent IsNot Nothing Then parent.Invalidate()
    End Sub

    Protected Friend Overridable Property MStatus() As MouseStatusType
        Get
            Return m_MStatus
        End Get
        Set(value As MouseStatusType)
            m_MStatus = value
        End Set
    End Property

    Protected Friend Overridable ReadOnly Property CrTheme() As ColorTheme
        Get
            ' Built at most once between resets. If Colors returns Nothing, each read calls Colors
            ' again.
            If m_CrTheme Is Nothing Then m_CrTheme = Colors
            Return m_CrTheme
        End Get
    End Property

    Public MustOverride ReadOnly Property Colors() As ColorTheme

    ''' <summary>
    ''' No presets here. ColorStyle calls this before the reset, so a subclass's expanded colours
    ''' are already in place when the theme is rebuilt.
    ''' </summary>
    Protected Overridable Sub ApplyStyle()
    End Sub

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property ColorStyle() As FadedColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(value As FadedColorStyle)
            ' Order matters: the style is stored, then ApplyStyle expands it, and only then is the
            ' cache cleared and the parent repainted.
            m_ColorStyle = value
            ApplyStyle()
            RaiseResetEvent()
        End Set
    End Property

    <Description("Fade Appeance Settings"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public ReadOnly Property MouseHoverColors() As ColorTheme
        Get
            ' Created on first read and wired once, so a change reported by the hover theme
            ' through ResetCache also clears this object's cached theme. Because the property is
            ' read-only with Content serialization, the designer writes its inner settings instead
            ' of replacing the object.
            If m_MouseHoverColors Is Nothing Then
                m_MouseHoverColors = New ColorTheme()
                AddHandler m_MouseHoverColors.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_MouseHoverColors
        End Get
    End Property

    ''' <summary>
    ''' The text alignment of the parent control, used for the cached string format.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property TextAlign() As ContentAlignment
        Get
            ' Only an IGControl parent supplies its alignment. Any other parent, or no parent,
            ' gives MiddleCenter.
            If TypeOf parent Is IGControl Then Return DirectCast(parent, IGControl).TextAlign
            Return ContentAlignment.MiddleCenter
        End Get
    End Property

    <DefaultValue(1.0F)> _
    Public Property BorderWidth() As Single
        Get
            Return m_BorderWidth
        End Get
        Set(value As Single)
            ' Stored as given, with no range check.
            m_BorderWidth = value
            RaiseResetEvent()
        End Set
    End Property

    ''' <summary>
    ''' "0" is Orientation.Horizontal, which matches the field's initial value.
    ''' </summary>
    <DefaultValue(GetType(Orientation), "0")> _
    Public Property Orientation() As Orientation
        Get
            Return m_Orientation
        End Get
        Set(value As Orientation)
            m_Orientation = value
            RaiseResetEvent()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UseMouseDownEffect() As Boolean
        Get
            Return m_UseMouseDownEffect
        End Get
        Set(value As Boolean)
            ' Only stored: unlike the other setters, this one neither clears the cached theme nor
            ' repaints.
            m_UseMouseDownEffect = value
        End Set
    End Property

    ''' <summary>
    ''' "1" is LinearGradientMode.Vertical, which matches the field's initial value, so the designer
    ''' writes it only when it is changed.
    ''' </summary>
    <DefaultValue(GetType(Drawing2D.LinearGradientMode), "1")> _
    Public Property GradiantType() As Drawing2D.LinearGradientMode
        Get
            Return m_GradiantType
        End Get
        Set(value As Drawing2D.LinearGradientMode)
            m_GradiantType = value
            RaiseResetEvent()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UseCompatibletextRendering() As Boolean
        Get
            Return m_UseCompatibletextRendering
        End Get
        Set(value As Boolean)
            m_UseCompatibletextRendering = value
            RaiseResetEvent()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property UseMnemonic() As Boolean
        Get
            Return m_UseMnemonic
        End Get
        Set(value As Boolean)
            m_UseMnemonic = value
            RaiseResetEvent()
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public ReadOnly Property TextTheme() As TextTheme
        Get
            ' Same lazy creation and ResetCache wiring as MouseHoverColors, so a text theme change
            ' also clears the cached colours.
            If m_TextTheme Is Nothing Then
                m_TextTheme = New TextTheme()
                AddHandler m_TextTheme.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_TextTheme
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public ReadOnly Property WaterMarkTheme() As WmTextTheme
        Get
            ' Same lazy creation and ResetCache wiring for the watermark theme.
            If m_WaterMarkTheme Is Nothing Then
                m_WaterMarkTheme = New WmTextTheme()
                AddHandler m_WaterMarkTheme.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_WaterMarkTheme
        End Get
    End Property

    ''' <summary>
    ''' An empty string converts to Color.Empty, which is also the field's initial value.
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property ImageBackColor() As Color
        Get
            Return m_ImageBackColor
        End Get
        Set(value As Color)
            m_ImageBackColor = value
            RaiseResetEvent()
        End Set
    End Property

    ''' <summary>
    ''' Set by the containers whose background the renderer paints.
    ''' </summary>
    <Browsable(False)> _
    Public Property FirePaintBackgroundEvent As Boolean
End Class
