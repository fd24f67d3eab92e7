Imports Dramelio.Catalog
Imports Dramelio.POS.Controls.Admin
Imports Xunit

''' <summary>
''' A report defined in the report editor (007), listed and run, against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminReportTests

    Private Shared Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        box.DataBindings("Text").WriteValue()
    End Sub

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < until
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub ADefinedReportIsListedAndRunsWithItsParameter()
        AdminAccountingTests.UseDatabase()
        Dim item As New LineItem With {.Name = "rp" & Guid.NewGuid.ToString("N").Substring(0, 6), .BasePrice = 7, .Type = LineItemType.NonInventoryItem}
        item.Save()
        Dim title As String = "Price of " & item.Name

        Dim ed As New ReportEditor(0)
        Using f As Form = ShowOnForm(ed)
            Type(AdminAccountingTests.Part(Of TextBox)(ed, "PosTextBox1"), title)
            Type(AdminAccountingTests.Part(Of TextBox)(ed, "PosTextBox2"), "Select Name, BasePrice From LineItems Where Name = @ItemName")
            ed.PreformSaveClose(False)

            ' The first run finds the report's parameters; the second runs it with the value given.
            Dim dg = AdminAccountingTests.Part(Of DataGridView)(ed, "dg")
            Raise(AdminAccountingTests.Part(Of Control)(ed, "btnPreview"), "OnClick", EventArgs.Empty)
            WaitFor(Function() dg.DataSource IsNot Nothing)
            DirectCast(AdminAccountingTests.Part(Of DataGridView)(ed, "dgParms").DataSource, DataTable).Rows(0)(1) = item.Name
            Raise(AdminAccountingTests.Part(Of Control)(ed, "btnPreview"), "OnClick", EventArgs.Empty)
            WaitFor(Function() dg.Rows.Count > 0)
            Assert.Equal(7D, CDec(Assert.Single(dg.Rows.Cast(Of DataGridViewRow)).Cells(1).Value))
        End Using

        Dim list As New ReportsList
        Using f As Form = ShowOnForm(list)
            Assert.Single(AdminAccountingTests.Part(Of DataGridView)(list, "PosDataGrid1").Rows.Cast(Of DataGridViewRow).Where(Function(r) DirectCast(r.DataBoundItem, Dramelio.Reports.Report).ReportTitle = title))
        End Using
    End Sub
End Class
