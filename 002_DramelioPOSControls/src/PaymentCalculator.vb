Imports Dramelio.Payments
Imports Dramelio.CreditCards

''' <summary>
''' The payment calculator of the swipe-and-pay path: what is put on the card comes off the cash
''' share, and Save books the cash share and charges the card share on the check.
''' </summary>
Public Class PaymentCalculator
    Inherits MultiPaymentCalculator

    Public Sub New(ByVal GTotal As Decimal, ByVal PayType As PaymentOptionType, ByVal CashFirst As Boolean)
        MyBase.New(GTotal, PayType, CashFirst)
    End Sub

    Public Shadows Property CreditPayment() As Decimal
        Get
            Return MyBase.CreditPayment
        End Get
        Set(ByVal value As Decimal)
            MyBase.CreditPayment = value
            CashPayment = Math.Max(GTotal - value, 0)
        End Set
    End Property

    ''' <summary>
    ''' The cash share is booked as cash; the card share is charged on CC (saved first when it is
    ''' new) and a card that is not approved throws before the check is saved.
    ''' </summary>
    Public Sub Save(ByVal CaseID As Integer, ByVal InvoiceID As Integer, ByVal Job As Dramelio.Order.JobCase, ByVal CC As CreditCard, ByVal TxnType As ePTransactionType)
        If CashPayment > 0 Then AddPayment(CaseID, InvoiceID, Job, Math.Min(CashPayment, GTotal), PaymentOptionType.Cash)
        If CC IsNot Nothing AndAlso NetCCPayment > 0 Then
            If CC.ID = 0 Then
                CC.ClientID = Job.ClientID
                CC.Save()
            End If
            Dim pmt As CasePayment = AddPayment(CaseID, InvoiceID, Job, NetCCPayment, PaymentOptionType.CreditCard)
            Dim rs As ePaymentLog = pmt.ChargeCard(CC, InvoiceID, TxnType)
            If rs.ResponseCode <> ResponseType.Approved Then
                Job.AppliedPayments.Remove(pmt)
                Throw New Exception(rs.ResponseMsg)
            End If
        End If
        Job.Save()
    End Sub

    Private Function AddPayment(ByVal CaseID As Integer, ByVal InvoiceID As Integer, ByVal Job As Dramelio.Order.JobCase, ByVal Amount As Decimal, ByVal Type As PaymentOptionType) As CasePayment
        Dim pmt As New CasePayment(Job)
        pmt.CaseID = CaseID
        pmt.InvoiceID = InvoiceID
        pmt.Amount = Amount
        pmt.PaymentOptionID = PaymentOptionCollection.GetPaymentOption(Type).PaymentOptionID
        Job.AppliedPayments.Add(pmt)
        Return pmt
    End Function
End Class
