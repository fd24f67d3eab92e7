' Describes how text is drawn for a faded control: font, alignment, color, opacity and a drop
' shadow, shown in the designer as an expandable property. When IsBaseStyle is set, TextAlign,
' Font and ForeColor are not stored here; they are read from and written to the parent control, so
' the style mirrors the control's own text settings. Otherwise each value lives in this object.
' The shadow color is either stored or derived from the effective fore color.
Imports System.Drawing
Imports System.ComponentModel
<TypeConverterAttribute(GetType(ControlFontStyleConverter))> _
Public Class ControlFontStyle

    Private m_Font As Font
    Private m_TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private m_ForeColor As Color
    ''' <summary>
    ''' Both opacities are plain integers stored as given. Their defaults of 100 and 70 match the
    ''' DefaultValue attributes on the properties, so the designer does not serialize them while
    ''' they are unchanged.
    ''' </summary>
    Private m_FontOpacity As Integer = 100
    Private m_ShadowForeColor As Color
    Private m_IsShadow As Boolean = True
    Private m_ShadowOpacity As Integer = 70
    Private Parent As IFadedBase
    ''' <summary>
    ''' The field is Friend so the owning code can switch routing after construction; the
    ''' one-argument constructor leaves it False.
    ''' </summary>
    Friend IsBaseStyle As Boolean
    Public Sub New(ByVal Parent As IFadedBase)
        Me.Parent = Parent
    End Sub
    Public Sub New(ByVal Parent As IFadedBase, ByVal IsBaseStyle As Boolean)
        Me.Parent = Parent
        Me.IsBaseStyle = IsBaseStyle
    End Sub
    Private Sub Refresh()

    End Sub
    Private m_AutoShadowColor As Boolean
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <DefaultValue(False)> _
<NotifyParentProperty(True)> _
    <BaseFadedControlAttribute()> _
    <Browsable(True)> _
    Public Property AutoShadowColor() As Boolean
        Get
            Return m_AutoShadowColor
        End Get
        Set(ByVal value As Boolean)
            m_AutoShadowColor = value
            Refresh()
        End Set
    End Property
    <DefaultValue(100)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    Public Property FontOpacity() As Integer
        Get
            Return m_FontOpacity
        End Get
        Set(ByVal value As Integer)
            m_FontOpacity = value
            Refresh()
        End Set
    End Property
    <DefaultValue(70)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    Public Property ShadowOpacity() As Integer
        Get
            Return m_ShadowOpacity
        End Get
        Set(ByVal value As Integer)
            m_ShadowOpacity = value
            Refresh()
        End Set
    End Property
    <DefaultValue(True)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
   <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <Browsable(True)> _
    Public Property IsShadow() As Boolean
        Get
            Return m_IsShadow
        End Get
        Set(ByVal value As Boolean)
            m_IsShadow = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' The string 32 is the numeric value of ContentAlignment.MiddleCenter, which matches the field
    ''' initializer, so the designer treats MiddleCenter as unchanged.
    ''' </summary>
    <DefaultValue(GetType(ContentAlignment), "32")> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
    <Browsable(True)> _
    Public Property TextAlign() As ContentAlignment
        Get
            If IsBaseStyle Then Return Parent.TextAlign
            Return m_TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            ' In base mode the value is pushed to the parent and nothing is written to the local
            ' field. Any exception from that assignment is discarded, leaving the parent's value
            ' as it was.
            If IsBaseStyle Then
                Try
                    Parent.TextAlign = value
                Catch ex As Exception

                End Try
            Else
                m_TextAlign = value
            End If
            Refresh()
        End Set
    End Property

    <DefaultValue(GetType(Font), "")> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
    <Browsable(True)> _
    Public Property Font() As Font
        Get
            ' Font is reached late-bound through Object, so the member is resolved by name on the
            ' parent's runtime type. If that type has no Font member, the getter throws, while the
            ' setter's error is swallowed.
            If IsBaseStyle Then Return CObj(Parent).Font
            Return m_Font
        End Get
        Set(ByVal value As Font)
            If IsBaseStyle Then
                Try
                    CObj(Parent).Font = value
                Catch ex As Exception

                End Try
            Else
                m_Font = value
            End If
            Refresh()
        End Set
    End Property
    <DefaultValue(GetType(Color), "")> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <BaseFadedControlAttribute()> _
<NotifyParentProperty(True)> _
    <Browsable(True)> _
    Public Property ForeColor() As Color
        Get
            If IsBaseStyle Then Return Parent.ForeColor
            Return m_ForeColor
        End Get
        Set(ByVal value As Color)
            If IsBaseStyle Then
                Try
                    Parent.ForeColor = value
                Catch ex As Exception

                End Try
            Else
                m_ForeColor = value
            End If
            Refresh()
        End Set
    End Property
    <DefaultValue(GetType(Color), "")> _
    <EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
    <BaseFadedControlAttribute()> _
    <NotifyParentProperty(True)> _
    <Browsable(True)> _
    Public Property ShadowForeColor() As Color
        Get
            Validate()
            ' With AutoShadowColor on, the shadow color is computed from the ForeColor property on
            ' every read, so in base mode it follows the parent's color. The stored shadow color
            ' is kept but ignored until AutoShadowColor is turned off.
            If m_AutoShadowColor Then
                Return Painter.GetOppositeColor(ForeColor)
            Else
                Return m_ShadowForeColor
            End If
        End Get
        Set(ByVal value As Color)
            m_ShadowForeColor = value
            Refresh()
        End Set
    End Property
    Private Sub Validate()

    End Sub
End Class

''' <summary>
''' Lets the property grid expand a ControlFontStyle into its sub-properties while showing an empty
''' summary text on the collapsed row.
''' </summary>
Friend Class ControlFontStyleConverter
    Inherits ExpandableObjectConverter

    Public Overloads Overrides Function ConvertTo(ByVal context _
      As ITypeDescriptorContext, ByVal culture As _
      System.Globalization.CultureInfo, ByVal value As Object, _
      ByVal destinationType As System.Type) As Object
        If destinationType Is GetType(System.String) Then
            Return ""
        End If
        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function
    Public Overloads Overrides Function GetProperties(ByVal context _
      As System.ComponentModel.ITypeDescriptorContext, ByVal value _
      As Object, ByVal attributes() As System.Attribute) _
      As System.ComponentModel.PropertyDescriptorCollection

        ' When the edited object is a Button, a ColorFontStyleAttribute is appended to the
        ' caller's filter before TypeDescriptor.GetProperties runs. For example, two incoming
        ' attributes produce a three-element array with the marker at index 2. On this path the
        ' incoming array is expected to be non-null.
        If Not context Is Nothing AndAlso TypeOf context.Instance _
          Is System.Windows.Forms.Button Then
            Dim newAttributes(attributes.Length + 1 - 1) As System.Attribute
            attributes.CopyTo(newAttributes, 0)
            newAttributes(attributes.Length) = New ColorFontStyleAttribute()
            attributes = newAttributes

        End If

        Return TypeDescriptor.GetProperties(value, attributes)

    End Function

End Class
''' <summary>
''' A marker attribute with no members, used in the shown code only as a filter value by
''' ControlFontStyleConverter.
''' </summary>
Friend NotInheritable Class ColorFontStyleAttribute
    Inherits Attribute

End Class
