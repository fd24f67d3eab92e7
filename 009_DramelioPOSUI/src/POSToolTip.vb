''' <summary>
''' Recolors a tooltip to match a grid template: setting GaStyle stores the POSDataGrid template
''' type and immediately applies the matching colors through ApplyStyle.
''' </summary>
Public Class POSToolTip
    Inherits ToolTip
    Private m_Style As POSDataGrid.GaDataGridTemplateType
    Public Property GaStyle() As POSDataGrid.GaDataGridTemplateType
        Get
            Return m_Style
        End Get
        Set(ByVal value As POSDataGrid.GaDataGridTemplateType)
            m_Style = value
            ApplyStyle()
        End Set
    End Property
    Private Sub ApplyStyle()
        ' Only Black and White are mapped; any other template value leaves the current colors as
        ' they were.
        Select Case m_Style
            Case POSDataGrid.GaDataGridTemplateType.Black
                Me.BackColor = Color.Maroon
                Me.ForeColor = Color.White
            Case POSDataGrid.GaDataGridTemplateType.White
                Me.BackColor = Color.WhiteSmoke
                Me.ForeColor = Color.Maroon
        End Select

    End Sub
End Class
