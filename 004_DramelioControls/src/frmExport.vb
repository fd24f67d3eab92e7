''' <summary>
''' Dialog that exports the ListView in MyList, which the caller must set first, to the file named
''' in txtFileName. Browse keeps the current name if the save dialog returns none. OK does nothing
''' on an empty name; otherwise it writes XML, delimited text or an Excel "Sheet1" as the radio
''' buttons choose, then disposes the form.
''' </summary>
Public Class frmExport

    Public MyList As WeltevelListView
    Private Sub btnBrwose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrwose.Click
        SavDig.ShowDialog()
        txtFileName.Text = IIf(SavDig.FileName = "", txtFileName.Text, SavDig.FileName)
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If txtFileName.Text = "" Then Exit Sub
        If RdXML.Checked = True Then
            MyList.SaveToXML(txtFileName.Text, False)
        ElseIf RdDelm.Checked = True Then
            MyList.SaveToDelimatedFile(txtFileName.Text, "", "")
        ElseIf RdExcel.Checked = True Then
            MyList.SaveToExcelSheet(txtFileName.Text, txtFileName.Text, "Sheet1")
        End If
        MsgBox("Done", MsgBoxStyle.Information)
        Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
