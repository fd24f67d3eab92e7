''' <summary>
''' Lists active vendors in a grid and shows a detail summary for whichever vendor row is clicked.
''' PreLoad starts a background thread that runs GetVendors to fetch and bind the list. The
''' constructor, adding a vendor, saving one in the summary, and making a payment all call PreLoad
''' to refresh. thLoading holds the most recent load thread.
''' </summary>
Public Class VendorCenterBlk

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PreLoad()
    End Sub

    Private Sub PreLoad()
        gvVendors.SetDefaultTemplate()
        gvVendors.AlternatingRowsDefaultCellStyle = Nothing
        gvVendors.IsLoadingMode = True

        Try
            ' Aborts any earlier load still running so only the newest refresh binds the grid;
            ' errors from aborting are ignored.
            If thLoading IsNot Nothing Then
                thLoading.Abort()
            End If
        Catch ex As Exception

        End Try
        thLoading = Common.Services.GetNewThread(New Common.Services.AsyncDelgNoParms(AddressOf GetVendors))
        thLoading.Start()
    End Sub
    Private thLoading As System.Threading.Thread

    Private Sub btnAddVendor_Click(sender As Object, e As System.EventArgs) Handles btnAddVendor.Click
        Try
            Dim frm As New VendorEditBlk
            If frm.ShowControlInForm = Windows.Forms.DialogResult.OK Then
                PreLoad()
            End If
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub VendorDetailSummary1_VendorSaved() Handles VendorDetailSummary1.VendorSaved
        PreLoad()
    End Sub

    Private Sub gvVendors_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvVendors.CellClick
        Try
            ' Header clicks report row index -1, which has no bound vendor.
            If e.RowIndex < 0 Then Exit Sub
            Dim vendor As dramelio.Inventory.Vendor = gvVendors.Rows(e.RowIndex).DataBoundItem
            ' Narrows the first column to 20, leaving more room for the detail summary.
            TableLayoutPanel1.ColumnStyles(0).Width = 20
            If vendor IsNot Nothing Then

                VendorDetailSummary1.Vendor = New dramelio.Inventory.VendorAnalyzer(vendor.VendorID)

            End If

        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub


    Private Sub GetVendors()
        Try
            Dim lstvendors = dramelio.Inventory.Vendors.GetActiveVendors
            For I = 0 To lstvendors.Count - 1
                ' Reads each Balance on the worker thread before binding, so its getter runs off
                ' the UI thread.
                Dim balance = lstvendors(I).Balance
            Next
            POS.UI.Forms.BaseControl.SetDataSource(gvVendors, lstvendors, VendorsBindingSource)

        Catch ex As Exception
            ' Errors are logged rather than shown because this runs on the background thread.
            Logging.LogItems.Add(ex.Message, ActionType.FormError)

        End Try
    End Sub

    Private Sub btnMakePayment_Click(sender As System.Object, e As System.EventArgs) Handles btnMakePayment.Click
        ' The admin center is modal, so the vendor is picked and the payment written in dialogs
        ' over it, not in the main window behind it.
        Dim sel As New Dramelio.POS.UI.Forms.SelectorV3 With {.SelType = SelectionType.Selector, .Type = SelectionListType.Vendors}
        sel.LoadControls()
        If sel.ShowInform() = DialogResult.OK Then BasePOSTools.AddVendorPayment(sel.ItemID, "", 0)
        ' Refreshes even when the selector is cancelled.
        PreLoad()
    End Sub
End Class
