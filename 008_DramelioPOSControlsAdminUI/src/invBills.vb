Imports Dramelio.Inventory
Imports Dramelio.POS.UI.Forms

Public Class invBills
    Private th As System.Threading.Thread
    ''' <summary>
    ''' The range starts at the last three months up to today, until the options control reports new
    ''' dates.
    ''' </summary>
    Private stDate As Date = Today.AddMonths(-3)
    Private EdDate As Date = Today
    Private ReadOnly loadLock As New Object
    Private ReadOnly dateLock As New Object

Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    ' The options show the range the list is loaded for, and report it back when changed.
    ReporterOptionsV21.StartDate = stDate
    ReporterOptionsV21.EndDate = EdDate
End Sub

    Public Sub RefreshReports()
        Try
            gvBills.IsLoadingMode = True
            th = New System.Threading.Thread(AddressOf LoadBills)
            th.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LoadBills()
        Try
            ' If GetBills throws, nothing is bound and the error is shown.
            SyncLock loadLock
                Dim fromDate, toDate As Date
                SyncLock dateLock
                    fromDate = stDate
                    toDate = EdDate
                End SyncLock
                BaseControl.SetDataSource(gvBills, Bills.GetBills(fromDate, toDate), BillsBindingSource)
            End SyncLock
        Catch ex As Exception
            gvBills.BeginInvoke(New System.Windows.Forms.MethodInvoker(Sub()
                                                                           gvBills.IsLoadingMode = False
                                                                           GAMsgBox.ShowMsgbox(ex)
                                                                       End Sub))
        End Try
    End Sub

    Private Sub ReporterOptionsV21_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles ReporterOptionsV21.ParametersChanged
        SyncLock dateLock
            stDate = e.StartDate
            EdDate = e.EndDate
        End SyncLock

        ' This loads on a new thread, one load at a time, like RefreshReports.
        RefreshReports()
    End Sub

    Private Sub btnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNew.Click
        Dim sl As New SelectorBLK
        sl.AdminMode = True
        sl.Type = Dramelio.POS.UI.SelectionListType.SUPPLIERS

        If sl.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Opens receiving for the chosen supplier, dated today.
            POSTools.ShowRecieveItem(sl.ItemID, Today)
            ' The bills saved in it are listed.
            RefreshReports()
        End If
    End Sub

    Private Sub gvBills_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvBills.CellClick
    End Sub
End Class
