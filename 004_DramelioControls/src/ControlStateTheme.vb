' Holds the alternate back colors, fore color and gradient settings that a faded control uses in
' one state, such as SelectionFlatApperance's checked colors, and shows them as an expandable
' designer property. Changing any of the three back colors asks the parent to repaint. A BaseFader
' parent refreshes and raises its event; any other parent gets Refresh, with errors ignored. The
' fore color and gradient setters only store their values. Cloning is shallow, so a copy shares
' the same parent.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
<TypeConverterAttribute(GetType(ControlStateThemeConverter))> _
Public Class ControlStateTheme
    Implements ICloneable
    Private m_ForeColor As Color
    Private m_ColorHigh As Color
    Private m_ColorMed As Color
    Private m_ColorLow As Color
    Private m_GradiantType As LinearGradientMode = LinearGradientMode.Vertical
    ''' <summary>
    ''' The defaults TopCenter and Vertical match the DefaultValue strings 2 and 1 below, which are
    ''' the numeric values of those enum members.
    ''' </summary>
    Private m_GradientCenterAlignment As ContentAlignment = ContentAlignment.TopCenter
    Private Parent As IFadedBase
    ''' <summary>
    ''' Compares against a ColorsStyle or another ControlStateTheme; any other type, or Nothing,
    ''' returns False. Only the back colors are compared.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Equality also accepts a ColorsStyle, so a theme can be compared directly with the style
        ' built for painting.
        If TypeOf obj Is ControlStateTheme Then
            Dim other As ControlStateTheme = DirectCast(obj, ControlStateTheme)
            Return other.BackColor = Me.BackColor AndAlso other.BackColorMedium = Me.BackColorMedium AndAlso other.BackColorDark = Me.BackColorDark
        End If
        If Not TypeOf obj Is ColorsStyle Then
            Return False
        End If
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
    <DefaultValue(GetType(ContentAlignment), "2")> _
    Public Property GradientCenterAlignment() As ContentAlignment
        Get
            Return m_GradientCenterAlignment
        End Get
        Set(ByVal value As ContentAlignment)
            m_GradientCenterAlignment = value
        End Set
    End Property
    <DefaultValue(GetType(LinearGradientMode), "1")> _
    Public Property GradiantType() As Drawing2D.LinearGradientMode
        Get
            Return m_GradiantType
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            m_GradiantType = value
        End Set
    End Property
    Public Sub New(ByVal Parent As IFadedBase)
        Me.Parent = Parent

    End Sub
    ''' <summary>
    ''' A Nothing parent falls into the Else branch, where the resulting NullReferenceException is
    ''' caught, so a theme without a parent can still be edited.
    ''' </summary>
    Private Sub Refresh()
        If TypeOf Parent Is BaseFader Then
            DirectCast(Parent, BaseFader).RefreshAndRaiseEvent()
        Else
            Try
                Parent.Refresh()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Defines the forecolor of the label text
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <NotifyParentProperty(True)> _
    <BaseFadedControlAttribute()> _
    <Browsable(True)> _
    Public Property ForeColor() As Color
        Get
            Return m_ForeColor
        End Get
        Set(ByVal value As Color)
            m_ForeColor = value
        End Set
    End Property
    <BaseFadedControlAttribute()> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    <NotifyParentProperty(True)> _
    <DefaultValue(GetType(Color), "")> _
    Public Property BackColorDark() As Color
        Get
            Validate()
            Return m_ColorHigh
        End Get
        Set(ByVal value As Color)
            m_ColorHigh = value
            Refresh()
        End Set
    End Property
    <BaseFadedControlAttribute()> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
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
            Refresh()
        End Set
    End Property
    <BaseFadedControlAttribute()> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
     <NotifyParentProperty(True)> _
    <DefaultValue(GetType(Color), "")> _
    Public Property BackColor() As Color
        Get
            Validate()
            Return m_ColorLow
        End Get
        Set(ByVal value As Color)
            m_ColorLow = value
            Refresh()
        End Set
    End Property

    Private Sub Validate()

    End Sub
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone copies the color and gradient fields together with the Parent reference,
        ' so back-color changes on the clone still repaint the original parent.
        Return MemberwiseClone()
    End Function
End Class
