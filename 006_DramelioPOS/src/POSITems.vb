' An order item collection built with its parent POS order, which goes straight to the base
' constructor.
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Public Class POSITems
    Inherits Dramelio.Order.OrderItems.CaseItemCollection
    Private parentCase As Dramelio.POS.Tables.POSOrder

    Public Sub New(ByVal prt As Dramelio.POS.Tables.POSOrder)
        MyBase.New(prt)
    End Sub


End Class
