' Gives the designer a non-exclusive drop-down of the default paint renderers, building
' RenderCollection.GetDefault once for each converter and offering its renderer objects as the
' standard values.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class RenderConverter
    Inherits StringConverter

    Private m_Renders As RenderCollection

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' False lets the property grid accept typed text that is not in the list.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Private ReadOnly Property Renders() As RenderCollection
        Get
            ' Built on first use and kept for the life of this converter.
            If (Me.m_Renders Is Nothing) Then
                Me.m_Renders = RenderCollection.GetDefault()
            End If
            Return Me.m_Renders
        End Get
    End Property

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim sv As New ArrayList
        Dim rnd As IPaintRender
        For Each rnd In Me.Renders
            sv.Add(rnd.ToString)
        Next
        Return New TypeConverter.StandardValuesCollection(Me.Renders)
    End Function
End Class
