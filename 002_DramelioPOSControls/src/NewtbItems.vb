' Shows an order's line items in a bound grid, with a totals grid and subtotal and total labels
' beneath it, and a button bar that takes the place of the totals in edit mode. The grid reads
' through a binding source. When the holder switches tables, that source is pointed at the current
' job's items, and it is sorted by guest number whenever its data source changes. A click on an
' item row toggles its status, opens customization or fires the item, depending on the mode. A
' click on the totals passes the expense back to the holder. A mode change resizes the layout rows
' so that only the totals or only the buttons take up space.
Imports Dramelio.POS.UI
Imports Dramelio.POS.Tables
Imports Dramelio.Order
Imports Dramelio.Order.OrderItems
Imports Dramelio.Order.Expenses
Imports Dramelio.Common

Public Class NewtbItems
    Inherits BaseTableItems
    Implements ITableItems
    ''' <summary>
    ''' Exposes the button bar so that callers working through the interface can reach its buttons.
    ''' </summary>
    Public ReadOnly Property FunctionButtons() As TableItemsButtons Implements ITableItems.FunctionButtons
        Get
            Return TbItemsBtns
        End Get
    End Property

    Private Sub ShowBalanceLbl(ByVal index As Integer)
        Try
        Catch ex As Exception
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' Returns the bottom-left corner of column 2's cell in the given row, in grid coordinates. For
    ''' example, a cell at (120, 50) with a height of 25 gives (120, 75). Passing False asks for the
    ''' whole cell rectangle, even when only part of the cell is shown.
    ''' </summary>
    Private Function GetCellPos(ByVal index As Integer) As System.Drawing.Point

        Dim r As Drawing.Rectangle = gvItems.GetCellDisplayRectangle(2, index, False)
        Return New System.Drawing.Point(r.Left, r.Top + r.Height)

    End Function
    Public Overrides Sub RefreshTempItems()
        ' The base class refreshes first. Then the holder's temporary collection is bound, and the
        ' grid is reset without a schema change.
        MyBase.RefreshTempItems()
        CaseItemsBindingSource.DataSource = ParentHolder.TempCS
        CaseItemsBindingSource.ResetBindings(False)
    End Sub
    Public Overrides Sub RefreshTotals()
        gvTotals.Refresh()
        RefreshInfo()
    End Sub
    Public Overrides Sub RefreshItems()
        ' Nothing happens until a job is set. Assigning the data source also raises
        ' DataSourceChanged, which applies the guest-number sort again.
        If Job Is Nothing Then Exit Sub
        Try
            CaseItemsBindingSource.ResetBindings(False)
            CaseItemsBindingSource.DataSource = Job.Items
        Catch ex As Exception
            Throw

        End Try

    End Sub

    Public Sub RefreshInfo()
        ' Amounts use the current culture's currency format. Job and its Expenses must already be
        ' set, because nothing here checks them.
        lblSubTotal.Text = "Sub Total " & String.Format("{0:C}", Job.Expenses.Subtotal)
        lblTotal.Text = "Total " & String.Format("{0:C}", Job.Expenses.NetTotal)
    End Sub

    Private Sub NewtbItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub NewtbItems_ModeChanged(ByVal sender As Object, ByVal NewMode As UI.ControlMode) Handles Me.ModeChanged
        ' The layout rows are resized for the new mode. Cancel and Send then follow Add's
        ' visibility, so all three appear or hide together.
        SetTotalHeight()
        TbItemsBtns.btnCancel.Visible = TbItemsBtns.btnAdd.Visible
        TbItemsBtns.btnSend.Visible = TbItemsBtns.btnAdd.Visible
        Select Case Mode
            Case ControlMode.Normal
                gvItems.BackgroundColor = Color.WhiteSmoke
            Case ControlMode.Edit
                gvItems.BackgroundColor = Color.Wheat

        End Select
        TbItemsBtns.SetColor()

    End Sub
    ''' <summary>
    ''' Sizes the outer layout so that only one of the totals row and the button row is open. In
    ''' Normal mode the button row collapses to 0, and in Edit mode the totals row collapses to 0.
    ''' </summary>
    Private Sub SetTotalHeight()

        Dim ht As Integer = gvTotals.GetActualHeight
        Dim itemsRow As Integer = TableLayoutPanel1.GetRow(tblTotals)
        Dim itemsBtnsRow As Integer = TableLayoutPanel1.GetRow(TbItemsBtns)
        Dim row As Integer = tblTotals.GetRow(gvTotals)
        Dim totalGrdHt As Integer = ht + lblSubTotal.Height + 30

        ' For example, a totals grid of 50 and a label of 25 give 50 + 25 + 30 = 105. A grid of 10
        ' and a label of 20 give 60, which is raised to the 70 minimum.
        If totalGrdHt < 70 Then totalGrdHt = 70

        If Mode = UI.ControlMode.Normal Then
            ' Inside the totals table, the grid's own row is sized exactly to the grid, and the
            ' rest of the outer row is left to the labels.
            tblTotals.RowStyles.Item(row).Height = ht
            tblTotals.RowStyles.Item(row).SizeType = SizeType.Absolute
            TableLayoutPanel1.RowStyles.Item(itemsRow).Height = totalGrdHt
            TableLayoutPanel1.RowStyles.Item(itemsRow).SizeType = SizeType.Absolute

            TableLayoutPanel1.RowStyles.Item(itemsBtnsRow).Height = 0
            TableLayoutPanel1.RowStyles.Item(itemsBtnsRow).SizeType = SizeType.Absolute
        ElseIf Mode = UI.ControlMode.Edit Then
            TableLayoutPanel1.RowStyles.Item(itemsRow).Height = 0
            TableLayoutPanel1.RowStyles.Item(itemsRow).SizeType = SizeType.Absolute
            ' In Edit mode the 70 minimum does not apply, and the button row takes whatever height
            ' the bar reports.
            totalGrdHt = TbItemsBtns.GetHt
            TableLayoutPanel1.RowStyles.Item(itemsBtnsRow).Height = totalGrdHt
            TableLayoutPanel1.RowStyles.Item(itemsBtnsRow).SizeType = SizeType.Absolute
        End If

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        TbItemsBtns.ParentItems() = Me
        ' The button bar gets a reference back to this control, as both its items view and its
        ' parent control.
        TbItemsBtns.ParentControl() = Me
        ' This clears the alternating style the designer sets, so every row uses the default cell
        ' style (a blank style: Mono's grid, unlike Windows, keeps Nothing and fails painting row 2).
        gvItems.AlternatingRowsDefaultCellStyle = New DataGridViewCellStyle
        gvItems.BorderStyle = Windows.Forms.BorderStyle.None
        lblSubTotal.TextAlign = ContentAlignment.MiddleCenter
        lblTotal.TextAlign = ContentAlignment.MiddleCenter
        lblTotal.Margin = New Padding(1)
        gvTotals.BorderStyle = BorderStyle.None
        gvTotals.Padding = New System.Windows.Forms.Padding(0, 0, 0, 0)

        ' The column is hidden by its position, so reordering the designer columns changes which
        ' one disappears.
        gvItems.Columns(3).Visible = False
        lblSubTotal.BackColor = Color.WhiteSmoke
        ' This applies only to rows created after it is set.
        gvItems.RowTemplate.Height = 25
    End Sub

    Private Sub gvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvItems.CellClick

        ' Header clicks arrive with a row index of -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim ci As CaseItem = gvItems.Rows(e.RowIndex).DataBoundItem
        If Mode = POS.UI.ControlMode.Edit Then
            Select Case e.ColumnIndex
                Case 0, 1
                    ' An item that is Fired goes back to NotSet, and any other status is set to
                    ' the value 2. The icon in column 1 then shows send-hold only if the status
                    ' now equals Fired.
                    ci.Status = IIf(ci.Status = ObjectStatus.Fired, ObjectStatus.NotSet, 2)
                    If ci.Status = ObjectStatus.Fired Then
                        CType(gvItems.Rows(e.RowIndex).Cells(1), DataGridViewImageCell).Value = My.Resources.SendHold_24
                    Else
                        CType(gvItems.Rows(e.RowIndex).Cells(1), DataGridViewImageCell).Value = My.Resources.Item_Normal

                    End If
                    Dim rowItem As CaseItem = gvItems.Rows(e.RowIndex).DataBoundItem

                    ' Tells the button bar which row and line ID to place its balance label
                    ' against.
                    TbItemsBtns.PosBalanceLbl(e.RowIndex, rowItem.LineItemID)
                Case 2
                    ' Column 2 opens the holder's menu selector to customize the clicked item.
                    ParentHolder.MenusSelector.Customize(ci)

                Case Else
                    Dim rowItem As CaseItem = gvItems.Rows(e.RowIndex).DataBoundItem

                    TbItemsBtns.PosBalanceLbl(e.RowIndex, rowItem.LineItemID)
            End Select
        ElseIf Mode = POS.UI.ControlMode.Normal Then
            Select Case e.ColumnIndex
                Case 0, 1
                    If ci.Status = ObjectStatus.Fired Then
                        ' In Normal mode, only a click on the first two columns of an item already
                        ' marked Fired goes to FireItems. Clicks on other columns do nothing.
                        FireItems(ci)
                    End If
            End Select
        End If
    End Sub
    Private Sub gvTotals_CellClick(ByVal ca As CaseExpense) Handles gvTotals.CaseExpenseClicked
        ParentHolder.ChangeExpense(ca)
    End Sub

    Private Sub NewtbItems_TableChanged(ByVal sender As Object, ByVal e As POSOrder) Handles m_parentHolder.TableChanged
        Mode = POS.UI.ControlMode.Normal
        ' The position goes back to the first line first: Mono moves the grid's current cell to the
        ' old position on the rebind and throws when it lies past the new check's last line.
        CaseItemsBindingSource.Position = 0
        CaseItemsBindingSource.DataSource = Job.Items
        CaseItemsBindingSource.ResetBindings(False)
        ' Loads the new job's expenses into the totals grid before the labels and layout are
        ' updated, so that SetTotalHeight measures the new grid's height.
        gvTotals.SetExpense(Job.Expenses)
        If Not Job.Table.TableType = TableType.None And _
        Not Job.Table.TableType = TableType.Retail And _
        Job.Table.TableType = TableType.TakeOut Then
            gvItems.Columns("GuestNumberCln").Visible = False
        Else
            gvItems.Columns("GuestNumberCln").Visible = True
        End If
        RefreshInfo()
        SetTotalHeight()
    End Sub

    Private Sub gvItems_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvItems.DataBindingComplete
        ' After every bind, each row's column-1 icon is set from its item's status. When the bound
        ' item is not a CaseItem, or the cell is not an image cell, the exception is swallowed and
        ' that row keeps its old icon.
        For Each r As DataGridViewRow In gvItems.Rows
            Try
                Dim TranCase As CaseItem = r.DataBoundItem
                If TranCase.Status = ObjectStatus.Fired Then

                    CType(r.Cells(1), DataGridViewImageCell).Value = My.Resources.SendHold_24
                Else
                    CType(r.Cells(1), DataGridViewImageCell).Value = My.Resources.Item_Normal

                End If

            Catch ex As Exception

            End Try
        Next
        ' Row 1 of the outer layout is collapsed at the end of every bind.
        TableLayoutPanel1.RowStyles.Item(1).Height = 0
    End Sub
    Public Sub CancelAction() Implements ITableItems.CancelAction
        ' Clicking the bar's Cancel button runs the same handler as a user's click.
        ' BaseCancelAction gives access to the base class's own cancel instead.
        TbItemsBtns.btnCancel.PerformClick()
    End Sub
    Public Sub BaseCancelAction()
        MyBase.CancelAction()
    End Sub

    Public Property SelectedItem() As Dramelio.Order.OrderItems.CaseItem Implements ITableItems.SelectedItem
        Get
            ' Returns the first selected row's item on the first pass of the loop, or Nothing when
            ' no row is selected.
            For I As Integer = 0 To gvItems.SelectedRows.Count - 1
                Return CType(gvItems.SelectedRows(0).DataBoundItem, CaseItem)
            Next
            Return Nothing
        End Get
        Set(ByVal value As Dramelio.Order.OrderItems.CaseItem)
            ' Matches by reference to the same object, then selects that row after a rebind. If no
            ' row holds the item, the selection is left as it was.
            For I As Integer = 0 To gvItems.Rows.Count - 1
                Dim ics As CaseItemCollection = CaseItemsBindingSource.DataSource
                If gvItems.Rows(I).DataBoundItem Is value Then
                    CaseItemsBindingSource.ResetBindings(False)
                    gvItems.Rows(I).Selected = True
                    Exit Property
                End If
            Next
        End Set
    End Property

    Public Property CurrentItems() As CaseItemCollection Implements ITableItems.CurrentItems
        Get
            Return CType(CaseItemsBindingSource.DataSource, CaseItemCollection)
        End Get
        Friend Set(ByVal value As CaseItemCollection)
            ' Nothing is ignored, so the grid keeps its current items.
            If value Is Nothing Then Exit Property
            CaseItemsBindingSource.DataSource = value
            ' The sort is set here as well as in the DataSourceChanged handler.
            CaseItemsBindingSource.Sort = "GuestNumber"
            CaseItemsBindingSource.ResetBindings(False)
            gvTotals.Refresh()
        End Set
    End Property
    Public Property CurrentExpense() As CaseExpenseCollection Implements ITableItems.CurrentExpense
        Get
            Return gvTotals.Expenses
        End Get
        Friend Set(ByVal value As CaseExpenseCollection)
            ' Rebinding the items and refreshing the labels keeps the labels in step with the new
            ' expenses.
            gvTotals.SetExpense(value)
            CaseItemsBindingSource.ResetBindings(False)
            RefreshInfo()

        End Set
    End Property
    Public Sub MoveDown() Implements ITableItems.MoveDown
        gvItems.MoveDown()
    End Sub
    Public Sub MoveUp() Implements ITableItems.MoveUp
        gvItems.MoveUp()
    End Sub
    Public Property SelectedIndex() As Integer Implements ITableItems.SelectedIndex
        Get
            If gvItems.SelectedRows.Count = 0 Then Return -1
            Return gvItems.SelectedRows(0).Index

        End Get
        Set(ByVal value As Integer)
            ' Clearing first leaves at most one row selected. A value of -1 or less only clears
            ' the selection, while an index past the last row makes the Rows collection throw.
            gvItems.ClearSelection()
            If value > -1 Then gvItems.Rows(value).Selected = True
        End Set
    End Property

    Private Sub CaseItemsBindingSource_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CaseItemsBindingSource.DataSourceChanged
        Try
            ' Setting Sort throws when the list cannot be sorted by GuestNumber. The exception is
            ' swallowed, so the new source stays bound but unsorted.
            CaseItemsBindingSource.Sort = "GuestNumber"
        Catch ex As Exception

        End Try

    End Sub

    Public Sub ResetBindings() Implements ITableItems.ResetBindings
        CaseItemsBindingSource.ResetBindings(False)
        ' The totals grid is repainted only while it is visible.
        If Me.gvTotals.Visible Then gvTotals.Refresh()
    End Sub
End Class
