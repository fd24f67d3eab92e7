' Orders two ListViewItems by the text of one sub-item column, read as text, as a number or as a
' date. It implements IComparer so it can serve as a list view's item sorter. Each kind computes
' the ascending result, and the descending setting negates it.
Imports Microsoft.VisualBasic
Imports System.Collections
Friend Class WeltevelSorter
    Implements IComparer
    Private col As Integer
    Private Tp As Type
    Private Asc As Boolean = True
    Enum Type
        Text = 0
        Numbers = 1
        stDate = 2
    End Enum
    Sub New()
        col = 0
    End Sub
    Sub New(ByVal column As Integer, ByVal T As Type, Optional ByVal ASCENDING As Boolean = True)
        Tp = T
        col = column
        Asc = ASCENDING
    End Sub
    Public Function Compare( _
      ByVal x As Object, ByVal y As Object) As Integer _
      Implements IComparer.Compare
        ' If a cast or sub-item lookup throws, the assignment to C is skipped and C stays 0, so
        ' those two items compare as equal.
        On Error Resume Next
        Dim C As Integer = 0


        If Tp = Type.Text Then
            If Asc = True Then
                C = String.Compare(CType(x, Windows.Forms.ListViewItem).SubItems(col).Text, CType(y, Windows.Forms.ListViewItem).SubItems(col).Text)
            Else
                C = String.Compare(CType(x, Windows.Forms.ListViewItem).SubItems(col).Text, CType(y, Windows.Forms.ListViewItem).SubItems(col).Text)
                ' Descending flips the sign: "a" against "b" gives -1 ascending and 1 here,
                ' putting "b" first.
                If C <> 0 Then C *= -1
            End If
            Return C
        ElseIf Tp = Type.Numbers Then
            If Asc = True Then
                ' Val reads only the leading number, so "12kg" gives 12 and "abc" gives 0. Unlike
                ' text order, "9" sorts before "10".
                C = CDec(Val(CType(x, Windows.Forms.ListViewItem).SubItems(col).Text)).CompareTo(CDec(Val(CType(y, Windows.Forms.ListViewItem).SubItems(col).Text)))
            Else
                C = CDec(Val(CType(x, Windows.Forms.ListViewItem).SubItems(col).Text)).CompareTo(CDec(Val(CType(y, Windows.Forms.ListViewItem).SubItems(col).Text)))
                If C <> 0 Then C *= -1
            End If
            Return C
        ElseIf Tp = Type.stDate Then
            If Asc = True Then
                C = DateOf(x).CompareTo(DateOf(y))
            Else
                C = DateOf(x).CompareTo(DateOf(y))
                If C <> 0 Then C *= -1
            End If
            Return C
        Else
            ' Nothing as an Integer is 0, so any other Tp value treats every pair as equal.
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Reads sub-item col as a date; a missing, blank or invalid cell counts as Date.MinValue.
    ''' </summary>
    Private Function DateOf(ByVal o As Object) As Date
        Dim it As Windows.Forms.ListViewItem = CType(o, Windows.Forms.ListViewItem)
        If col < it.SubItems.Count AndAlso IsDate(it.SubItems(col).Text) Then Return CDate(it.SubItems(col).Text)
        Return Date.MinValue
    End Function
End Class
