''' <summary>
''' A ListView column collection, bound at construction to the ListView passed in.
''' </summary>
Public Class WeltevelHeaderColumns
    Inherits System.Windows.Forms.ListView.ColumnHeaderCollection

    Public Sub New(ByVal Own As System.Windows.Forms.ListView)
        MyBase.New(Own)
    End Sub
End Class
