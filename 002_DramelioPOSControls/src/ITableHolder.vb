''' <summary>
''' An order screen: the current check with its items, navigator, header and the payment,
''' discount, void and split blocks, and the actions the blocks inside it call back.
''' </summary>
Public Interface ITableHolder
    Event ReloadTables(ByVal Sender As Object, ByVal e As EventArgs)
    Event TableChanged(ByVal sender As Object, ByVal eJob As Dramelio.POS.Tables.POSOrder)
    ''' <summary>
    ''' Unlike the other two events, the sender is typed as the holder, so handlers can use it
    ''' without a cast.
    ''' </summary>
    Event RefrehTableName(ByVal sender As ITableHolder, ByVal eJob As Dramelio.POS.Tables.POSOrder)
    Property CurrentJob() As Dramelio.POS.Tables.POSOrder
    Property TempCS() As Dramelio.Order.OrderItems.CaseItemCollection
    Property TableName() As String
    Property Mode() As Dramelio.POS.UI.ControlMode
    Property ItemsAlignment() As HorizontalAlignment
    Property UseMultiPMTControl() As Boolean
    ReadOnly Property IsBusy() As Boolean
    ReadOnly Property IsMainFormParent() As Boolean
    ReadOnly Property IsEmployeeCanChangeOtherChecks() As Boolean
    ReadOnly Property MenusSelector() As POSTabSelectorScroller
    ''' <summary>
    ''' ITableItems and ITableNavigator each carry a ParentHolder of this type, and ItemsBLK and
    ''' NavigatorBar return them, so the holder and its blocks can reach each other in both
    ''' directions.
    ''' </summary>
    ReadOnly Property ItemsBLK() As Dramelio.POS.UI.ITableItems
    ReadOnly Property NavigatorBar() As ITableNavigator
    ReadOnly Property Header() As JHeader
    ReadOnly Property DiscountControl() As JobDiscountBlk
    ReadOnly Property MultiPMTControl() As MultiPaymentsBlock
    ReadOnly Property SpliterHandler() As JobsHandler
    ReadOnly Property VoidHandler() As CancelObjectBlk
    ReadOnly Property WaitSignBlock() As CCSignSlipBlock
    ReadOnly Property PaymentComplete() As PaymentCompleteBlk
    Sub SetJobBlk(ByVal JobCase As Dramelio.POS.Tables.POSOrder, ByVal TbName As String)
    ''' <summary>
    ''' By default it shows modally, disposes after closing and takes no table button; the caller
    ''' gets the DialogResult.
    ''' </summary>
    Function ShowInForm(Optional ByVal modal As Boolean = True, Optional ByVal Dispose As Boolean = True, Optional ByVal tblBtn As TableButton = Nothing) As DialogResult
    Sub ValidateMyForm()
    Sub GoBack()
    Sub UpdateCase(ByVal SendItems As Boolean)
    ''' <summary>
    ''' Lets a block raise ReloadTables, since a Visual Basic event can be raised only inside the
    ''' type that declares it.
    ''' </summary>
    Sub RaiseReloadTables(ByVal Sender As Object, ByVal e As EventArgs)
    Sub RefreshTotals()
    ''' <summary>
    ''' SuspendClosing is the same flag that ITableItems.ActionHappened carries with each action.
    ''' </summary>
    Sub SendTempItems(ByVal clear As Boolean, ByVal SuspendClosing As Boolean)
    Sub FireItems(ByVal SpecificItem As Dramelio.Order.OrderItems.CaseItem)
    ''' <summary>
    ''' qty is how many copies of Item to add.
    ''' </summary>
    Sub Duplicate(ByVal sender As Object, ByVal qty As Integer, ByVal Item As Dramelio.Order.OrderItems.CaseItem)
    Sub ChangeExpense(ByVal Ca As Dramelio.Order.Expenses.CaseExpense)
    Sub ChangeCurrentTableID(ByVal newTableID As Integer)
    Sub Split()
    Sub MergeTable(ByVal NewTableID As Integer)
    ''' <summary>
    ''' Has the EventHandler shape, like ITableNavigator.Void, so it can be attached straight to a
    ''' Click.
    ''' </summary>
    Sub Void(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Settle and SettleMulti take the same arguments.
    ''' </summary>
    Sub Settle(ByVal CreateNew As Boolean, ByVal PayType As Dramelio.Payments.PaymentOptionType)
    Sub SettleMulti(ByVal CreateNew As Boolean, ByVal PayType As Dramelio.Payments.PaymentOptionType)
    Sub ShowPaymentComplete()
    Sub CCSignatureRecieved(ByVal CreditCardTipsAmount As Decimal, ByVal CloseCase As Boolean)
End Interface
