' Holds a three-stop back-color set, a fore color, a gradient direction and a gradient center, and
' is passed by value to painting code. SelectionFlatApperance builds one for each paint from
' either its normal colors or its checked colors. Both constructors set the gradient direction to
' Vertical. A default-initialized instance keeps LinearGradientMode value 0, which is Horizontal,
' and empty colors. Because equality looks only at the back colors, two styles that differ only in
' fore color or gradient compare as equal.
Imports System.ComponentModel
Imports System.Drawing
<TypeConverter(GetType(BaseFadedControlConverter))> _
Public Structure ColorsStyle
    ''' <summary>
    ''' Any other type, or Nothing, returns False. Only the three back colors are compared. Fore
    ''' color, gradient type and center alignment are ignored.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        If Not TypeOf obj Is ColorsStyle Then Return False
        Dim cs As ColorsStyle = DirectCast(obj, ColorsStyle)
        If cs.BackColor <> Me.BackColor Then
            Return False
        End If
        If cs.BackColorMedium <> Me.BackColorMedium Then
            Return False
        End If
        If cs.BackColorDark <> Me.BackColorDark Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Because this is a structure, setting GradientCenterAlignment or GradiantType on a copy
    ''' returned from another property changes only that copy, not the stored original.
    ''' </summary>
    Private m_GradientCenterAlignment As ContentAlignment
    Public Property GradientCenterAlignment() As ContentAlignment
        Get
            Return m_GradientCenterAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            m_GradientCenterAlignment = value
        End Set
    End Property

    Private m_GradiantType As Drawing2D.LinearGradientMode
    Public Property GradiantType() As Drawing2D.LinearGradientMode
        Get
            Return m_GradiantType
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            m_GradiantType = value
        End Set
    End Property

    Private m_ForeColor As Color
    ''' <summary>
    ''' This property is read-only, so only the four-argument constructor sets it; the
    ''' three-argument constructor leaves it as Color.Empty.
    ''' </summary>
    Public ReadOnly Property ForeColor() As Color
        Get
            Return m_ForeColor
        End Get
    End Property

    ''' <summary>
    ''' The arguments map high to BackColorDark, medium to BackColorMedium and low to BackColor; for
    ''' example, New ColorsStyle(Red, Green, Blue) gives BackColorDark Red, BackColorMedium Green
    ''' and BackColor Blue.
    ''' </summary>
    Public Sub New(ByVal CHigh As Color, ByVal CMedium As Color, ByVal CLow As Color)
        m_ColorHigh = CHigh
        m_ColorMed = CMedium
        m_ColorLow = CLow
        m_GradiantType = Drawing2D.LinearGradientMode.Vertical
    End Sub
    Public Sub New(ByVal CHigh As Color, ByVal CMedium As Color, ByVal CLow As Color, ByVal FColor As Color)
        m_ColorHigh = CHigh
        m_ColorMed = CMedium
        m_ColorLow = CLow
        m_ForeColor = FColor
        m_GradiantType = Drawing2D.LinearGradientMode.Vertical
    End Sub
    ''' <summary>
    ''' This field backs BackColorDark and is filled from the CHigh constructor argument.
    ''' </summary>
    Private m_ColorHigh As Color
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    <NotifyParentProperty(True)> _
    <BaseFadedControl()> _
    <DefaultValue(GetType(Color), "")> _
    Public Property BackColorDark() As Color
        Get
            Validate()
            Return m_ColorHigh
        End Get
        Set(ByVal value As Color)
            m_ColorHigh = value
        End Set
    End Property
    Private m_ColorMed As Color
    <BaseFadedControl()> _
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    <NotifyParentProperty(True)> _
    <DefaultValue(GetType(Color), "")> _
    Public Property BackColorMedium() As Color
        Get
            Validate()
            Return m_ColorMed
        End Get
        Set(ByVal value As Color)
            m_ColorMed = value
        End Set
    End Property
    ''' <summary>
    ''' This field backs BackColor and is filled from the CLow constructor argument.
    ''' </summary>
    Private m_ColorLow As Color
    <BaseFadedControl()> _
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Always)> _
    <DefaultValue(GetType(Color), "")> _
    <Browsable(True)> _
    <NotifyParentProperty(True)> _
    Public Property BackColor() As Color
        Get
            Validate()
            Return m_ColorLow
        End Get
        Set(ByVal value As Color)

            m_ColorLow = value

        End Set
    End Property
    Private Sub Validate()
        Dim c1 As Color = m_ColorHigh
        Dim c2 As Color = m_ColorMed
        Dim c3 As Color = m_ColorLow
    End Sub

End Structure
