' Shows inventory balances in a grid, filtered by the category and warehouse the user picks.
' Clicking a warehouse selector item or a category button stores that ID and calls RefreshReports.
' RefreshReports marks the grid as loading and starts a background thread that runs LoadInventory.
' LoadInventory fetches the balance report, binds its search results to the grid, and hides the
' progress display whether or not it succeeded.
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Logging
Imports Dramelio.Reports
Imports Dramelio.POS.Controls

Public Class invItemsStatus
    ''' <summary>
    ''' Serializes loads so that overlapping refreshes from quick clicks run one after another.
    ''' </summary>
    Private ReadOnly m_LoadLock As New Object()

    Private Sub LoadInventory()
        Try
            SyncLock m_LoadLock
            ' Leaving here still runs the Finally block, so the progress display is hidden.
            If Services.ConnectionString = "" Then
                Exit Sub
            End If
            Dim Report = ReportCollection.GetReport(CustomReportType.TransactionReport, CustomReportGroupType.Balance)
            If Report IsNot Nothing Then
                ' An ID of zero or less means no filter. For example, category 0 with warehouse 3
                ' searches warehouse "3" across all categories.
                BaseControl.SetDataSource(Me.gvItemsBalance, Report.Search(Nothing, Nothing, CStr(IIf(CurrentCategoryID > 0, CurrentCategoryID, Nothing)), CStr(IIf(CurrentWarehouseID > 0, CurrentWarehouseID, Nothing)), Nothing, Nothing), Nothing)
            End If
            End SyncLock
        Catch ex As Exception
            ' Errors are logged instead of rethrown, because an exception escaping the worker
            ' thread would go unhandled.
            LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Error)
        Finally
            POSPreferences.HideProgress()
        End Try
    End Sub

    Public Sub RefreshReports()
        ' Set on the calling thread before the worker starts. Each refresh starts a new thread.
        gvItemsBalance.IsLoadingMode = True
        Dim LoadThread As System.Threading.Thread
        LoadThread = New System.Threading.Thread(AddressOf LoadInventory)
        LoadThread.Name = "Inventory Report Loader"
        LoadThread.Start()
    End Sub

    Private Sub gvItemsBalance_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles gvItemsBalance.DataBindingComplete
        ' Applied again after every binding, so the first column fills the remaining width.
        gvItemsBalance.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub
#Region "Properties"
    Private m_CurrentCategoryID As Integer
    Public Property CurrentCategoryID() As Integer
        Get
            Return m_CurrentCategoryID
        End Get
        Set(ByVal value As Integer)
            m_CurrentCategoryID = value
        End Set
    End Property

    Private m_CurrentWarehouseID As Integer
    Public Property CurrentWarehouseID() As Integer
        Get
            Return m_CurrentWarehouseID
        End Get
        Set(ByVal value As Integer)
            m_CurrentWarehouseID = value
        End Set
    End Property

#End Region
    Public Sub New()
        InitializeComponent()

        gvItemsBalance.SetDefaultTemplate()
        ' Grid columns are generated from the report's result fields.
        If Not gvItemsBalance.AutoGenerateColumns Then gvItemsBalance.AutoGenerateColumns = True

        Dock = DockStyle.Fill
        CategoryCatalog1.IsVertical = False
        CategoryCatalog1.LoadCategories()
    End Sub

    Private Sub SelectorBLK1_ItemClick(ByVal sender As System.Object, ByVal ItemID As Integer) Handles SelectorBLK1.ItemClick
        CurrentWarehouseID = ItemID
        RefreshReports()
    End Sub

    Private Sub CategoryCatalog1_CategoryClicked(ByVal sender As Dramelio.POS.Controls.CategoryButton, ByVal CategoryID As Integer) Handles CategoryCatalog1.CategoryClicked
        CurrentCategoryID = CategoryID
        RefreshReports()
    End Sub
End Class
