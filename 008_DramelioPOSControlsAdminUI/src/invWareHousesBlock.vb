' A user control that lists warehouses in a grid filling its parent, with the address in the
' second-to-last column and a clickable info text in the last. Clicking that info cell opens
' WareHouseEditBlk for the row's warehouse, and the add button opens it empty. An OK result from
' either reloads the grid through RefreshReports. The constructor loads no data, so RefreshReports
' must be called to fill the grid.
Option Strict Off
Option Explicit On
Imports Dramelio
Imports Dramelio.Inventory
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Controls.Helper
Imports Dramelio.POS.Controls
Public Class invWareHousesBlock
    Private Sub gvWarehouses_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvWarehouses.CellClick
        Try
            ' Header clicks report row index -1 and are ignored.
            If e.RowIndex < 0 Then Exit Sub
            Select Case e.ColumnIndex
                ' Columns are matched by position from the end, so adding columns after these
                ' shifts both handlers.
                Case Me.gvWarehouses.ColumnCount - 1
                    Dim wh As Warehouse = Me.gvWarehouses.Rows(e.RowIndex).DataBoundItem
                    If wh Is Nothing = False Then
                        Dim f As New WareHouseEditBlk(wh.WareHouseID)
                        ' Only an OK result reloads the grid, so cancelling leaves it as it was.
                        If f.ShowKeyBoardForm() = Windows.Forms.DialogResult.OK Then
                            RefreshReports()
                        End If
                    End If
            End Select
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvWarehouses_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gvWarehouses.CellValueNeeded
        Select Case e.ColumnIndex
            Case Me.gvWarehouses.ColumnCount - 1

                e.Value = "Click here for more info"
            Case Me.gvWarehouses.ColumnCount - 2
                Dim wh As Warehouse = Me.gvWarehouses.Rows(e.RowIndex).DataBoundItem
                ' The address is read from the bound warehouse each time the cell needs a value.
                e.Value = wh.Infos.FullAddress
        End Select
    End Sub

  
    Sub RefreshReports()
        Try
            BaseControl.SetDataSource(gvWarehouses, Warehouses.GetWarehouses(), WareHousesBindingSource)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()
    
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        gvWarehouses.SetDefaultTemplate()
        Me.Dock = DockStyle.Fill
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Try
            ' With no ID, the editor is used to add a new warehouse.
            Dim f As New WareHouseEditBlk
            If f.ShowKeyBoardForm() = Windows.Forms.DialogResult.OK Then
                RefreshReports()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
