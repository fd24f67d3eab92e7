''' <summary>
''' Typed Add and Remove for LineItem values, each forwarding to the base collection.
''' </summary>
Public Class LineItems
    Inherits Dramelio.Catalog.ItemsCollection

    Public Sub Add(ByVal LItem As LineItem)

        MyBase.Add(LItem)
    End Sub

    Public Sub Remove(ByVal Litem As LineItem)

        MyBase.Remove(Litem)
    End Sub

End Class
