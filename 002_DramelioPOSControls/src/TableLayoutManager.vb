''' <summary>
''' Passes each layout refresh request straight to TableLayout1's own RefreshLayout method.
''' </summary>
Public Class TableLayoutManager

    Public Sub RefreshLayout()
        TableLayout1.RefreshLayout()
    End Sub

End Class
