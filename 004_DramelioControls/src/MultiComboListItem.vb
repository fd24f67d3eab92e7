''' <summary>
''' Stores up to four column strings on a list view item and shows the first as its text. Sorting
''' compares the first column case-insensitively with StrComp, and puts Nothing before any item.
''' </summary>
Public Class MultiComboListItem
     Inherits ListViewItem
     Implements IComparable

     Public Col1 As String
     Public Col2 As String
     Public Col3 As String
     Public Col4 As String

     Public Sub New(ByVal C1 As String, Optional ByVal C2 As String = "", _
     Optional ByVal C3 As String = "", Optional ByVal C4 As String = "")
          Col1 = C1
          Col2 = C2
          Col3 = C3
          Col4 = C4

          Me.Text = C1
     End Sub

     Private Function IndexCompare(ByVal obj As Object) As Integer _
     Implements IComparable.CompareTo
          If obj Is Nothing Then Return 1
          Dim otherItem As MultiComboListItem = DirectCast(obj, MultiComboListItem)

          Return StrComp(Col1, otherItem.Col1, CompareMethod.Text)
     End Function
End Class
