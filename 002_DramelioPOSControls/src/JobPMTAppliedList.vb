' Keeps a job's applied payments, and a grid of its expenses, bound to a payment grid, and adds or
' removes payments on that job. Setting ParentHolder binds both grids to the holder's current job;
' CurrentJob, CurrentPayments and Balance all read through that holder, so it must be set first.
' AddPMT packs its arguments and hands AsyncAddPayment to a progress form as background work. That
' worker checks the balance, charges or validates any card through CheckCharge and adds the
' payment with its tip. AddPMTComplete then shows any error and refreshes the grid.
Imports System.ComponentModel
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Dramelio.CreditCards
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.Invoices
Imports Dramelio.Payments
Public Class JobPMTAppliedList


#Region "Properties"
    Private m_Parentholder As ITableHolder
    <System.ComponentModel.Browsable(False)> _
    Public Property ParentHolder() As ITableHolder
        Get
            Return m_Parentholder
        End Get
        Set(ByVal value As ITableHolder)
            m_Parentholder = value
            ' With no holder or no current job, the grids keep their old sources.
            If value IsNot Nothing AndAlso value.CurrentJob IsNot Nothing Then
                PMtsBs.DataSource = value.CurrentJob.AppliedPayments
                PMtsBs.ResetBindings(False)
                ' Clearing the source first makes the totals grid rebind even when the same
                ' Expenses object is assigned again.
                gvTotals.DataSource = Nothing
                gvTotals.DataSource = value.CurrentJob.Expenses
                gvTotals.Refresh()
            End If

        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property CurrentPayments() As CasePaymentCollection
        Get
            ' Any failure on the path holder→job→payments, such as a missing holder, yields
            ' Nothing instead of an exception.
            Try
                Return Me.ParentHolder.CurrentJob.AppliedPayments
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    Public Sub CancelChanges()
        CurrentPayments.Reset()

    End Sub
    Public ReadOnly Property Balance() As Decimal
        Get
            ' For example, a net total of 100 with 60 already paid gives 40.
            Return CurrentJob.NetTotal - CurrentPayments.NetTotalPayment
        End Get
    End Property
#End Region

