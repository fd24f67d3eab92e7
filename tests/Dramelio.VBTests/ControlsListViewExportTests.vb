Imports System.IO
Imports Dramelio.Controls
Imports Xunit

Public Class ControlsListViewExportTests

    <Fact>
    Public Sub RowsAreSavedAsDelimitedTextAndXml()
        OnUiThread(Sub()
                Dim lv As New WeltevelListView
                lv.Columns.Add("Item")
                lv.Columns.Add("Qty")
                lv.Items.Add(New ListViewItem({"Tea", "2"}))
                lv.Items.Add(New ListViewItem({"Cake", "1"}))
                ' Each run gets its own temp folder, which the Finally deletes whatever the
                ' assertions do.
                Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(dir)
                Try
                    ' Cells are separated by ";". The first line holds the column headers, and
                    ' every line ends in CRLF.
                    lv.SaveToDelimatedFile(Path.Combine(dir, "rows.csv"), "", ";")
                    ' The text is read back from rows.txt, so the saved file takes a .txt
                    ' extension in place of the .csv in the given path.
                    Assert.Equal("Item;Qty" & vbCrLf & "Tea;2" & vbCrLf & "Cake;1" & vbCrLf, File.ReadAllText(Path.Combine(dir, "rows.txt")))

                    lv.SaveToXML(Path.Combine(dir, "rows.xml"), False)
                    Dim ds As New DataSet
                    ds.ReadXml(Path.Combine(dir, "rows.xml"))
                    Dim t As DataTable = ds.Tables(0)
                    Assert.Equal(2, t.Rows.Count)
                    ' In the XML, each column is named by its header text followed by its column
                    ' index: "Item0" and "Qty1".
                    Assert.Equal("Cake", t.Rows(1)("Item0"))
                    Assert.Equal("1", t.Rows(1)("Qty1"))
                Finally
                    Directory.Delete(dir, True)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveTableWritesBackTheCellsItRead()
        OnUiThread(Sub()
                Dim dt As New DataTable
                dt.Columns.Add("Code", GetType(Integer)).Unique = True
                dt.Columns.Add("Item", GetType(String))
                dt.Columns.Add("Active", GetType(Boolean))
                dt.Rows.Add(7, "Tea", True)
                Dim lv As New WeltevelListView
                ' ClearThenAdd fills the list from the table. SaveTable then writes the list's
                ' cells back, and the string and Boolean cells must come back unchanged.
                lv.ReadDataTable(dt, WeltevelListView.DataReadingMode.ClearThenAdd)
                lv.SaveTable()
                Assert.Equal("Tea", dt.Rows(0)("Item"))
                Assert.True(CBool(dt.Rows(0)("Active")))
            End Sub)
    End Sub
End Class
