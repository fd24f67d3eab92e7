Namespace Global.Dramelio.POS.UI
    ''' <summary>
    ''' The item list of an order screen: the check's items and charges, the selection, and the
    ''' add, send, hold, fire and duplicate actions it reports to its holder.
    ''' </summary>
    Public Interface ITableItems
        ''' <summary>
        ''' Each action comes with its ActionType, an optional item and the SuspendClosing flag; the
        ''' holder's FireItems and SendTempItems take the same values.
        ''' </summary>
        Delegate Sub ActionHappenedEventHandler(ByVal sender As Object, ByVal Action As Dramelio.ActionType, ByVal SpecificItem As Dramelio.Order.OrderItems.CaseItem, ByVal SuspendClosing As Boolean)
        Delegate Sub ModeChangedEventHandler(ByVal sender As Object, ByVal NewMode As ControlMode)
        Event ActionHappened As ActionHappenedEventHandler
        Event ModeChanged As ModeChangedEventHandler
        ''' <summary>
        ''' Points back to the holder whose ItemsBLK returns this list.
        ''' </summary>
        Property ParentHolder() As Dramelio.POS.Controls.ITableHolder
        ReadOnly Property Job() As Dramelio.POS.Tables.POSOrder
        Property Mode() As ControlMode
        Property Enabled() As Boolean
        ''' <summary>
        ''' SelectedItem and SelectedIndex are both settable; MoveUp and MoveDown change the
        ''' selection.
        ''' </summary>
        Property SelectedItem() As Dramelio.Order.OrderItems.CaseItem
        Property SelectedIndex() As Integer
        Property CurrentItems() As Dramelio.Order.OrderItems.CaseItemCollection
        Property CurrentExpense() As Dramelio.Order.Expenses.CaseExpenseCollection
        Property ItemsAlignment() As HorizontalAlignment
        ReadOnly Property FunctionButtons() As Dramelio.POS.Controls.TableItemsButtons
        Sub AddItems()
        Sub SendItems()
        ''' <summary>
        ''' Only this overload lets the caller pass SuspendClosing.
        ''' </summary>
        Sub SendItems(ByVal SuspsendClosing As Boolean)
        Sub HoldItems()
        Sub FireItems(ByVal SpecificItem As Dramelio.Order.OrderItems.CaseItem)
        Sub CancelAction()
        Sub RefreshTotals()
        Sub RefreshItems()
        Sub RefreshTempItems()
        Sub MoveDown()
        Sub MoveUp()
        Sub ResetBindings()
        Sub DuplicateSelected()
        Sub AddOpenItem()
    End Interface
End Namespace
