' Shows active unit measures in a grid and opens an editor dialog for the clicked row's measure or
' for a new one; the grid reloads only when the dialog returns OK, and any exception is shown in a
' message box rather than propagated.
Imports Dramelio.Inventory
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class invUnitMeasures

    Public Sub RefreshReports()
        Try
            ' Replaces the whole data source with a fresh fetch, so changes saved in the dialog
            ' appear.
            UmBindingSource.DataSource = UnitMeasures.GetActiveMeaserUnits
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosDataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PosDataGrid1.CellClick
        ' Header clicks report row index -1, which Rows() would reject.
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim d As UnitMeasure = CType(PosDataGrid1.Rows(e.RowIndex).DataBoundItem, UnitMeasure)
            If Not d Is Nothing Then
                Dim mainform As New Dramelio.POS.Controls.UnitMeasureBLK(d.MeasureID)
                If mainform.ShowKeyBoardForm() = Windows.Forms.DialogResult.OK Then
                    RefreshReports()
                End If
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Try
            ' Built without a MeasureID, unlike the row-click case, so the dialog creates rather
            ' than edits.
            Dim mainform As New Dramelio.POS.Controls.UnitMeasureBLK
            If mainform.ShowKeyBoardForm() = Windows.Forms.DialogResult.OK Then
                RefreshReports()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

End Class
