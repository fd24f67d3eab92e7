''' <summary>
''' Collects column bounds page by page: Add stamps each bound with the current page and extends the
''' running right edge, NextPage moves to a new page and resets that edge, and Clear goes back to
''' page one.
''' </summary>
Public Class PAColumnBounds
    Inherits System.Collections.ArrayList

    Private _CurrentPage As Integer = 1
    Private _RightExtents As Integer

    Public Shadows Function Add(ByVal ColumnBound As PAColumnBound) As Integer
        If (ColumnBound.Left + ColumnBound.Width) > _RightExtents Then
            ' The sum is rounded to an integer, so 10.4 + 5.3 is stored as 16.
            _RightExtents = CInt(ColumnBound.Left + ColumnBound.Width)
        End If
        ColumnBound.Page = Me._CurrentPage
        Return MyBase.Add(ColumnBound)
    End Function

    Public Shadows Sub Clear()
        _CurrentPage = 1
        _RightExtents = 0
        MyBase.Clear()
    End Sub

    Public Sub NextPage()
        _CurrentPage += 1
        _RightExtents = 0
    End Sub

    Friend ReadOnly Property TotalPages() As Integer
        Get
            Return Me._CurrentPage
        End Get
    End Property

    Public ReadOnly Property RightExtents() As Integer
        Get
            Return Me._RightExtents
        End Get
    End Property

End Class
