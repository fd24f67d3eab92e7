' Steps through the credit-card payments on the current job that can still take a tip adjustment,
' one at a time. It shows each card's details and takes a tip amount from the KPSign keypad. When
' tblSign becomes visible, RefreshInfo loads the payments and sets crIndex to 0. The crIndex
' setter then rebuilds the display and sets CurrentPMT, so every move between payments goes
' through that property. Entering a value applies the tip and advances. After the last payment the
' job is marked serviced, the holder navigates back and the receipt drawer opens. ParentHolder
' must be assigned first, and several handlers do nothing while it is Nothing.
Imports Dramelio.Common
Imports Dramelio.Invoices
Imports Dramelio.CreditCards
Imports Dramelio.Payments

Public Class CCSignSlipBlock
    Private m_ParentHolder As ITableHolder
    Public Property ParentHolder() As ITableHolder
        Get
            Return m_ParentHolder
        End Get
        Set(ByVal value As ITableHolder)
            m_ParentHolder = value
        End Set
    End Property

    ''' <summary>
    ''' Removes the payment on screen from the job's applied payments after a Yes confirmation, then
    ''' navigates back. The Finally block restores the control and the button caption on every path,
    ''' including a No answer or a failed removal.
    ''' </summary>
    Private Sub btnVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoid.Click
        If m_ParentHolder Is Nothing Then Exit Sub
        Try
            If UI.Forms.GAMsgBox.ShowMsgbox("Are sure you want to void this transaction for " & CurrentPMT.Amount.ToString("C"), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Me.Enabled = False
                btnVoid.Text = "Voiding"
                ParentHolder.CurrentJob.AppliedPayments.Remove(CurrentPMT)
                UI.Forms.GAMsgBox.ShowMsgbox("Transaction Voided", MsgBoxStyle.Information)
                ParentHolder.NavigatorBar.Back(sender, e)
            End If

        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            Me.Enabled = True
            btnVoid.Text = "Void"
        End Try
    End Sub

    Private Sub KPSign_CancelClicked(ByVal Sender As Object, ByVal e As System.EventArgs) Handles KPSign.CancelClicked
        If m_ParentHolder Is Nothing Then Exit Sub
        ParentHolder.GoBack()
    End Sub

    ''' <summary>
    ''' Applies the keypad value as the tip for CurrentPMT and either finishes the job or advances
    ''' to the next payment. When no adjustable payment was loaded, CurrentPMT is Nothing and the
    ''' job is finished without applying a tip.
    ''' </summary>
    Private Sub AdjustPMT()
        If m_ParentHolder Is Nothing Then Exit Sub
        Try
            Me.Enabled = False
            If CurrentPMT Is Nothing Then
                ParentHolder.UpdateCase(False)
                ParentHolder.CurrentJob.SetStatus(Order.CaseStatus.Serviced, "", Nothing)
                ParentHolder.GoBack()
                Exit Sub
            End If
            CurrentPMT.AdjustCCTips(KPSign.Value)
            ' Only the last payment in the list closes the job. Any earlier one just advances
            ' crIndex, whose setter redraws the screen for the next card.
            If crIndex = pmts.Length - 1 Then
                ParentHolder.UpdateCase(False)
                ParentHolder.CurrentJob.SetStatus(Order.CaseStatus.Serviced, "", Nothing)
                ParentHolder.GoBack()
                thisMachineSettings.RecieptStation.OpenDrawer()
            Else
                crIndex += 1
            End If
        Catch ex As Exception
            ' This one exception message moves the job to Paid_Ready_To_Track before the exception
            ' is rethrown. KPSign_EnterClicked then shows the rethrown exception to the user.
            If ex.Message = "There is no credit card payments applied for this " & GAApplicationSettings.PrintCaseTitle & "" Then ParentHolder.CurrentJob.SetStatus(Order.CaseStatus.Paid_Ready_To_Track, "", Nothing)

            Throw
        Finally
            POSPreferences.HideProgress()
            Me.Enabled = True
        End Try
    End Sub

    Private Sub KPSign_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles KPSign.EnterClicked
        Try
            AdjustPMT()
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Private pmts() As CasePayment
    Private CurrentPMT As CasePayment
    Private m_Crindex As Integer
    ''' <summary>
    ''' Setting this index is what selects CurrentPMT and redraws the labels, title and keypad.
    ''' Values past the last payment are ignored and leave the current display unchanged.
    ''' </summary>
    Private Property crIndex() As Integer
        Get
            Return m_Crindex
        End Get
        Set(ByVal value As Integer)
            Try
                If value > pmts.Length - 1 Then Exit Property
                m_Crindex = value

                ' Builds the slip text from the check number, amount due, charged amount, card
                ' type, masked card number and holder name. Any tip adjustments already recorded
                ' as child payments are appended after these.
                lblSignCCAmount.Text = vbCrLf & vbCrLf & "Check # " & ParentHolder.CurrentJob.DisplayID
                lblSignCCAmount.Text &= vbCrLf & "Amount Due: " & ParentHolder.CurrentJob.NetTotal & vbCrLf
                lblSignCCAmount.Text &= "CC Amount: "
                CurrentPMT = pmts(value)
                lblSignCCAmount.Text &= CurrentPMT.Amount

                Dim ccard As New CreditCard(CurrentPMT.CCardID)
                lblSignCCAmount.Text &= vbCrLf & vbCrLf & vbCrLf & "Card Type : " & ccard.Type.ToString
                lblSignCCAmount.Text &= vbCrLf & ccard.MaskedCCno
                lblSignCCAmount.Text &= vbCrLf & ccard.CardHolderName

                ' For example, index 1 of three payments gives the title "Waiting For Credit Card
                ' Signature Slip 2 / 3".
                lblWaitingSignTitle.Text = WaitPhraze & " " & (value + 1) & " / " & pmts.Length

                For Each pmt As CasePayment In CurrentPMT.Children
                    If pmt.PaymentType = PaymentOptionType.Tips_Adjustment Then
                        lblSignCCAmount.Text &= vbCrLf & "Tips Adjusted " & pmt.Amount.ToString("C")
                    End If
                Next
                KPSign.Text = ""
                If pmts.Length = 0 Then
                    btnBkTxn.Visible = False
                    btnNxTxn.Visible = False
                Else
                    ' This setter only ever turns the back button on. Hiding it at index 0 is left
                    ' to RefreshInfo and btnBkTxn_Click.
                    If m_Crindex > 0 And m_Crindex < (pmts.Length - 1) Then btnBkTxn.Visible = True
                    If m_Crindex < (pmts.Length - 1) Then
                        btnNxTxn.Visible = True
                    Else : btnNxTxn.Visible = False
                    End If
                End If
                ' Prefills the keypad with an existing tip child payment's amount, or leaves it
                ' blank when that amount is zero, so re-entering a payment shows its earlier tip.
                Dim tipsOptionID As Integer = Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(PaymentOptionType.Tips_Adjustment).PaymentOptionID
                For Each pmt As CasePayment In CurrentPMT.Children
                    If pmt.PaymentOptionID = tipsOptionID Then
                        KPSign.Text = IIf(pmt.Amount > 0, pmt.Amount, "")
                        Exit For
                    End If
                Next

                KPSign.Focus()
            Catch ex As Exception
                UI.Forms.GAMsgBox.ShowMsgbox(ex)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Reloads the adjustable payments only while tblSign is visible. The void button's visibility
    ''' is re-checked against the current user's void authorization on every call.
    ''' </summary>
    Private Sub RefreshInfo()
        Try
            If tblSign.Visible Then
                pmts = ParentHolder.CurrentJob.AppliedPayments.GetCCAdjustablePMTs
                CurrentPMT = Nothing
                KPSign.Dock = DockStyle.None
                ' Centers the keypad horizontally: a 600-wide table and a 200-wide keypad give
                ' Left = 300 - 100 = 200.
                KPSign.Left = tblSign.Width / 2 - KPSign.Width / 2
                KPSign.Value = 0
                KPSign.Text = ""
                ' With no payments, crIndex is never set, so CurrentPMT stays Nothing and pressing
                ' Enter just finishes the job.
                If pmts.Length > 0 Then
                    crIndex = 0
                    btnNxTxn.Visible = False
                    btnBkTxn.Visible = False
                    ' The next button is shown only when there is a second payment to move to.
                    If pmts.Length > 1 Then
                        btnNxTxn.Visible = True
                    Else : btnNxTxn.Visible = False
                    End If

                End If

            End If
            btnVoid.Visible = Services.CurrentUser.IsAuthorized(ActionType.Void, GetType(ePaymentLog).Name)
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Const WaitPhraze As String = "Waiting For Credit Card Signature Slip"

    Private Sub tblSign_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tblSign.VisibleChanged
        If m_ParentHolder Is Nothing Then Exit Sub
        ' Checks the control's own Visible rather than tblSign's; RefreshInfo still checks tblSign
        ' itself before reloading.
        If Visible Then RefreshInfo()
    End Sub


    Private Sub btnPrintCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCheck.Click
        ParentHolder.NavigatorBar.Print(sender, e)
    End Sub

    ''' <summary>
    ''' Reprints the card receipt for the payment on screen, charged against the job's first
    ''' invoice.
    ''' </summary>
    Private Sub btnPrintCC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCC.Click
        Dim CCpmt As CasePayment = CurrentPMT
        Dim ccard As New CreditCard(CCpmt.CCardID)
        POSPrinter.PrintCCReciept(ccard, thisMachineSettings.RecieptStation, CCpmt.Amount, ParentHolder.CurrentJob, ParentHolder.CurrentJob.Invoices(0).ID, Nothing)
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ParentHolder.NavigatorBar.NewTable(sender, e)
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        lblWaitingSignTitle.TextAlign = ContentAlignment.MiddleCenter
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Moves one payment back and hides the back button on reaching the first payment. The next
    ''' button is re-shown because a later payment now exists.
    ''' </summary>
    Private Sub btnBkTxn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBkTxn.Click
        If crIndex > 0 Then
            crIndex -= 1
            btnNxTxn.Visible = True
            If crIndex = 0 Then btnBkTxn.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Moves one payment forward, so with three payments going from index 1 to 2 hides the next
    ''' button. The back button is shown because an earlier payment now exists.
    ''' </summary>
    Private Sub btnNxTxn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNxTxn.Click
        If crIndex < pmts.Length - 1 Then
            crIndex += 1
            btnBkTxn.Visible = True
            If crIndex = pmts.Length - 1 Then btnNxTxn.Visible = False
        End If
    End Sub
End Class
