''' <summary>
''' Holds one column's horizontal position, width and page number, and each setter checks its value
''' before storing it.
''' </summary>
Public Class PAColumnBound

    ''' <summary>
    ''' Starts on page one, but PAColumnBounds.Add overwrites it with that collection's current
    ''' page.
    ''' </summary>
    Private _Page As Integer = 1
    Private _Left As Double
    Private _Width As Double

    Public Property Left() As Double
        Get
            Return _Left
        End Get
        Set(ByVal Value As Double)
            ' Only negative values throw, so a left edge of zero is accepted.
            If Value < 0 Then
                Throw New ArgumentException("Left must be greater than zero")
            End If
            _Left = Value
        End Set
    End Property

    Public Property Width() As Double
        Get
            Return _Width
        End Get
        Set(ByVal Value As Double)
            If Value < 0 Then
                Throw New ArgumentException("Width must be greater than zero")
            End If
            _Width = Value
        End Set
    End Property

    Public Property Page() As Integer
        Get
            Return Me._Page
        End Get
        Set(ByVal Value As Integer)
            ' Pages are numbered from one, so zero and negative values throw.
            If Value < 1 Then
                Throw New ArgumentOutOfRangeException("Page", "Must be greater than zero")
            End If
            _Page = Value
        End Set
    End Property
End Class
