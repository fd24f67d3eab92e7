' Collects payment for the parent's current order on a POS screen. The user picks a payment type
' from a list panel, then enters amounts on a keypad or swipes a card. Each confirmed amount is
' posted as an applied payment through JAPControl, whose Balance drives every later decision.
' Setting PayType reconfigures the keypad, titles and layout rows and builds a fresh
' MultiPaymentCalculator. Enter posts the payments and then either returns to the list or, at a
' zero balance, closes the order, either in the embedded parent (UseMultiPMTControl) or in a
' lazily created host form shown modally. The waitrefresh flag stops the two keypad text handlers
' and RefreshValues from re-triggering each other, and the wait cursor serves as a busy flag
' against a second swipe or Enter.
#Region " Imports "


Imports System.Data.SqlClient
Imports System.Text
Imports Dramelio.Data
Imports Dramelio.Model.objectHelper

#End Region

''' <summary>
''' The Class for  Dramelio.POS
''' </summary>
''' <remarks></remarks>
Public Class MultiPaymentsBlock
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

#Region " Properties "
    ''' <summary>
    ''' Calculator rebuilt on every PayType change from the order's net total; RefreshValues
    ''' compares the keypad amounts against its CashValue and CreditValue.
    ''' </summary>
    Dim payItem As Dramelio.Payments.MultiPaymentCalculator
    Dim changeValue As Decimal
    ''' <summary>
    ''' Backing field for PayType; assign through the property instead so the keypad, header and
    ''' layout rows are reconfigured too.
    ''' </summary>
    Dim m_PayType As Dramelio.Payments.PaymentOptionType

    Private starting As Boolean = False
    Dim stTemp As String
    Dim result As MsgBoxResult
    ''' <summary>
    ''' Holder of the order; CurrentJob reads through it, so it must be set (constructor or
    ''' ShowInForm) before anything touching CurrentJob runs.
    ''' </summary>
    Dim ParentController As ITableHolder
    ''' <summary>
    ''' Card from the latest swipe, read by KP_EnterClicked when posting credit payments; both
    ''' handlers set it back to Nothing in their Finally blocks, so it lasts for one posting only.
    ''' </summary>
    Dim CrCreditCard As Dramelio.CreditCards.CreditCard
    Dim CrGiftCard As Dramelio.Payments.GiftCard
    Dim CurrentVale1 As Decimal
    Dim CurrentValue2 As Decimal

    ''' <summary>
    ''' Raised while RefreshValues writes computed amounts into the keypad.
    ''' </summary>
    Dim waitCalc As Boolean = False
    ''' <summary>
    ''' Snapshot of the order's net total taken when PayType is set and passed to the calculator.
    ''' </summary>
    Dim NetTotal As Decimal = 0
    Dim totalDefStyle As DataGridViewCellStyle
    Dim DefStyle As DataGridViewCellStyle
    <System.ComponentModel.DefaultValue(False)> Public Property CreateNew() As Boolean
    ''' <summary>
    ''' Not cached: every read goes through ParentController, so reading it while ParentController
    ''' is Nothing throws.
    ''' </summary>
    Public ReadOnly Property CurrentJob() As Dramelio.POS.Tables.POSOrder
        Get
            Return ParentController.CurrentJob
        End Get
    End Property

#End Region

#Region " Variables "

    ''' <summary>
    ''' Re-entrancy guard set while one keypad field is written from code, so the other field's
    ''' TextChanged handler returns early instead of recomputing back.
    ''' </summary>
    Dim waitrefresh As Boolean
    Private Const BaseTitle As String = "Ticket Transaction"
#End Region

#Region " Assignments "


#End Region

#Region " Functions "


#End Region


#Region " Subs "
    ''' <summary>
    ''' Host form created on demand by MyForm and recreated once disposed.
    ''' </summary>
    Dim m_Myform As Form
    Dim waitTxtChang1 As Boolean = False
    ''' <summary>
    ''' These two texts are status messages; lblError_TextChanged shows them in the label, while any
    ''' other non-empty text is treated as an error and raised as a message box.
    ''' </summary>
    Private Const ProcessingPhrase As String = "Processing Please Wait"
    Private Const ReadingCardPhraze As String = "Reading Card Info."


    ''' <summary>
    ''' Skips the assignment when the state already matches, so the keypad is not toggled
    ''' needlessly.
    ''' </summary>
    Private Sub ChangeEnabled(ByVal Value As Boolean)
        If kp.Enabled = Value Then Return
        kp.Enabled = Value
    End Sub
    ''' <summary>
    ''' Beeps, discards queued keystrokes and puts the message in lblError; since it is not a status
    ''' phrase, that raises a critical message box.
    ''' </summary>
    Private Sub CardReader_CardError(ByVal Message As String) Handles CardReader.CardError
        Beep()
        SendKeys.Flush()
        Me.Refresh()
        lblError.Text = Message
    End Sub

    ''' <summary>
    ''' Prepares a manual entry form prefilled with the number the reader passed, with its maximum
    ''' size pinned to its designed size.
    ''' </summary>
    Private Sub CardReader1_NeedData(ByVal sender As Object, ByVal e As Dramelio.Controls.CardReaderDataNeededEventArgs) Handles CardReader.NeedData
        Dim KeyPressForm As New CreditCardDataEntry
        KeyPressForm.MaximumSize = KeyPressForm.Size
        KeyPressForm.kpCardNumber.Text = e.CardNumber
        KeyPressForm.kpCardNumber.Format = Dramelio.Controls.StringFormatType.PhoneNumber
    End Sub

    Private Sub CardReader_CardSwiped(ByVal source As String, ByVal e As Dramelio.Controls.CardReaderEventArgs) Handles CardReader.CardSwiped
        ' A swipe arriving while a swipe or Enter is still being handled is dropped.
        If Me.Cursor Is Cursors.WaitCursor Then
            Return

        End If
        Const myMessage As String = ReadingCardPhraze
        Try
            Me.Cursor = Cursors.WaitCursor
            lblError.Text = myMessage
            ' Swiping while the payment list is showing implies credit card; assigning PayType
            ' also resets the keypad to the current balance.
            If Me.PnlPagesControl1.SelectedPanel Is Me.PaymentListPanel1 Then
                PayType = Dramelio.Payments.PaymentOptionType.CreditCard
            End If
            ' Card-less types reject the swipe with a message; the Finally block still restores
            ' the cursor and keypad.
            If PayType = Dramelio.Payments.PaymentOptionType.CashOut Or _
PayType = Dramelio.Payments.PaymentOptionType.GiftCard Or _
PayType = Dramelio.Payments.PaymentOptionType.BankCheck Then

                lblError.Text = String.Concat("You swipeing a card but you select ", PayType.ToString)
                Return
            End If
            Dim temp() As String = source.Split(";"c)
            Me.Refresh()


            ' Looked up by card number; ID 0 means no stored record, so the card fields come from
            ' the swipe, while ClientID and Notes are overwritten in every case.
            CrCreditCard = New Dramelio.CreditCards.CreditCard(e.CreditCardNumber)

            If CrCreditCard.ID = 0 Then
                CrCreditCard.CCno = e.CreditCardNumber
                CrCreditCard.ExpDate = e.ExpirationDate
                CrCreditCard.Type = e.CreditCardType
                CrCreditCard.CardBillingInfo.FirstName = e.FirstName
                CrCreditCard.CardBillingInfo.MiddleName = e.MiddleName
                CrCreditCard.CardBillingInfo.LastName = e.LastName
                CrCreditCard.CardBillingInfo.Nationality = e.Nationality
            End If
            CrCreditCard.ClientID = CurrentJob.ClientID
            CrCreditCard.CardBillingInfo.Notes = e.Notes

            ' A default date means the reader supplied no expiration; throwing routes to the
            ' Catch, which shows the generic read error.
            If CrCreditCard.ExpDate = Nothing Then
                Throw New Exception("Card expiration date reading error, try again")
            End If
            Dim txtVerifyMsg As String = Nothing
            If Not CrCreditCard Is Nothing Then
                txtVerifyMsg = CrCreditCard.CardBillingInfo.FullName
                txtVerifyMsg &= vbCrLf
                ' Master debug shows the number grouped in fours; otherwise the card's own masked
                ' form is used.
                If Dramelio.POS.UI.basePOSPreferences.IsMasterDebug Then
                    txtVerifyMsg &= Format(Val(CrCreditCard.CCno), "####-####-####-####")
                Else
                    txtVerifyMsg &= CrCreditCard.MaskedCCno
                End If

                txtVerifyMsg = String.Concat(txtVerifyMsg, " ", CrCreditCard.Type.ToString, " ", CrCreditCard.ExpDate.ToString("MM/yyyy"))
                ' The save runs before Track1 and Track2 are assigned below, so those two values
                ' are set on the object only after it.
                Dramelio.Data.GABaseExtenstion.Save(CrCreditCard)

                ' A non-empty raw track 1 loses its first character, e.g. a 5-character raw track
                ' becomes its last 4; an empty one is kept as is.
                CrCreditCard.Track1 = If(e.RawTk1.Length > 0, e.RawTk1.Substring(1), e.RawTk1).ToString
                CrCreditCard.Track2 = e.Tk2
            End If

            txtVerifyMsg &= vbCrLf & "Amount "
            ' The amount is the first keypad value, except in cash-and-card mode where the card
            ' part is the second value.
            Dim toPost As Decimal = kp.Value
            If ((Me.PayType = Dramelio.Payments.PaymentOptionType.CashAndCreditCard)) Then
                toPost = kp.Value2
            End If

            txtVerifyMsg &= toPost
            SendKeys.Flush()
            If Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(txtVerifyMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                lblError.Text = ProcessingPhrase
                ' The cursor is reset before PerformEnter because KP_EnterClicked ignores calls
                ' made while the wait cursor is showing.
                Me.Cursor = Cursors.Default

                kp.PerformEnter(toPost)
                Dramelio.Logging.LogItems.Add("Swiping Credit Card And Closing ", Dramelio.ActionType.ChargeUsingGiftCard, CurrentJob.ID)

            End If

        Catch ex As Exception
            ' Only master debug appends the exception text, so normal users see the generic
            ' message.
            Dim errorText As String = "Unable to read the credit card "
            If Dramelio.Common.GAApplicationSettings.IsMasterDebug Then
                errorText &= ex.Message
            End If
            lblError.Text = errorText
        Finally
            kp.Enabled = True
            Me.Cursor = Cursors.Default

            CrCreditCard = Nothing
            CrGiftCard = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Visible only in master debug (PreInit); loads a stored card by a fixed ID, confirms it with
    ''' the calculator's credit amount and posts the keypad value through KP_EnterClicked.
    ''' </summary>
    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        CrCreditCard = New Dramelio.CreditCards.CreditCard(67)
        Dim txtVerifyMsg As String = Nothing
        If Not CrCreditCard Is Nothing Then
            txtVerifyMsg = CrCreditCard.CardBillingInfo.FullName
            txtVerifyMsg &= vbCrLf
            If Dramelio.POS.UI.basePOSPreferences.IsMasterDebug Then
                txtVerifyMsg &= Format(Val(CrCreditCard.CCno), "####-####-####-####")
            Else
                Try
                    txtVerifyMsg &= Format(Val(CrCreditCard.CCno), "XXXX-XXXX-XXXX-####")
                Catch ex As Exception
                End Try
            End If

            txtVerifyMsg = String.Concat(txtVerifyMsg, " ", CrCreditCard.Type.ToString, " ", CrCreditCard.ExpDate.ToString("MM/yyyy"))
        End If

        txtVerifyMsg &= vbCrLf & "Amount "
        txtVerifyMsg &= payItem.NetCCPayment
        If Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(txtVerifyMsg, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            KP_EnterClicked(kp.Value, 0)
        End If
    End Sub

    ''' <summary>
    ''' Switches the keypad to currency and shows a zero balance placeholder; RefreshValues then
    ''' replaces it with the real balance when an order exists.
    ''' </summary>
    Private Sub BuildTotals()
        kp.Format = Dramelio.Controls.StringFormatType.Currency


        lblTotal.Text = "Balance " & String.Format("{0:C}", 0)
        RefreshValues()

    End Sub
    Sub ReInit()
        CrCreditCard = Nothing
        BuildTotals()

    End Sub
    ''' <summary>
    ''' The balance label is updated even during a running refresh; the keypad writes below are
    ''' guarded by waitrefresh.
    ''' </summary>
    Private Sub RefreshValues()
        If CurrentJob Is Nothing Then
            Return

        End If
        lblTotal.Text = "Balance " & String.Format("{0:C}", JAPControl.Balance)
        If waitrefresh Then
            Return
        End If

        Try
            waitrefresh = True
            waitCalc = True

            ' In cash-and-card mode a mismatch with the calculator puts the whole balance into
            ' cash and zeroes the card part, e.g. a balance of 42.50 gives 42.50 and 0.00;
            ' waitrefresh keeps kp_TextChanged from recomputing the card part from this write.
            Select Case Me.PayType
                Case Dramelio.Payments.PaymentOptionType.CashAndCreditCard
                    If kp.Value <> payItem.CashValue Then
                        kp.Value = JAPControl.Balance.ToString("0.00")

                    End If

                    If kp.Value2 <> payItem.CreditValue Then
                        kp.Value2 = CDec(0.ToString("0.00"))
                    End If

            End Select
            waitCalc = False
        Catch ex As Exception

            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            waitrefresh = False
        End Try

    End Sub


    ''' <summary>
    ''' The card part is the second keypad value taken as is.
    ''' </summary>
    Public ReadOnly Property totalCreditAmount() As Decimal
        Get
            Dim myval As Decimal = 0
            myval = (myval + Me.kp.Value2)
            Return myval

        End Get
    End Property
    ''' <summary>
    ''' Cash excludes the tip: 50.00 entered with a 5.00 tip gives 45.00.
    ''' </summary>
    Public ReadOnly Property totalCashAmount() As Decimal
        Get
            Dim myval As Decimal = 0
            myval = (myval + Me.kp.Value)

            myval = myval - txtTipValue.Value
            Return myval


        End Get
    End Property
#Region " PaymentType "

    Public Property PayType() As Dramelio.Payments.PaymentOptionType
        Get
            Return m_PayType
        End Get
        Set(ByVal value As Dramelio.Payments.PaymentOptionType)
            ' Order matters: inputs are cleared, then the keypad gets the balance and a new
            ' calculator is built, so CurrentJob must not be Nothing when this runs.
            m_PayType = value
            Me.ResetValues()
            kp.EnterImage = My.Resources.Add_48
            NetTotal = CurrentJob.NetTotal
            kp.Value = JAPControl.Balance
            Me.payItem = New Dramelio.Payments.MultiPaymentCalculator(Me.NetTotal, value, True)
            Me.txtCardNo.Visible = False
            Me.lblCardNo.Visible = False
            ' Only cash-and-card shows two keypad boxes; gift card shows the card number field and
            ' hides the tip, and other types keep the tip field visible.
            Select Case value
                Case Dramelio.Payments.PaymentOptionType.CashOut
                    kp.Show2TextBoxes = False
                    kp.ShowFirstTitles = True
                    kp.FirstTitle = "Cash Amount"
                    kp.ShowHeader = True
                    kp.ShowSecondTitles = False
                    Me.CommonHeader1.Text = "Ticket Transaction [Cash]"
                    Me.txtTipValue.Visible = True
                    Me.lblTipTitle.Text = "Tips Cash:"


                Case Dramelio.Payments.PaymentOptionType.CreditCard
                    kp.Show2TextBoxes = False
                    kp.ShowHeader = True
                    kp.ShowFirstTitles = True
                    kp.FirstTitle = "CC Amount"
                    kp.ShowSecondTitles = False
                    Me.CommonHeader1.Text = "Ticket Transaction [Credit Card]"
                    Me.txtTipValue.Visible = True
                    Me.lblTipTitle.Text = "Tips Credit Card:"


                Case Dramelio.Payments.PaymentOptionType.CashAndCreditCard
                    kp.Show2TextBoxes = True
                    kp.ShowHeader = True


                    kp.ShowFirstTitles = True
                    kp.FirstTitle = "Cash Amount"
                    kp.ShowSecondTitles = True
                    kp.SecondTitle = "CC Amount"
                    Me.lblTipTitle.Text = "Tips Cash:"
                    Me.CommonHeader1.Text = "Ticket Transaction [Cash And Credit Card]"
                Case Dramelio.Payments.PaymentOptionType.GiftCard
                    kp.Show2TextBoxes = False
                    Me.txtCardNo.Visible = True
                    kp.ShowFirstTitles = True
                    kp.FirstTitle = "Gift Card Amount"
                    kp.ShowHeader = True
                    kp.ShowSecondTitles = False
                    Me.CommonHeader1.Text = "Ticket Transaction [Gift Card]"
                    Me.txtTipValue.Visible = False
                    Me.lblTipTitle.Visible = False

                Case Else
                    kp.Show2TextBoxes = False
                    Me.CommonHeader1.Text = "Ticket Transaction [" & value.ToString & "]"
                    Me.txtTipValue.Visible = True
                    Me.lblTipTitle.Text = "Tips:"

            End Select
            ' The header is prefixed with the order's display ID, e.g. "#12 Ticket Transaction
            ' [Cash]".
            CommonHeader1.Text = "#" & CurrentJob.DisplayID & " " & CommonHeader1.Text

            If kp.ShowCancel Then kp.ShowCancel = False

            kp.Focus()
            ' Values are refreshed before RefreshInterface resizes the rows for the new type.
            Me.RefreshValues()
            RefreshInterface()


        End Set

    End Property

    ''' <summary>
    ''' Shows or collapses rows 1-2 and 3-4 of the keypad table by height: gift card shows rows 1-2,
    ''' credit card and cash show rows 3-4, and every other type collapses all four.
    ''' </summary>
    Private Sub RefreshInterface()
        Select Case Me.PayType
            Case Dramelio.Payments.PaymentOptionType.GiftCard

                TblLytKeyPad.RowStyles(1).Height = 28
                TblLytKeyPad.RowStyles(2).Height = 38
                TblLytKeyPad.RowStyles(3).Height = 0
                TblLytKeyPad.RowStyles(4).Height = 0
            Case Dramelio.Payments.PaymentOptionType.CreditCard, Dramelio.Payments.PaymentOptionType.CashOut
                TblLytKeyPad.RowStyles(1).Height = 0
                TblLytKeyPad.RowStyles(2).Height = 0
                TblLytKeyPad.RowStyles(3).Height = 28
                TblLytKeyPad.RowStyles(4).Height = 38
            Case Else
                TblLytKeyPad.RowStyles(1).Height = 0
                TblLytKeyPad.RowStyles(2).Height = 0
                TblLytKeyPad.RowStyles(3).Height = 0
                TblLytKeyPad.RowStyles(4).Height = 0

        End Select
        TblLytKeyPad.Invalidate()
    End Sub

    ''' <summary>
    ''' Choosing a type on the list configures the keypad and switches to its panel.
    ''' </summary>
    Private Sub SelectPayament_Click(ByVal type As Dramelio.Payments.PaymentOptionType) Handles PaymentListPanel1.PayTypeChanged
        PayType = type
        Me.PnlPagesControl1.SelectedPanel = Me.TblLytKeyPad

    End Sub

#End Region

    ''' <summary>
    ''' The debug buttons stay visible only in master debug; otherwise both are hidden after the
    ''' keypad and header styling is applied.
    ''' </summary>
    Private Sub PreInit()
        CommonHeader1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.color9
        CommonHeader1.RenderType = Dramelio.Controls.ButtonRenderType.RenderType1

        CommonHeader1.TextAlign = ContentAlignment.MiddleCenter
        kp.Show2TextBoxes = False
        kp.ShowFirstTitles = False
        kp.ShowSecondTitles = False
        kp.ShowHeader = False
        kp.KeysForeColor = Color.Black
        kp.UseDefaultFocusColors = True
        btn2.Visible = True
        If Dramelio.POS.UI.basePOSPreferences.IsMasterDebug Then
            Return
        End If
        btn2.Visible = False
        Button1.Visible = False

    End Sub

    Public Sub New(ByVal Parent As ITableHolder)
        MyBase.New()

        ' Assigned before InitializeComponent so CurrentJob is already readable by anything that
        ' runs afterwards.
        ParentController = Parent

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PreInit()

        JAPControl.ParentHolder = ParentController

        ' Reading MyForm here creates the host form and docks this control inside it, so every
        ' instance gets a host form.
        MyForm.Invalidate()
        MyForm.Update()
    End Sub

    ''' <summary>
    ''' Lazily creates a maximized master form holding this control, and creates a new one when the
    ''' previous form was disposed.
    ''' </summary>
    Private ReadOnly Property MyForm() As Form
        Get
            If m_Myform Is Nothing OrElse m_Myform.IsDisposed Then
                m_Myform = New Dramelio.POS.UI.Forms.frmMaster

                m_Myform.Controls.Add(Me)
                Me.Dock = DockStyle.Fill
                m_Myform.WindowState = FormWindowState.Maximized

            End If
            Return m_Myform

        End Get
    End Property
    ''' <summary>
    ''' Clears the error state and tip, reloads the payment list and refreshes, then blocks in
    ''' ShowDialog; GoBack sets OK and CancelChanges sets Cancel, and the DialogResult is returned
    ''' as the MsgBoxResult with the same numeric value.
    ''' </summary>
    Private Function Showing() As MsgBoxResult
        MyForm.KeyPreview = True
        lblError.Text = ""
        lblError.Visible = False
        lblError.Padding = New Padding(15, 0, 3, 4)
        MyForm.DialogResult = DialogResult.None
        txtTipValue.Value = 0.0
        PaymentListPanel1.ReLoad()
        RefreshValues()
        Return MyForm.ShowDialog
    End Function

    ''' <summary>
    ''' Does the same preparation as Showing without opening a dialog, for embedded use, and also
    ''' resets the card reader and the order's applied payments.
    ''' </summary>
    Friend Sub PreShowing()
        CardReader.Invalidate()
        ParentController.CurrentJob.AppliedPayments.Reset()
        JAPControl.ParentHolder = ParentController
        Me.btnAddAnotherPMT.Visible = False
        MyForm.KeyPreview = True
        lblError.Text = ""
        lblError.Visible = False
        lblError.Padding = New Padding(15, 0, 3, 4)
        MyForm.DialogResult = DialogResult.None
        txtTipValue.Value = 0.0
        PaymentListPanel1.ReLoad()
        RefreshValues()
    End Sub
    Private Delegate Sub del()
    ''' <summary>
    ''' Resets the order's applied payments and rebinds the parent; off the UI thread it queues
    ''' Showing with BeginInvoke and returns the current value of result without waiting.
    ''' </summary>
    Public Function ShowInForm(Parent As ITableHolder) As MsgBoxResult
        Parent.CurrentJob.AppliedPayments.Reset()
        Me.btnAddAnotherPMT.Visible = False
        ParentController = Parent
        JAPControl.ParentHolder = ParentController
        If Me.InvokeRequired Then
            Dim d As New del(AddressOf Showing)

            Me.BeginInvoke(d)
            Return Me.result
        Else

            Return Showing()
        End If
    End Function


    ''' <summary>
    ''' Does nothing while the card reader is busy, and a positive balance raises an error shown as
    ''' a message box; a data version conflict still leaves the screen after its message, while
    ''' other errors keep it open.
    ''' </summary>
    Private Sub FinalizePmt()
        Try

            If Me.CardReader.IsBusy Then Return
            If JAPControl.Balance > 0 Then
                Throw New Dramelio.Exceptions.TORVARAExecption("Not enough funds to pay the bill")
            End If

            Me.CurrentJob.Close()
            GoBack()

        Catch ex As Dramelio.Exceptions.DataVersionChangedException

            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
            GoBack()
        Catch ex As Exception

            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Embedded mode hides the block (its card reader then leaves swipes to the order screen's) and
    ''' hands off to the parent, whose SaveClose handler goes back and prints the check. Otherwise
    ''' the hosting form is hidden with OK before any drawer or change window appears.
    ''' </summary>
    Private Sub GoBack()
        If ParentController.UseMultiPMTControl Then
            ParentController.ShowPaymentComplete()
            Me.Hide()
            RaiseSaveClose(Me, False)


        Else
            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
            Me.ParentForm.Hide()

            ' The drawer opens only for cash or cash-and-card with a positive net total, and the
            ' change window appears unless the employee's UseChangeWindow setting is other than 1
            ' (default "1").
            If CurrentJob.NetTotal > 0 AndAlso (Me.PayType = Dramelio.Payments.PaymentOptionType.CashOut Or Me.PayType = Dramelio.Payments.PaymentOptionType.CashAndCreditCard) Then
                Dramelio.Common.thisMachineSettings.RecieptStation.OpenDrawer()
                If Dramelio.Data.AConv.ToInt(Dramelio.Model.Employees.EmployeeExtenstion.GetSettingValue(Dramelio.Common.Services.CurrentUser, "UseChangeWindow", "1")) = 1 Then
                    ' The change window is given the total of cash payments applied to the order.
                    Dim pmt As New PaymentCompleteBlk(Me.CurrentJob.AppliedPayments.GetPMTTotal(Dramelio.Payments.PaymentOptionType.CashOut))

                    pmt.ShowInform()
                End If
            End If
            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
        End If


    End Sub

    ''' <summary>
    ''' Clears both keypad amounts, the tip and the card number.
    ''' </summary>
    Private Sub ResetValues()
        kp.Value = 0
        kp.Value2 = 0
        txtTipValue.Value = 0
        txtCardNo.Text = ""


    End Sub

    ''' <summary>
    ''' Handles Enter (and swipes confirmed through PerformEnter); the wait cursor doubles as the
    ''' busy flag.
    ''' </summary>
    Private Sub KP_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles kp.EnterClicked
        If Me.Cursor Is Cursors.WaitCursor Then
            Return
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' A positive amount posts payments; zero or less only finalizes, so Enter can close an
            ' order that is already fully paid.
            If Value > 0 Then
                Select Case Me.PayType
                    Case Dramelio.Payments.PaymentOptionType.GiftCard
                        If Me.txtCardNo.Value > 0 Then

                            'card reader
                        End If

                        ' The gift card is loaded from the number typed in txtCardNo.
                        CrGiftCard = New Dramelio.Payments.GiftCard
                        CrGiftCard.Load(txtCardNo.Text)
                        JAPControl.AddPMT(Value, Me.PayType, Nothing, CrGiftCard, 0)
                    Case Dramelio.Payments.PaymentOptionType.CashOut
                        JAPControl.AddPMT(Value, Me.PayType, txtTipValue.Value)
                    ' Cash and card together post two payments: kp.Value as cash and kp.Value2 as
                    ' credit card.
                    Case Dramelio.Payments.PaymentOptionType.CashAndCreditCard
                        JAPControl.AddPMT(kp.Value, Dramelio.Payments.PaymentOptionType.CashOut, Me.txtTipValue.Value)
                        JAPControl.AddPMT(kp.Value2, Dramelio.Payments.PaymentOptionType.CreditCard, CrCreditCard, Nothing, Me.txtTipValue.Value)
                    Case Else
                        JAPControl.AddPMT(Value, Me.PayType, CrCreditCard, Nothing, Me.txtTipValue.Value)

                End Select
                ' After posting, the inputs are cleared and SetBalance shows the remainder; a zero
                ' balance closes the order, otherwise the list reopens for the next payment.
                Me.ResetValues()
                Me.RefreshValues()
                SetBalance()
                If JAPControl.Balance = 0 Then
                    FinalizePmt()

                Else
                    Me.PnlPagesControl1.SelectedPanel = Me.PaymentListPanel1

                End If
            Else
                If JAPControl.Balance = 0 Then
                    FinalizePmt()
                End If

            End If
        Catch ex As Exception

            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            Me.Cursor = Cursors.Default
            lblError.Text = ""
            ' Clearing the card references means a swipe's card is used for one posting only.
            CrCreditCard = Nothing
            CrGiftCard = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Status phrases make the label visible; any other text pops a critical message box and hides
    ''' the label, and empty text just hides it.
    ''' </summary>
    Private Sub lblError_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblError.TextChanged
        If lblError.Text <> "" Then
            If lblError.Text <> ProcessingPhrase And lblError.Text <> ReadingCardPhraze Then
                Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(lblError.Text, MsgBoxStyle.Critical)
                lblError.Visible = False

            Else
                lblError.Visible = True
            End If
        Else
            lblError.Visible = False

        End If
        lblError.Refresh()
    End Sub

    ''' <summary>
    ''' The timer runs only while the label is visible, so each status message is cleared on its
    ''' next tick.
    ''' </summary>
    Private Sub lblError_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblError.VisibleChanged
        If lblError.Visible Then
            tmrError.Enabled = True
            lblError.BringToFront()

        Else
            tmrError.Enabled = False

        End If


    End Sub

    ''' <summary>
    ''' Clearing the text hides the label through lblError_TextChanged and re-enables the keypad.
    ''' </summary>
    Private Sub tmrError_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrError.Tick
        lblError.Text = ""
        ChangeEnabled(True)

    End Sub

    ''' <summary>
    ''' The case is updated first. Finish closes only when the balance is exactly 0 (GoBack raises
    ''' SaveClose), otherwise it cancels and raises SaveClose.
    ''' </summary>
    Private Sub btnFinish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinish.Click
        ParentController.UpdateCase(False)
        If JAPControl.Balance = 0 Then

            FinalizePmt()
        Else
            CancelChanges()

            RaiseSaveClose(Me, False)
        End If

    End Sub

    Private Sub btnAddAnotherPMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAnotherPMT.Click
        Me.PnlPagesControl1.SelectedPanel = Me.PaymentListPanel1

    End Sub

    ''' <summary>
    ''' The "add another payment" button is offered only while the keypad panel is showing.
    ''' </summary>
    Private Sub PnlPagesControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PnlPagesControl1.SelectedIndexChanged
        If Me.PnlPagesControl1.SelectedPanel Is Me.TblLytKeyPad Then
            Me.btnAddAnotherPMT.Visible = True
            kp.Focus()
        ElseIf Me.PnlPagesControl1.SelectedPanel Is Me.PaymentListPanel1 Then

            Me.btnAddAnotherPMT.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' In embedded mode the block is just hidden; hosted in its own form, the form is hidden with
    ''' Cancel as its result.
    ''' </summary>
    Private Sub CancelChanges()


        If ParentController.UseMultiPMTControl Then

            Me.Hide()
            Me.SendToBack()
        Else
            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.ParentForm.Hide()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        CancelChanges()


    End Sub

    Private Sub txtTipValue_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipValue.VisibleChanged
        lblTipTitle.Visible = txtTipValue.Visible

    End Sub

    Private Sub txtCardNo_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardNo.VisibleChanged
        lblCardNo.Visible = txtCardNo.Visible

    End Sub

    ''' <summary>
    ''' JAPControl raises this when its payments change, so the balance label and keypad follow.
    ''' </summary>
    Private Sub JAPControl_RefreshValue() Handles JAPControl.RefreshValue


        RefreshValues()
        SetBalance()
    End Sub

    ''' <summary>
    ''' Writes the remaining balance to the keypad only while the keypad panel is showing.
    ''' </summary>
    Private Sub SetBalance()
        If Me.PnlPagesControl1.SelectedPanel Is Me.TblLytKeyPad Then
            kp.Value = JAPControl.Balance
        End If
    End Sub

    ''' <summary>
    ''' In cash-and-card mode the card part becomes net total minus cash, floored at zero: net 80
    ''' with cash 30 gives 50, and cash 100 gives 0; it uses NetTotal, not the remaining balance.
    ''' </summary>
    Private Sub kp_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles kp.TextChanged
        If IsNothing(Me.ParentController) OrElse IsNothing(Me.CurrentJob) Then
            Exit Sub
        End If
        If kp.Value < 0 Then Console.WriteLine("")
        If waitrefresh Then Exit Sub
        Try
            If PayType = Dramelio.Payments.PaymentOptionType.CashAndCreditCard Then
                Dim otherAmount As Decimal = CurrentJob.NetTotal - kp.Value
                If otherAmount < 0 Then
                    otherAmount = 0
                End If
                waitrefresh = True
                kp.Text2 = otherAmount
            End If

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        Finally
            waitrefresh = False
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of kp_TextChanged: the cash part becomes net total minus card, floored at zero, with
    ''' waitrefresh blocking the reverse update.
    ''' </summary>
    Private Sub kp_TextChanged2(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles kp.TextChanged2
        If IsNothing(Me.ParentController) OrElse IsNothing(Me.CurrentJob) Then
            Exit Sub
        End If
        If waitrefresh Then Exit Sub
        Try
            If PayType = Dramelio.Payments.PaymentOptionType.CashAndCreditCard Then
                Dim otherAmount As Decimal = CurrentJob.NetTotal - kp.Value2
                If otherAmount < 0 Then
                    otherAmount = 0
                End If
                waitrefresh = True
                kp.Text = otherAmount
            End If
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        Finally
            waitrefresh = False
        End Try

    End Sub

    Private Sub TblLytKeyPad_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TblLytKeyPad.SizeChanged
        ' Horizontal padding is 10% of the width on each side, e.g. 60 pixels at a width of 600.
        Me.TblLytKeyPad.Padding = New Padding(CInt(Me.TblLytKeyPad.Width * 10 / 100), 10, _
                                              CInt(Me.TblLytKeyPad.Width * 10 / 100), 10)
    End Sub

    ''' <summary>
    ''' Each split button's Tag holds its divisor; a net total of 100 split by 3 gives 33.33 in the
    ''' keypad, and conversion or division errors are ignored.
    ''' </summary>
    Private Sub btnSplitBy5_Click(sender As System.Object, e As System.EventArgs) Handles btnSplitBy5.Click, _
        btnSplitBy4.Click, _
        btnSplitBy3.Click, _
        btnSplitBy2.Click
        Try
            Dim split As Decimal = System.Convert.ToDecimal(sender.tag)
            Dim val As Decimal = Me.CurrentJob.NetTotal / split
            kp.Value = Decimal.Round(val, 2)

        Catch ex As Exception


        End Try

    End Sub


#End Region

End Class
