''' <summary>
''' ColumnBound records one column's horizontal position, width and page number, and rejects a
''' negative Left or Width and any Page below 1. ColumnBounds is a list of these that stamps each
''' added bound with its current page and tracks the farthest right edge reached on that page.
''' NextPage moves to a new page and restarts that edge at zero, and Clear returns to page 1.
''' Callers must call NextPage before adding the first column of each following page.
''' </summary>
Public Class ColumnBound
    Private _Page As Integer = 1
    Private _Left As Double
    Private _Width As Double

    Public Property Left() As Double
        Get
            Return _Left
        End Get
        Set(ByVal value As Double)
            If value < 0 Then
                Throw New System.ArgumentException("Left must be greater than zero")
            End If
            _Left = value
        End Set
    End Property
    Public Property Width() As Double
        Get
            Return _Width
        End Get
        Set(ByVal value As Double)
            If value < 0 Then
                Throw New System.ArgumentException("Width must be greater than zero")
            End If
            _Width = value
        End Set
    End Property
    Public Property Page() As Integer
        Get
            Return _Page
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then
                Throw New ArgumentOutOfRangeException("Page", "Must be greater than zero")
            End If
            _Page = value
        End Set
    End Property

End Class
''' <summary>
''' The current page and right extent are the only state kept beyond the list items, and Add, Clear
''' and NextPage keep them in step.
''' </summary>
Public Class ColumnBounds
    Inherits System.Collections.Generic.List(Of ColumnBound)

    Private _CurrentPage As Integer = 1
    Private _RightExtents As Integer

    Overloads Sub Add(ByVal ColumnBound As ColumnBound)
        ' The right edge is Left + Width, and it is stored only when it is larger. For example,
        ' Left 100.4 and Width 50.3 give 150.7, which CInt rounds to 151.
        If ColumnBound.Left + ColumnBound.Width > _RightExtents Then
            _RightExtents = CInt(ColumnBound.Left + ColumnBound.Width)
        End If
        ' Any page the caller set on the bound is replaced with the list's current page.
        ColumnBound.Page = Me._CurrentPage
        MyBase.Add(ColumnBound)
    End Sub

    Overloads Sub Clear()
        Me._CurrentPage = 1
        Me._RightExtents = 0
        MyBase.Clear()
    End Sub
    Sub NextPage()
        Me._CurrentPage = Me._CurrentPage + 1
        ' The extent is tracked per page, so a new page starts measuring again from zero.
        Me._RightExtents = 0
    End Sub

    ''' <summary>
    ''' Pages are counted from 1 and only NextPage raises the count, so the current page number is
    ''' also the number of pages used so far.
    ''' </summary>
    Friend ReadOnly Property TotalPages() As Integer
        Get
            Return Me._CurrentPage
        End Get
    End Property

    ReadOnly Property RightExtents() As Integer
        Get
            Return Me._RightExtents
        End Get
    End Property

End Class
