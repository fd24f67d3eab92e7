''' <summary>
''' The function bar of an order screen: settle, split, merge, move, print, void, new check and
''' log, with the permission flags its holder reads.
''' </summary>
Public Interface ITableNavigator
    Property ParentHolder() As ITableHolder
    ReadOnly Property CurrentJob() As Dramelio.POS.Tables.POSOrder
    Property Mode() As Dramelio.POS.UI.ControlMode
    Property Enabled() As Boolean
    Property IsEmployeeCanChangeOtherChecks() As Boolean
    Property IsVoidable() As Boolean
    Property IsSettelableCash() As Boolean
    Property IsSettelableCC() As Boolean
    Sub AuthorizeFunctions()
    Sub BuildInterface()
    Sub Back(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub Merge(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub MoveTable(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub ChangeCurrentTable(ByVal newTableID As Integer)
    Sub Print(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub Settle(ByVal sender As Object, ByVal PayType As Dramelio.Payments.PaymentOptionType)
    Sub SettleMulti(ByVal sender As Object, ByVal PayType As Dramelio.Payments.PaymentOptionType)
    Sub Split(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub ViewLog(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub Void(ByVal sender As Object, ByVal e As System.EventArgs)
    Sub NewTable(ByVal sender As Object, ByVal e As System.EventArgs)
End Interface
