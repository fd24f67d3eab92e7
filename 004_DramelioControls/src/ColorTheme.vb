' Holds one set of appearance values: gradient back colours, border colour and style, fore colour
' and which border sides to draw. Two Friend fields hold the gradient stop positions and string
' format that CrTheme writes onto its cached copy. Setting BackColors, BorderColor or ForeColor
' raises ResetCache so an owner can drop its cached copy, while the border style and side flags do
' not raise it. Two ExpandableObjectConverter subclasses let the property grid show such objects
' as expandable nodes with blank text.
Imports System.ComponentModel

''' <summary>
''' ColorTheme
''' </summary>
<TypeConverter(GetType(ColorThemeConverter))> _
Public Class ColorTheme
    Implements ICloneable
    ''' <summary>
    ''' Raised by the BackColors, BorderColor and ForeColor setters. CheckedRenderParameters handles
    ''' it with RaiseResetEvent.
    ''' </summary>
    Public Event ResetCache()


#Region "Constructors"
    ''' <summary>
    ''' To create ColorTheme object
    ''' </summary>
    Public Sub New()

    End Sub
#End Region
    ''' <summary>
    ''' Gradient stop offsets from 0 to 1, one per back colour, written by CrTheme on its cloned
    ''' copy.
    ''' </summary>
    Friend positions() As Single
    Friend stFormat As StringFormat
    Private m_BacColors() As Color

    <DefaultValue("")> _
    Public Property BackColors() As Color()
        Get
            Return Me.m_BacColors
        End Get
        Set(value As Color())
            ' An empty array is stored as Nothing, so a theme has either no back colours or at
            ' least one. ResetCache is raised even when the value is unchanged.
            If value Is Nothing OrElse value.Length = 0 Then
                value = Nothing
            End If
            Me.m_BacColors = value
            RaiseEvent ResetCache()
        End Set
    End Property

    Private m_BorderColor As Color
    <DefaultValue(GetType(Color), "")> _
    Public Property BorderColor() As Color
        Get
            Return Me.m_BorderColor
        End Get
        Set(value As Color)
            Me.m_BorderColor = value
            RaiseEvent ResetCache()
        End Set
    End Property

    Private m_BorderStyle As ButtonBorderStyle = ButtonBorderStyle.Solid
    ''' <summary>
    ''' 3 is the numeric value of ButtonBorderStyle.Solid, the field's initial value.
    ''' </summary>
    <DefaultValue(3)> _
    Public Property BorderStyle() As ButtonBorderStyle
        Get
            Return Me.m_BorderStyle
        End Get
        Set(value As ButtonBorderStyle)
            ' Unlike the colour setters, this setter and the four border-side setters raise no
            ' ResetCache.
            Me.m_BorderStyle = value
        End Set
    End Property

    Private m_ForeColor As Color
    <DefaultValue(GetType(Color), "")> _
    Public Property ForeColor() As Color
        Get
            Return Me.m_ForeColor
        End Get
        Set(value As Color)
            Me.m_ForeColor = value
            RaiseEvent ResetCache()
        End Set
    End Property
    Private m_DrawTopBorder As Boolean = True
    <DefaultValue(True)> _
    Public Property DrawTopBorder() As Boolean
        Get
            Return Me.m_DrawTopBorder
        End Get
        Set(value As Boolean)
            Me.m_DrawTopBorder = value
        End Set
    End Property
    Private m_DrawBottomBorder As Boolean = True
    <DefaultValue(True)> _
    Public Property DrawBottomBorder() As Boolean
        Get
            Return Me.m_DrawBottomBorder
        End Get
        Set(value As Boolean)
            Me.m_DrawBottomBorder = value
        End Set
    End Property
    Private m_DrawRightBorder As Boolean = True
    <DefaultValue(True)> _
    Public Property DrawRightBorder() As Boolean
        Get
            Return Me.m_DrawRightBorder
        End Get
        Set(value As Boolean)
            Me.m_DrawRightBorder = value
        End Set
    End Property
    Private m_DrawLeftBorder As Boolean = True
    <DefaultValue(True)> _
    Public Property DrawLeftBorder() As Boolean
        Get
            Return Me.m_DrawLeftBorder
        End Get
        Set(value As Boolean)
            Me.m_DrawLeftBorder = value
        End Set
    End Property

    ''' <summary>
    ''' Makes a shallow copy: the BackColors array and stFormat are shared with the original, and
    ''' the copy starts with the same ResetCache handlers. Changing an element of the copy's array
    ''' therefore changes the original as well.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

End Class

Friend Class BaseRenderParamtersConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
        ' Returning an empty string makes the grid show no text for the collapsed value. Other
        ' target types go to the base converter.
        If destinationType Is GetType(String) Then
            Return ""
        Else
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End If
    End Function

    Public Overrides Function GetProperties(context As System.ComponentModel.ITypeDescriptorContext, value As Object, attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        If context IsNot Nothing AndAlso TypeOf (context.Instance) Is Button Then
            ' VB array bounds are upper indices, so this array has one slot more than attributes.
            ' With 2 incoming attributes it holds 3, and the marker goes at index 2.
            Dim tempAttributes As Attribute() = New Attribute(attributes.Length) {}
            attributes.CopyTo(tempAttributes, 0)
            tempAttributes(attributes.Length) = New BaseRenderParamtersAttribute()
            attributes = tempAttributes
        End If

        ' TypeDescriptor.GetProperties returns only the properties that match every attribute in
        ' the array, so for a Button instance the added marker further narrows the list.
        Return TypeDescriptor.GetProperties(value, attributes)
    End Function
End Class

Friend Class ColorThemeConverter
    Inherits ExpandableObjectConverter

    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, culture As System.Globalization.CultureInfo, value As Object, destinationType As System.Type) As Object
        If destinationType Is GetType(String) Then
            Return ""
        Else
            Return MyBase.ConvertTo(context, culture, value, destinationType)
        End If
    End Function

    ''' <summary>
    ''' Same as BaseRenderParamtersConverter, but adds ColorThemeAttribute as the marker when the
    ''' edited instance is a Button.
    ''' </summary>
    Public Overrides Function GetProperties(context As System.ComponentModel.ITypeDescriptorContext, value As Object, attributes() As Attribute) As System.ComponentModel.PropertyDescriptorCollection
        If context IsNot Nothing AndAlso TypeOf (context.Instance) Is Button Then
            Dim tempAttributes As Attribute() = New Attribute(attributes.Length) {}
            attributes.CopyTo(tempAttributes, 0)
            tempAttributes(attributes.Length) = New ColorThemeAttribute()
            attributes = tempAttributes
        End If

        Return TypeDescriptor.GetProperties(value, attributes)
    End Function
End Class

''' <summary>
''' A marker with no data, used only as a filter by BaseRenderParamtersConverter.GetProperties.
''' </summary>
Friend NotInheritable Class BaseRenderParamtersAttribute
    Inherits Attribute

End Class

''' <summary>
''' A marker with no data, used only as a filter by ColorThemeConverter.GetProperties.
''' </summary>
Friend NotInheritable Class ColorThemeAttribute
    Inherits Attribute

End Class