#Region "Add Payment"

    Public Sub AddPMT(ByVal value As Decimal, ByVal Paytype As PaymentOptionType, ByVal Tips As Decimal)
        AddPMT(value, Paytype, Nothing, Nothing, Tips)
    End Sub

    Private Sub CheckCharge(ByVal pmt As CasePayment, ByVal CCard As CreditCard, ByVal GFCard As GiftCard)
        CheckCharge(pmt, CCard, GFCard, 0D)
    End Sub
    Private Sub CheckCharge(ByVal pmt As CasePayment, ByVal CCard As CreditCard, ByVal GFCard As GiftCard, ByVal Tips As Decimal)
        ' A new card (ID 0) is saved under the job's client first, so it has an ID to store on the
        ' payment.
        If CCard IsNot Nothing AndAlso CCard.ID = 0 Then
            CCard.ClientID = CurrentJob.ClientID
            CCard.Save()
        End If
        If CCard IsNot Nothing Then
            pmt.CCardID = CCard.ID
            Dim Rs As ePaymentLog = pmt.ChargeCard(CCard, 0, ePTransactionType.Sale)
            ' A declined charge throws, so AsyncAddPayment stops before the payment is added, and
            ' the message reaches AddPMTComplete.
            If Rs.ResponseCode <> ResponseType.Approvedr_Transaction_Approved Then Throw New Exception(Rs.ResponseMsg)
            ' Prints only after approval; a job without an invoice or a print failure skips the
            ' receipt so the charged payment is still added.
            Try
                POSPrinter.PrintCCReciept(CCard, thisMachineSettings.RecieptStation, pmt.Amount, ParentHolder.CurrentJob, ParentHolder.CurrentJob.Invoices(0).ID, Nothing)
            Catch ex As Exception
            End Try

        End If
        If GFCard IsNot Nothing Then
            ' The gift card is validated for its whole use on this job: for example, an amount of
            ' 20, tips of 5 and 10 already paid from the same card give 35. The new payment is not
            ' yet in CurrentPayments, so it is counted once.
            Dim val As Decimal = pmt.Amount + Tips
            For Each ppmt As CasePayment In CurrentPayments
                If ppmt.PaymentAccountID = GFCard.GiftCardID Then val += ppmt.Amount
            Next

            Call GFCard.Validate(val, CurrentJob.SubTotal, Nothing)
        End If
    End Sub
    Private Sub AsyncAddPayment(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim args As AddPymentEventArgs = e.Argument

        ' With a balance of 40, a value of 50 throws here, and nothing is charged.
        If Balance - args.Value < 0 Then Throw New Exception("Amount is more then the balance")
        Dim pmt As New CasePayment(CurrentJob)
        pmt.Amount = args.Value


        pmt.CaseID = CurrentJob.ID
        pmt.PaymentOptionID = PaymentOptionCollection.GetPaymentOption(args.PayType).PaymentOptionID

        If args.GFCard IsNot Nothing Then pmt.PaymentAccountID = args.GFCard.GiftCardID
        ' Tips go to the gift card check only when a separate tip payment will be made, and not
        ' when the payment itself is of type Tips.
        CheckCharge(pmt, args.CCard, args.GFCard, If(args.Tips > 0 AndAlso args.PayType <> PaymentOptionType.Tips, args.Tips, 0D))

        ' The payment is added only after every charge and validation in CheckCharge has passed.
        CurrentPayments.Add(pmt)
        If args.Tips > 0 AndAlso args.PayType <> PaymentOptionType.Tips Then
            Dim tip As New CasePayment()
            tip.Amount = args.Tips
            tip.CaseID = CurrentJob.ID
            Dim pmttype As PaymentOptionType
            ' The tip type follows the payment type; every type other than check or credit card
            ' gives a cash tip.
            If args.PayType = PaymentOptionType.Check Then
                pmttype = PaymentOptionType.CheckTips
            ElseIf args.PayType = PaymentOptionType.Credit_Card Then
                pmttype = PaymentOptionType.Credit_CardTips
            Else
                pmttype = PaymentOptionType.CashTips
            End If
            tip.PaymentOptionID = PaymentOptionCollection.GetPaymentOption(pmttype).PaymentOptionID
            ' A card tip is charged with its payment: the card is authorized again for both, and the
            ' tip kept as the payment's child (AdjustCCTips). Other tips take no charge.
            If args.CCard IsNot Nothing Then
                pmt.AdjustCCTips(tip.Amount)
                Return
            End If
            ' With no card passed, this call charges nothing.
            Call CheckCharge(tip, Nothing, Nothing)
            If args.GFCard IsNot Nothing Then tip.PaymentAccountID = args.GFCard.GiftCardID
            pmt.Children.Add(tip)
        End If

    End Sub

    Private Sub AddPMTComplete(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' An exception thrown in AsyncAddPayment arrives here as e.Error and is shown to the user.
        If e.Error IsNot Nothing Then GAMsgBox.ShowMsgbox(e.Error)
        Me.PMtsBs.ResetBindings(False)
    End Sub
    Public Sub AddPMT(ByVal value As Decimal, ByVal Paytype As PaymentOptionType, ByVal CCard As CreditCard, ByVal GFCard As GiftCard, ByVal Tips As Decimal)
        Dim args As New AddPymentEventArgs(value, Paytype, CCard, GFCard, Tips)
        ' The arguments reach AsyncAddPayment as e.Argument.
        Dim f As frmProcess = frmProcess.Run("Processing Credit Card", args, AddressOf AsyncAddPayment, AddressOf AddPMTComplete)
    End Sub

    ''' <summary>
    ''' Carries one AddPMT request from the UI to the background worker.
    ''' </summary>
    Private Class AddPymentEventArgs
        Inherits EventArgs
        Public Property Value As Decimal
        Public Property PayType As PaymentOptionType
        Public CCard As CreditCard
        Public GFCard As GiftCard
        Public Tips As Decimal
        Public Sub New(ByVal amount As Decimal, ByVal ptype As PaymentOptionType, ByVal card As CreditCard, ByVal gcard As GiftCard, ByVal tip As Decimal)
            Me.Value = amount
            Me.PayType = ptype
            Me.CCard = card
            Me.GFCard = gcard
            Me.Tips = tip
        End Sub

    End Class
#End Region

#Region "Constructor"
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property CurrentJob() As POSOrder
        Get

            ' Throws if ParentHolder is not set, so Balance and the add path need it first.
            Return ParentHolder.CurrentJob

        End Get
    End Property
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Sets the icon and text that every remove cell starts with.
        RemoveCln.CellTemplate.Value = My.Resources.Symbol_Delete
        RemoveCln.Description = "Remove"
        clnRemoveTxt.CellTemplate.Value = "Remove"
        If PosDataGrid1.BorderStyle <> BorderStyle.None Then PosDataGrid1.BorderStyle = BorderStyle.None
        Label6.Image = My.Resources.payment_32

        PosLabel1.Image = My.Resources.Symbol_Information_2_24
    End Sub
#End Region

    Public Event RefreshValue()
    Private Sub PosDataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PosDataGrid1.CellClick
        Try


            ' A negative row index is the header row and removes nothing.
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex = RemoveCln.Index Or e.ColumnIndex = clnRemoveTxt.Index Then
                ' The row index is used to find the payment in CurrentPayments, the collection the
                ' grid is bound to.
                Dim c As CasePayment = Me.CurrentPayments.Item(e.RowIndex)
                Me.CurrentJob.AppliedPayments.Remove(c)
                PMtsBs.ResetBindings(False)


                ' Lets the owner recompute totals after a payment is removed.
                RaiseEvent RefreshValue()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosDataGrid1_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles PosDataGrid1.DataBindingComplete
        For Each c As DataGridViewRow In PosDataGrid1.Rows

            ' Writes the remove text into each row after every rebind.
            c.Cells(clnRemoveTxt.Index).Value = "Remove"
        Next

    End Sub
    Private Sub gvTotals_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs)
        ' Sizes the totals row to fit every row plus one more; for example, 3 rows of height 22
        ' give 88.
        Dim height As Integer = ((gvTotals.Rows.Count + 1) * gvTotals.RowTemplate.Height)
        TableLayoutPanel1.RowStyles.Item(TableLayoutPanel1.GetRow(gvTotals)).Height = height

        If gvTotals.BorderStyle <> BorderStyle.FixedSingle Then gvTotals.BorderStyle = BorderStyle.FixedSingle
    End Sub
End Class
