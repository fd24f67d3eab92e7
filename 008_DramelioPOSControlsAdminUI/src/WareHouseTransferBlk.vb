Imports Dramelio.Inventory
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Stock transfer between two warehouses (inventory center, Inventory Transfer). The items of the
''' source warehouse are listed with their stock; clicking one asks the quantity to move, which
''' goes into the transfer as a pair of lines (out of the source, into the target). Transfer saves
''' them all as one InventoryTransfer.
''' </summary>
Public Class WareHouseTransferBlk
    Inherits BaseAdminControl

    Friend WithEvents cboFrom As New ComboBoxSelector
    Friend WithEvents cboTo As New ComboBoxSelector
    Friend WithEvents gvItems As New POSDataGrid
    Friend lstLines As New ListBox
    Friend WithEvents btnTransfer As New POSButton
    Private Transfer As New InventoryTransfer

    Public Sub New()
        Dim tbl As New TableLayoutPanel
        tbl.Dock = DockStyle.Fill
        tbl.ColumnCount = 2
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 60))
        tbl.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 40))
        tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))
        tbl.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
        tbl.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
        For Each cbo As ComboBoxSelector In New ComboBoxSelector() {cboFrom, cboTo}
            cbo.DropDownStyle = ComboBoxStyle.DropDownList
            cbo.Dock = DockStyle.Fill
            cbo.Type = SelectionListType.Warehouses
        Next
        gvItems.Dock = DockStyle.Fill
        gvItems.ReadOnly = True
        gvItems.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        lstLines.Dock = DockStyle.Fill
        btnTransfer.Text = "Transfer"
        btnTransfer.Dock = DockStyle.Fill
        tbl.Controls.Add(cboFrom, 0, 0)
        tbl.Controls.Add(cboTo, 1, 0)
        tbl.Controls.Add(gvItems, 0, 1)
        tbl.Controls.Add(lstLines, 1, 1)
        tbl.Controls.Add(btnTransfer, 1, 2)
        Me.Controls.Add(tbl)
        Me.TitleText = "Inventory Transfer"
    End Sub

    Private Sub cboFrom_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFrom.SelectedValueChanged, Me.HandleCreated
        If Not Me.IsHandleCreated OrElse Not TypeOf cboFrom.SelectedValue Is Integer Then Exit Sub
        Try
            ' Lines picked from another source warehouse are dropped.
            Transfer.Clear()
            lstLines.Items.Clear()
            BaseControl.SetDataSource(gvItems, InventoryAdjEntry.GetInventoryAdjReport(0, cboFrom.SelectedValue), Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvItems_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles gvItems.DataBindingComplete
        ' The warehouse and item ids, and the adjust link of the stock report, are not shown.
        gvItems.Columns(0).Visible = False
        gvItems.Columns(1).Visible = False
        gvItems.Columns(gvItems.Columns.Count - 1).Visible = False
    End Sub

    Private Sub gvItems_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gvItems.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            If CInt(cboFrom.SelectedValue) = CInt(cboTo.SelectedValue) Then
                GAMsgBox.ShowMsgbox("Please select two different warehouses", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim drv As DataRowView = gvItems.Rows(e.RowIndex).DataBoundItem
            Dim frm As New frmNumEntry
            frm.Text = drv("NAME").ToString
            If frm.ShowDialog() <> DialogResult.OK OrElse frm.ResultValue <= 0 Then Exit Sub
            ' Unit 0 lets each line take the item's preferred unit measure.
            Transfer.AddItem(cboFrom.SelectedValue, cboTo.SelectedValue, 0, drv("ID"), frm.ResultValue)
            lstLines.Items.Add(frm.ResultValue & " x " & drv("NAME").ToString & " -> " & cboTo.Text)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnTransfer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTransfer.Click
        Try
            If lstLines.Items.Count = 0 Then Exit Sub
            Transfer.Save()
            Transfer = New InventoryTransfer
            lstLines.Items.Clear()
            BaseControl.SetDataSource(gvItems, InventoryAdjEntry.GetInventoryAdjReport(0, cboFrom.SelectedValue), Nothing)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
