' A user control for entering a bill received from a vendor. It builds a Bill for a vendor and
' this machine's warehouse, and adds items chosen in the items menu once each is confirmed in an
' options dialog. Saving can then record a payment for a new bill, or re-edit the checks paying an
' existing one. All handlers share the bill held in CrBill. The control can also host itself in a
' modal master form through ShowDialog.
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.Catalog

Imports Dramelio.Inventory
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Financial
Imports Dramelio.Financial.Checks
Imports Dramelio.POS.Controls.Admin

Public Class ReceivedBillBlock

    ''' <summary>
    ''' Backing field for CrBill, read by the save, payment and item handlers.
    ''' </summary>
    Dim m_Bill As Bill


    ''' <summary>
    ''' The setter pushes each new bill to the viewer and hides the add buttons again, so assigning
    ''' a bill both refreshes the grid and keeps manual adding off.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property CrBill() As Bill
        Get
            Return m_Bill
        End Get
        Set(ByVal value As Bill)
            m_Bill = value
            BillItemsViewer.CrBill = value
            ItemsMenuBlock1.btnAdd.Visible = False
            ItemsMenuBlock1.btnAddSpItem.Visible = False
        End Set
    End Property

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' The host form is hidden, not closed, so MyMasterForm keeps reusing it until it is
        ' disposed; unsaved changes stay in CrBill.
        ParentForm.Hide()
    End Sub

    Public Sub New(ByVal VendorID As Integer, ByVal DueDate As Date)

        ' This call is required by the designer.
        InitializeComponent()

        ' With no connection string the constructor stops here, leaving CrBill as Nothing.
        If Services.ConnectionString = "" Then Exit Sub

        Dim b As New Bill
        b.VendorID = VendorID
        b.WareHouseID = thisMachineSettings.WareHouseID

        ' preload runs before the bill is set; the CrBill setter then hides the add buttons a
        ' second time.
        preload()

        CrBill = b
    End Sub


    ''' <summary>
    ''' Sets button icons and hides the add buttons; any exception after the connection check is
    ''' swallowed.
    ''' </summary>
    Private Sub preload()

        ItemsMenuBlock1.btnAdd.Visible = False
        ItemsMenuBlock1.btnAddSpItem.Visible = False

        btnBack.Image = My.Resources.Symbol_Security_48
        btnSettle.Image = My.Resources.Save_As_48
        btnSettleCustom.Image = My.Resources.Save_48

        Try
            If Services.ConnectionString = "" Then Exit Sub

            'Fill Categories
            Dim list As New List(Of LineItemType)
            list.Add(LineItemType.VendorProduct)

        Catch ex As Exception

        End Try

    End Sub


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        preload()

    End Sub
    ''' <summary>
    ''' Lazily builds the modal host form, moves this control into it filled to size, and rebuilds
    ''' it once the previous one is disposed.
    ''' </summary>
    Private ReadOnly Property MyMasterForm() As frmMaster
        Get
            If m_MyMasterForm Is Nothing OrElse m_MyMasterForm.IsDisposed Then

                m_MyMasterForm = New frmMaster
                m_MyMasterForm.ShowInTaskbar = False
                m_MyMasterForm.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
                m_MyMasterForm.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
                m_MyMasterForm.Controls.Add(Me)
                m_MyMasterForm.IsModal = True
                Me.Dock = System.Windows.Forms.DockStyle.Fill
            End If
            Return m_MyMasterForm
        End Get
    End Property

    Private m_MyMasterForm As frmMaster

    Public Overloads Function ShowDialog() As System.Windows.Forms.DialogResult
        Return MyMasterForm.ShowDialog()
    End Function


    Private Sub ItemsMenuBlock1_CategoriesLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemsMenuBlock1.CategoriesLoaded

    End Sub

    ''' <summary>
    ''' The item is built against the current bill but joins BillItems only if the options dialog
    ''' returns OK. Reassigning the bill to the viewer then refreshes its display.
    ''' </summary>
    Private Sub ItemsSelector_LineItem_Clicked(ByVal sender As Object, ByVal qty As Integer, ByVal ItemID As Integer) Handles ItemsMenuBlock1.LineItem_Clicked
        Try
            Dim bl As New BillItem(CrBill)
            bl.LineItemID = ItemID
            bl.Qty = qty

            Dim frm As New BillItemOptions(bl)

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                CrBill.BillItems.Add(bl)
                BillItemsViewer.CrBill = CrBill
            End If

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Try
            SaveME()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub SaveME()
        ' Only an unsaved bill (BillID 0) with a zero net total is refused; an existing bill may
        ' be saved at zero.
        If CrBill.BillID = 0 AndAlso CrBill.NetTotal = 0 Then Throw New Exception("The Bill is empty ")

        ' Newness is decided before Save, since both branches below depend on the state the bill
        ' had before saving.
        Dim IsNewBill As Boolean = True

        If CrBill.BillID > 0 Then IsNewBill = False

        CrBill.Save()

        ' A new bill answered Yes gets one vendor payment for its full net total. A new bill
        ' answered No matches neither branch, so no payment is made.
        If IsNewBill AndAlso GAMsgBox.ShowMsgbox("Do you want to pay it now ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            BasePOSTools.AddVendorPayment(CrBill.VendorID, "Payment For Bill #" & CrBill.BillID, CrBill.NetTotal)

        Else

            If Not IsNewBill AndAlso GAMsgBox.ShowMsgbox("Do you want to Change the payment for this Bill ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                ' Each payment's check is edited in turn, then the bill is saved again.
                For i As Integer = 0 To CrBill.Payments.Count - 1
                    EditExpenseCheck(CrBill.Payments(i).CheckID)
                Next

                CrBill.Save()

            End If
        End If

    End Sub

    ''' <summary>
    ''' A zero ID throws. A user without Modify rights on "Expenses" sees no form, and nothing
    ''' changes.
    ''' </summary>
    Public Sub EditExpenseCheck(ByVal ChkID As Integer)

        If ChkID = 0 Then Throw New Exception("There is no Check with this #" & ChkID)

        Dim editedCheck As New Check(ChkID)


        If Services.CurrentUser.IsAuthorized(Dramelio.ActionType.Modify, "Expenses") Then

            Dim EditForm As New SpecialEntryBlock
            EditForm.Mode = SpecialEntryBlock.SpecialEntryMode.EditExpense


            EditForm.txtComment.Text = editedCheck.Memo

            EditForm.AccountID = editedCheck.ToAccount
            EditForm.txtCheckNum.Text = editedCheck.CheckNum
            ' The check's source account preselects the payment type.
            EditForm.cboayType.SelectedValue = editedCheck.FromAccount
            EditForm.txtPrice.Text = editedCheck.Value

            If EditForm.ShowDialog = DialogResult.OK Then

                editedCheck.CheckNum = EditForm.CheckNum

                ' Only payment-type checks also update the vendor's payment record, using the
                ' edited account, price and comment.
                If editedCheck.Type = CheckType.RecievePayment Or editedCheck.Type = CheckType.SendPayment Then

                    CrBill.Vendor.EditPayment(ChkID, CInt(EditForm.cboayType.SelectedValue), CrBill.BillID, EditForm.Price, EditForm.txtComment.Text, editedCheck.PrintDate, editedCheck.CheckNum)

                End If


                ' Each expense line gets its share of the new price in proportion to its old
                ' amount. For example, lines of 40 and 60 with price 120 become 48 and 72.
                editedCheck.Expenses.SpreadTotal(EditForm.Price)
                editedCheck.Value = EditForm.Price

                editedCheck.Save()
            End If


        End If

    End Sub


    Private Sub btnSettleCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettleCustom.Click
        Try
            SaveME()
            ' Hiding the host ends the dialog once saving succeeds; a failed save keeps it open.
            ParentForm.Hide()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnSettlePrintNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettle.Click
        Try
            SaveME()

            ' The window is still in its ShowDialog: it takes the next, empty bill itself.
            CrBill = New Bill With {.WareHouseID = thisMachineSettings.WareHouseID}
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVoid.Click
        ' The current row is deleted from storage and from the binding source. RefreshInfo runs
        ' even when no row is selected.
        Dim selectedItem As BillItem = BillItemsViewer.BillItemsBindingSource.Current
        If selectedItem IsNot Nothing Then
            selectedItem.Delete()
            BillItemsViewer.BillItemsBindingSource.Remove(selectedItem)
        End If
        BillItemsViewer.RefreshInfo()
    End Sub

End Class
