' Holds text appearance settings (opacity, shadow color and, in the watermark variant, font, fore
' color and alignment) as nested objects for a designer property grid, each class displayed
' through ColorThemeConverter. Every property follows one pattern: a private backing field with an
' initial value, a DefaultValue attribute that repeats that initial value, and a setter that
' stores the new value and then calls Refresh. NotifyParentProperty makes the property grid
' refresh the owning property when one of these nested values changes.
Imports System.ComponentModel

''' <summary>
''' Shadow-focused text settings. Only this class has AutoShadowColor, and its shadow opacity starts
''' at 40 where WmTextTheme's starts at 70.
''' </summary>
<TypeConverter(GetType(ColorThemeConverter))> Public Class TextTheme
    Private m_Font As Font
    Private m_TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private m_ForeColor As Color
    Private m_FontOpacity As Integer = 100
    Private m_ShadowForeColor As Color
    Private m_ShadowOpacity As Integer = 40
    Private m_AutoShadowColor As Boolean = True

#Region "Colors Properties"

    Public Event ResetCache()

    ''' <summary>
    ''' Each setter in this class calls Refresh right after storing its field, so any work placed
    ''' here runs on every property change.
    ''' </summary>
    Private Sub Refresh()
    End Sub

    ''' <summary>
    ''' Each DefaultValue in this file repeats the initializer of its backing field, here True for
    ''' m_AutoShadowColor. The designer compares against it to decide whether the value shows as
    ''' changed and whether it is written out, so change the two together.
    ''' </summary>
    <NotifyParentProperty(True), DefaultValue(True)> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property AutoShadowColor() As Boolean
        Get
            Return m_AutoShadowColor
        End Get
        Set(ByVal value As Boolean)
            m_AutoShadowColor = value
            Refresh()
        End Set
    End Property


    <NotifyParentProperty(True), DefaultValue(100)> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property FontOpacity() As Integer
        Get
            Return m_FontOpacity
        End Get
        Set(ByVal value As Integer)
            ' Any integer is stored as given; no range check is made here.
            m_FontOpacity = value
            Refresh()
        End Set
    End Property
    <NotifyParentProperty(True), DefaultValue(40)> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property ShadowOpacity() As Integer
        Get
            Return m_ShadowOpacity
        End Get
        Set(ByVal value As Integer)
            m_ShadowOpacity = value
            Refresh()
        End Set
    End Property

    ''' <summary>Gets or sets the shadow fore color.</summary>
    ''' <value>The shadow fore color.</value>
    <NotifyParentProperty(True), DefaultValue(GetType(Color), "")> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property ShadowForeColor() As Color
        Get
            Return m_ShadowForeColor
        End Get
        Set(ByVal Value As Color)
            m_ShadowForeColor = Value
            Refresh()
        End Set
    End Property


#End Region

End Class

''' <summary>
''' The watermark variant has both opacities and the shadow color, and also exposes Font, ForeColor
''' and TextAlign. Its shadow opacity starts at 70.
''' </summary>
<TypeConverter(GetType(ColorThemeConverter))> Public Class WmTextTheme
    Private m_Font As Font
    Private m_TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private m_ForeColor As Color
    Private m_FontOpacity As Integer = 100
    Private m_ShadowForeColor As Color
    Private m_ShadowOpacity As Integer = 70


#Region "Colors Properties"

    Public Event ResetCache()

    Private Sub Refresh()
    End Sub


    <NotifyParentProperty(True), DefaultValue(100)> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property FontOpacity() As Integer
        Get
            Return m_FontOpacity
        End Get
        Set(ByVal value As Integer)
            m_FontOpacity = value
            Refresh()
        End Set
    End Property
    <NotifyParentProperty(True), DefaultValue(70)> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property ShadowOpacity() As Integer
        Get
            Return m_ShadowOpacity
        End Get
        Set(ByVal value As Integer)
            m_ShadowOpacity = value
            Refresh()
        End Set
    End Property

    ''' <summary>Gets or sets the font.</summary>
    ''' <value>The font.</value>
    <NotifyParentProperty(True), DefaultValue(GetType(Font), "")> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property Font() As Font
        Get
            Return m_Font
        End Get
        Set(ByVal Value As Font)
            m_Font = Value
            Refresh()
        End Set
    End Property

    ''' <summary>Gets or sets the fore color.</summary>
    ''' <value>The fore color.</value>
    <NotifyParentProperty(True), DefaultValue(GetType(Color), "")> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property ForeColor() As Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal Value As Color)
            m_ForeColor = Value
            Refresh()
        End Set
    End Property

    ''' <summary>Gets or sets the shadow fore color.</summary>
    ''' <value>The shadow fore color.</value>
    <NotifyParentProperty(True), DefaultValue(GetType(Color), "")> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property ShadowForeColor() As Color
        Get
            Return m_ShadowForeColor
        End Get
        Set(ByVal Value As Color)
            m_ShadowForeColor = Value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' This default string is converted to a ContentAlignment through its type converter and must
    ''' stay in step with the m_TextAlign initializer MiddleCenter, or the initial value is treated
    ''' as changed.
    ''' </summary>
    <NotifyParentProperty(True), DefaultValue(GetType(ContentAlignment), "32")> _
    <BaseFadedControl()> _
    <EditorBrowsable(EditorBrowsableState.Always)> _
    <Browsable(True)> Public Property TextAlign() As ContentAlignment
        Get
            Return m_TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            m_TextAlign = value
            Refresh()
        End Set
    End Property


#End Region

End Class
