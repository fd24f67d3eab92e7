' Makes ControlStateTheme an expandable designer property with a blank summary. For Button
' instances it adds a ColorStateThemeAttribute to the property filter by copying the caller's
' attributes into an array one element longer, with the marker last.
Imports System.ComponentModel
Imports System.Windows.Forms

Friend Class ControlStateThemeConverter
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

        If Not context Is Nothing AndAlso TypeOf context.Instance _
             Is Button Then
            Dim newAttributes(attributes.Length + 1 - 1) As System.Attribute
            attributes.CopyTo(newAttributes, 0)
            newAttributes(attributes.Length) = New ColorStateThemeAttribute()
            attributes = newAttributes

        End If

        Return TypeDescriptor.GetProperties(value, attributes)

    End Function


End Class

''' <summary>
''' Carries no data; in the shown code it serves only as a filter marker for
''' ControlStateThemeConverter.
''' </summary>
Friend NotInheritable Class ColorStateThemeAttribute
    Inherits Attribute

End Class
