' Gives a designer property grid a drop-down of text box renderers for a string property. The list
' comes from RenderCollection.GetTextBox on first use and is kept for the life of the converter.
Namespace TextBoxRenders
    Public Class TextboxRenderConverter
        Inherits System.ComponentModel.StringConverter

        Private m_Renders As RenderCollection

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' False makes the list a set of suggestions, so the property grid also accepts typed
        ''' values that are not in it.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return False
        End Function

        Private ReadOnly Property Renders() As RenderCollection
            Get
                If m_Renders Is Nothing Then
                    m_Renders = RenderCollection.GetTextBox()
                End If
                Return m_Renders
            End Get
        End Property

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Dim values As New ArrayList()
            For Each r As IPaintRender In Renders
                values.Add(r.ToString())
            Next
            Return New StandardValuesCollection(Renders)
        End Function
    End Class
End Namespace
