' Shows one vendor bill: a grid of its items, header labels for balance, dates, warehouse and
' vendor, and an expenses block. Assigning CrBill binds the bill's items to the grid through
' BillItemsBindingSource and then calls RefreshInfo to fill the labels. Clicking the vendor or
' warehouse label opens a SelectorBLK list in admin mode and writes the chosen ID back onto the
' bill. Grid data errors are reported through the shared message box.
Imports Dramelio.Inventory
Imports Dramelio.POS.Controls
Public Class VendorBillItemsBlk
    Private m_Items As BillItems
    Public Event ModeChanged(ByVal NewMode As UI.ControlMode)

#Region " Public APIs"
    Private m_Bill As Inventory.Bill
    ''' <summary>
    ''' Does nothing until a bill is set. Otherwise it rewrites every header label from the bill,
    ''' passes the bill's expenses to the expenses block, and fixes each grid row at 30 pixels with
    ''' auto-sizing turned off.
    ''' </summary>
    Public Sub RefreshInfo()
        If m_Bill Is Nothing Then Return
        ' For example, a NetTotal of 1234.5 formatted with {0:C} under en-US shows "Balance" with
        ' "$1,234.50" on the next line. The currency format follows the current culture.
        lblTotal.Text = "Balance" & vbNewLine & String.Format("{0:C}", CrBill.NetTotal)

        lblBillDate.Text = " Dated: " & CrBill.BillDate.ToShortDateString
        lblDueDate.Text = " Due At: " & CrBill.DueDate.ToShortDateString
        lblWareHouse.Text = " Warehouse: " & CrBill.Warehouse.Name
        lblVendorName.Text = " " & CrBill.VendorName
        BillExpensesBlock1.SetExpense(m_Bill.Expenses)
        gvItems.RowTemplate.Height = 30
        gvItems.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
        For Each row As DataGridViewRow In gvItems.Rows
            row.Height = 30
        Next
    End Sub
    ''' <summary>
    ''' Hidden from the designer's property grid, so the bill can only be assigned in code.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property CrBill() As Inventory.Bill
        Get
            Return m_Bill
        End Get
        Set(ByVal value As Inventory.Bill)
            ' The field is stored before the null check. Assigning Nothing therefore clears the
            ' bill but leaves the grid and labels showing the previous one.
            m_Bill = value
            If value Is Nothing Then Return
            Try
                If Not value Is Nothing Then
                    ' When the same items collection is already bound, ResetBindings(False) only
                    ' refreshes the values. A different collection is rebound and the grid is
                    ' reattached.
                    If BillItemsBindingSource.DataSource Is value.BillItems Then
                        BillItemsBindingSource.ResetBindings(False)
                    Else
                        BillItemsBindingSource.DataSource = value.BillItems
                        gvItems.DataSource = BillItemsBindingSource
                    End If
                End If
                RefreshInfo()
            Catch ex As Exception
                UI.Forms.GAMsgBox.ShowMsgbox(ex)
            End Try
        End Set
    End Property
#End Region

#Region " User interface stuff"

    Private Sub lblVendorName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblVendorName.Click
        If CrBill Is Nothing Then Return
        Dim dlgSelector As New SelectorBLK
        dlgSelector.AdminMode = True
        dlgSelector.Type = UI.SelectionListType.Vendors
        If dlgSelector.ShowInform(True) = System.Windows.Forms.DialogResult.OK Then
            ' Changes happen only when the dialog returns OK. Only the vendor label is updated, so
            ' there is no full refresh.
            CrBill.VendorID = dlgSelector.ItemID
            lblVendorName.Text = CrBill.VendorName
        End If
    End Sub

    Private Sub lblWareHouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblWareHouse.Click
        If CrBill Is Nothing Then Return
        Dim dlgSelector As New SelectorBLK
        dlgSelector.AdminMode = True
        dlgSelector.Type = UI.SelectionListType.WareHouse
        If dlgSelector.ShowInform(True) = System.Windows.Forms.DialogResult.OK Then
            ' RefreshInfo rereads the warehouse name from the bill after its ID changes.
            CrBill.WareHouseID = dlgSelector.ItemID
            RefreshInfo()
        End If
    End Sub
#End Region

#Region " Lines management "
    Private Sub gvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvItems.CellClick
    End Sub

    Private Sub gvItems_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvItems.CellContentClick

    End Sub

    Private Sub gvItems_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvItems.CellValidated

    End Sub

    Private Sub gvItems_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles gvItems.CellValidating

    End Sub

    Private Sub gvItems_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gvItems.DataError
        UI.Forms.GAMsgBox.ShowMsgbox(e.Exception)
    End Sub

    Private Sub gvItems_RowErrorTextChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles gvItems.RowErrorTextChanged

    End Sub

    Private Sub gvItems_RowErrorTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowErrorTextNeededEventArgs) Handles gvItems.RowErrorTextNeeded
        ' Row error text requested by the grid is always empty, so rows never display an error.
        gvItems.Rows(e.RowIndex).ErrorText = String.Empty
    End Sub

    Private Sub gvItems_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles gvItems.RowValidating

    End Sub

    Private Sub gvItems_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles gvItems.Validating

    End Sub

#End Region

End Class
