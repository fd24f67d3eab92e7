' Supports design-time property display for faded controls with two marker attributes and an
' expandable type converter. The converter shows an empty string as the collapsed value text. When
' the edited instance is a Button, it returns only the properties marked with
' BaseFadedControlAttribute.
Imports System.ComponentModel

' <summary>
'  This attribute is used to denote that an extender provider 
'  should provide this property on BaseFadeControls
' </summary>
Friend NotInheritable Class BaseFadedControlAttribute
    Inherits Attribute

    Public Sub New()
        MyBase.New()
    End Sub

 
End Class

Friend NotInheritable Class ApplicableToButtonAttribute
    Inherits Attribute

#Region "Constructors"


    Public Sub New()
        MyBase.New()
    End Sub

#End Region


End Class


Friend Class BaseFadedControlConverter
    Inherits System.ComponentModel.ExpandableObjectConverter


    Public Overrides Function ConvertTo(context As System.ComponentModel.ITypeDescriptorContext, _
                                        culture As System.Globalization.CultureInfo, _
                                        value As Object, destinationType As System.Type) As Object

        ' An empty string makes the property grid show a blank summary beside the expand glyph
        ' instead of the value's ToString text.
        If destinationType Is GetType(String) Then
            Return ""
        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

    Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, _
                                        ByVal value As Object, ByVal attributes() As System.Attribute) _
                                        As System.ComponentModel.PropertyDescriptorCollection


        If ((Not (context) Is Nothing) AndAlso (TypeOf context.Instance Is Button)) Then

            ' VB array bounds give the upper index, so this holds Length plus one slots. With 2
            ' incoming attributes newAttrs has 3, and index 2 receives the marker.
            Dim newAttrs(attributes.Length) As Attribute
            attributes.CopyTo(newAttrs, 0)
            newAttrs((attributes.Length)) = New BaseFadedControlAttribute
            attributes = newAttrs
        End If

        ' GetProperties keeps only properties matching every attribute in the filter, so for a
        ' Button the added marker narrows the list to properties that carry it.
        Return TypeDescriptor.GetProperties(value, attributes)
    End Function

End Class
