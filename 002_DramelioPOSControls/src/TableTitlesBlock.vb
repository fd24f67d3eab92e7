' Shows each table type's display name in an editable grid and writes edited names back when the
' block is saved. PreLoad turns the cached TableType-to-name dictionary into a list of name/value
' items and binds it to the grid. DataBindingComplete fills column 1 from each item, CellEndEdit
' copies edits back into the item, and SaveClose parses each item's name back to a TableType and
' stores its value, cancelling the close if anything throws.
Imports Dramelio.POS
Imports Dramelio.POS.UI
Public Class TableTitlesBlock

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        PreLoad()
        dgEnum.VirtualMode = False
    End Sub
    Private Sub PreLoad()
        Dim theNamelist As New Templates.ItemObjects
        ' The dictionary is read from the shared cache, so the grid starts from whatever names are
        ' cached at construction time.
        Dim tblTitles = Dramelio.Common.Caching.CacheStorage.GetItem(Of Generic.Dictionary(Of TableType, String))(Dramelio.Common.Caching.CacheItemStatusType.DictionaryOfTableTypeString)
        For Each row In tblTitles
            theNamelist.Add(New Templates.ItemObject(row.Key.ToString, row.Value))
        Next
        ItemObjectBindingSource.DataSource = theNamelist
        dgEnum.ReadOnly = False
        ' Column 0 holds the enum member name that SaveClose parses back to a TableType, so it
        ' stays read-only while the rest of the grid is editable.
        If dgEnum.Columns(0).ReadOnly = False Then
            dgEnum.Columns(0).ReadOnly = True
        End If
    End Sub

    Private Sub TableTitlesBlock_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose
        Try

            For Each row As DataGridViewRow In dgEnum.Rows
                Dim itmo As Dramelio.Templates.ItemObject = DirectCast(row.DataBoundItem, Dramelio.Templates.ItemObject)
                ' A name that is not a TableType member makes Parse throw, which lands in the
                ' Catch and cancels the save.
                Dim tbType As TableType = CInt([Enum].Parse(GetType(TableType), itmo.theName))
                Tables.Tables.SetTableDisplayName(tbType, itmo.theValue)
            Next
        Catch ex As System.Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub

    Private Sub dgEnum_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgEnum.CellEndEdit
        If e.ColumnIndex = 1 Then
            Dim itmo As Dramelio.Templates.ItemObject = DirectCast(dgEnum.Rows(e.RowIndex).DataBoundItem, Dramelio.Templates.ItemObject)
            ' Keeps the bound item in step with the edited cell, since SaveClose reads theValue
            ' from the item, not from the cell.
            itmo.theValue = dgEnum.Rows(e.RowIndex).Cells(1).Value
        End If
    End Sub

    Private Sub dgEnum_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgEnum.DataBindingComplete
        For Each row As DataGridViewRow In dgEnum.Rows
            Dim itmo As Dramelio.Templates.ItemObject = DirectCast(row.DataBoundItem, Dramelio.Templates.ItemObject)
            ' Copies each item's value into column 1 after every binding pass.
            row.Cells(1).Value = itmo.theValue
        Next
    End Sub
    Dim tblTypes As DataTable

End Class
