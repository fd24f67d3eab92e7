' Gives the designer a drop-down of container renderers while still accepting typed values; the
' default renderer list is built once for each converter instance and then cached.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace ContainerRenders
Public Class ContainerRenderConverter
    Inherits StringConverter

    Private m_Renders As ContainerRenderCollection

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' False lets the property grid accept text that is not one of the standard values.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    Private ReadOnly Property Renders() As ContainerRenderCollection
        Get
            If (Me.m_Renders Is Nothing) Then
                Me.m_Renders = ContainerRenderCollection.GetDefault()
            End If
            Return Me.m_Renders
        End Get
    End Property

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        Dim sv As New ArrayList
        Dim rnd As IGContainerRender
        For Each rnd In Me.Renders
            sv.Add(rnd.ToString)
        Next
        ' The standard values handed back are the renderer objects from the cached list, not
        ' strings.
        Return New TypeConverter.StandardValuesCollection(Me.Renders)
    End Function
End Class


End Namespace
