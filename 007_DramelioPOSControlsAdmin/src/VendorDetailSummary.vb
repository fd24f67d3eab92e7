' Shows one vendor's summary in a user control: an info grid of balance, credit and contact
' figures, the vendor's payment checks, and bills from the last 90 days. Setting Vendor clears the
' per-section loaded flags when the vendor ID changes, puts the info and bills grids into loading
' mode, and queues Loading on the thread pool. Loading marshals each loader onto the UI thread
' through Invoke, in the order info, checks, bills. Clicking a bill or check row hands the bound
' object to BasePOSTools, and an edit dialog closed with OK raises VendorSaved.
Imports Dramelio.Inventory
Imports Dramelio.Templates
Imports Dramelio.POS.UI
Imports System.Threading
Imports Dramelio.Financial.Checks

Public Class VendorDetailSummary

    Private m_Vendor As VendorAnalyzer

    Public Property Vendor() As VendorAnalyzer
        Get
            Return m_Vendor
        End Get
        Set(ByVal value As VendorAnalyzer)
            ' Assigning Nothing keeps the previous vendor and queues no load, but RefreshInterface
            ' still runs.
            If Not value Is Nothing Then
                ' Flags reset only when no vendor was set before or the ID differs. Assigning
                ' vendor 5 twice queues Loading again, but each loader exits early and the grids
                ' keep their data.
                If m_Vendor Is Nothing OrElse value.VendorID <> m_Vendor.VendorID Then
                    billsLoaded = False
                    checksLoaded = False
                    infoLoaded = False
                    unusedLoadFlag = False
                End If
                m_Vendor = value
                Me.gvBills.IsLoadingMode = True
                Me.gvInfo.IsLoadingMode = True
                ThreadPool.QueueUserWorkItem(AddressOf Loading)

            End If


            RefreshInterface()
        End Set
    End Property
    ''' <summary>
    ''' billsLoaded guards bills, checksLoaded guards checks and infoLoaded guards the info grid.
    ''' </summary>
    Private billsLoaded As Boolean = False

    Private checksLoaded As Boolean = False
    Private Sub LoadBills()
        If billsLoaded Then Exit Sub
        ' Bills are fetched for the window from 90 days before today through today.
        BillsBindingSource.DataSource = Vendor.GetBills(Today.AddDays(-90), Today)
        billsLoaded = True
    End Sub

    Private infoLoaded As Boolean
    Private Sub LoadInfo()
        If infoLoaded Then Exit Sub

        ' Four fixed rows, each pairing a vendor figure with a contact or payment detail, are
        ' bound to the info grid.
        Dim items As New List(Of ItemObject)
        items.Add(New ItemObject("Balance", Vendor.Balance, "Phone: ", Vendor.Info.Phone, 0))
        items.Add(New ItemObject("Credit limit", Vendor.Account.CreditLimit, "Fax: ", Vendor.Info.Fax, 0))
        items.Add(New ItemObject("Last Bill Date", Vendor.LastBillDate, "Address: ", Vendor.Info.FullAddress, 0))
        items.Add(New ItemObject("Last Payment Date", Vendor.LastPaymentDate, "Last Payment Amount ", Vendor.LastPaymentAmount, 0))

        ItemObjectBindingSource.DataSource = items

        infoLoaded = True
    End Sub
    Private unusedLoadFlag As Boolean
    Private Sub LoadChecks()
        If checksLoaded Then Exit Sub
        ' Checks are fetched without any date window.
        Dim checks As CheckCollection = Vendor.GetPaymentChecks

        ChecksBindingSource.DataSource = checks
        checksLoaded = True
    End Sub
    Private Delegate Sub workerDelg()
    ''' <summary>
    ''' Runs on a pool thread. Invoke blocks until the UI thread finishes each loader, so the
    ''' loaders run one after another. Invoke passes a loader's exception back to this thread, so a
    ''' failure is logged and the loaders after it are skipped.
    ''' </summary>
    Private Sub Loading()
        Try
            Try
                If Me.gvInfo.InvokeRequired Then
                    Dim del As New workerDelg(AddressOf LoadInfo)
                    Me.gvInfo.Invoke(del)
                Else
                    LoadInfo()
                End If

                If Me.gvPayments.InvokeRequired Then
                    Dim del As New workerDelg(AddressOf LoadChecks)
                    Me.gvPayments.Invoke(del)
                Else
                    LoadChecks()
                End If

                If Me.gvBills.InvokeRequired Then
                    Dim del As New workerDelg(AddressOf LoadBills)
                    Me.gvBills.Invoke(del)
                Else
                    LoadBills()
                End If

            Catch ex As Exception
                Logging.LogItems.Add(ex.Message, Dramelio.ActionType.Action)
            End Try

        Finally


            ' The finally block runs after logging as well, so a failed load does not leave these
            ' grids in loading mode.
            Me.gvInfo.IsLoadingMode = False
            Me.gvBills.IsLoadingMode = False
        End Try

    End Sub
    ''' <summary>
    ''' Raised when the shown vendor was edited and saved, so the vendor list shows the change.
    ''' </summary>
    Public Event VendorSaved()
    Private Sub btnEditVendor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditVendor.Click
        Dim blk As New VendorEditBlk(Vendor.VendorID)
        Try

            ' Only an OK result raises VendorSaved; cancelling leaves listeners uninformed.
            If blk.ShowControlInForm() = DialogResult.OK Then RaiseEvent VendorSaved()

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ReporterOptions1.BackColor = Color.Gainsboro
        gvBills.SetDefaultTemplate()
        gvPayments.SetDefaultTemplate()

    End Sub
    Public Sub New(ByVal VendorID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        gvBills.SetDefaultTemplate()
        gvPayments.SetDefaultTemplate()

        ' Add any initialization after the InitializeComponent() call.
        Me.ReporterOptions1.BackColor = Color.Gainsboro

        ' The Vendor setter starts the background load while the control is still being
        ' constructed.
        Vendor = New VendorAnalyzer(VendorID)
    End Sub
    Private Sub gvBills_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvBills.CellClick
        Try

            ' A RowIndex of -1 means the header row was clicked, which has no bound item.
            If e.RowIndex < 0 Then Exit Sub

            ' DataBoundItem is the Bill object the binding source supplied for that row.
            Dim selectedBill As Bill = gvBills.Rows(e.RowIndex).DataBoundItem

            BasePOSTools.RaiseShowBillEvent(selectedBill)

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub

    Private Sub gvPayments_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPayments.CellClick
        Try

            If e.RowIndex < 0 Then Exit Sub

            Dim selectedCheck As Check = gvPayments.Rows(e.RowIndex).DataBoundItem
            ' Only the check's ID is passed on, not the Check object itself.
            BasePOSTools.EditExpenseCheck(selectedCheck.CheckID)

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub
    Private Sub RefreshInterface()
    End Sub

    ''' <summary>
    ''' Runs on every invalidation of the control.
    ''' </summary>
    Private Sub VendorDetailSummary_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        RefreshInterface()
    End Sub
End Class
