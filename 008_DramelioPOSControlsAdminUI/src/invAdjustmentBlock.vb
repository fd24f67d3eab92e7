' A user control that lists inventory adjustment rows for the selected category and warehouse.
' From the list the user can open an adjustment dialog for one row, or offset every negative
' balance in one pass. Category and warehouse selections, whether made in the combo boxes or
' through the selector and catalog handlers, all end in InnerRefReport, which rebinds the grid.
' The waiting and init flags keep combo changes from reloading the grid before Load finishes or
' while a reload is running.
Imports System.Data
Imports System.Linq

Imports Dramelio.API
Imports Dramelio.Inventory
Imports Dramelio.POS
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Common.Services

Partial Public Class invAdjustmentBlock

    Public Sub RefreshReports()
        
    End Sub

    Private Sub InnerRefReport()
        Try
            gvAdj.IsLoadingMode = True
            gvAdj.DataSource = Nothing
            ' The report lookup only acts as a gate: the grid is bound only when a standard
            ' inventory-adjustment report exists, and otherwise it stays empty because its
            ' DataSource was just cleared.
            Dim rpt As Reports.Report = Reports.ReportCollection.GetReport(EnuReportCategory.InventoryAdjustment, Reports.CustomReportGroupType.StandardReports)
            If Not rpt Is Nothing Then
                BaseControl.SetDataSource(Me.gvAdj, InventoryAdjEntry.GetInventoryAdjReport(CurrentCategoryID, CurrentWarehouseID), Nothing)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Property CurrentCategoryID() As Integer
        Get
            Return Me.cboCat.SelectedValue
        End Get
        Set(ByVal value As Integer)
            Me.cboCat.SelectedValue = value
        End Set
    End Property

    Public Property CurrentWarehouseID() As Integer
        Get
            Return Me.cboWarehouse.SelectedValue
        End Get
        Set(ByVal value As Integer)
            Me.cboWarehouse.SelectedValue = value
        End Set
    End Property


    Private Sub gvAdj_CellClick( _
                               ByVal sender As System.Object, _
                               ByVal e As System.Windows.Forms.DataGridViewCellEventArgs _
                               ) _
    Handles gvAdj.CellClick
        ' Only clicks in the last column act, and only on data rows, since the header row has
        ' index -1.
        If e.ColumnIndex = Me.gvAdj.Columns.Count - 1 AndAlso e.RowIndex >= 0 Then
            Dim drv As DataRowView = gvAdj.Rows(e.RowIndex).DataBoundItem
            ' A row without a warehouse cannot be adjusted, so the dialog is never opened for it.
            If IsDBNull(drv("WarehouseID")) OrElse drv("warehouseid") = 0 Then
                GAMsgBox.ShowMsgbox("Please Select Warehouse to adjust", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim frmItem As New InventoryAdjItem
            frmItem.InvAdjEntry.LineItemID = drv("ID")
            frmItem.InvAdjEntry.WareHouseID = drv("WarehouseID")
            ' The grid is reloaded only when the dialog returns OK, so a cancelled dialog leaves
            ' the rows as they were.
            If frmItem.ShowKeyBoardForm = Windows.Forms.DialogResult.OK Then
                Me.reload()
            End If
        End If
    End Sub

    Private Sub gvAdj_DataBindingComplete( _
                                           ByVal sender As System.Object, _
                                           ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs _
                                           ) _
    Handles gvAdj.DataBindingComplete
        gvAdj.Columns(0).Visible = False
        gvAdj.Columns(1).Visible = False
        ' This assumes the bound data has at least four columns.
        gvAdj.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

    End Sub

    Public Sub ResetAll()
        If gvAdj.DataSource Is Nothing Then Exit Sub
        ' The progress total is the row count, and every row advances it by one, including rows
        ' that need no change.
        POSPreferences.ShowProgress(gvAdj.DataSource.Rows.count)
        Try
            ' DataSource is late-bound here and must expose Rows of DataRow.
            For Each drv As DataRow In gvAdj.DataSource.Rows
                If IsDBNull(drv("WarehouseID")) OrElse drv("warehouseid") = 0 Then
                    GAMsgBox.ShowMsgbox("Please Select Warehouse to adjust", MsgBoxStyle.Information)
                    ' The first row without a warehouse stops the whole pass, and rows saved
                    ' before it stay saved.
                    Exit Sub
                End If
                Dim frmItem As New InventoryTransferItem
                frmItem.LineItemID = drv("ID")
                frmItem.WareHouseID = drv("WarehouseID")

                If frmItem.CurrentBalance < 0 Then
                    ' Qty gets the size of the negative balance: a balance of -5 gives QtyOut -5
                    ' and Qty 5. Rows with a zero or positive balance are not saved.
                    Dim QtyOut As Decimal = frmItem.CurrentBalance - 0
                    frmItem.Qty = QtyOut * -1
                    frmItem.Save()
                End If
                POSPreferences.UpdateProgress(1, "Adjusting :" & frmItem.ItemName)
            Next
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' This runs even after an early Exit Sub or an error, so the progress display always
            ' closes.
            POSPreferences.HideProgress()
        End Try

    End Sub
    Private Sub SelectorBLK1_ItemClick(ByVal sender As Object, ByVal ItemID As Integer)
        ' The combo is set first because InnerRefReport reads the ID back through
        ' CurrentWarehouseID.
        Me.CurrentWarehouseID = ItemID
        InnerRefReport()
    End Sub

    Private Sub CategoryCatalog1_CategoryClicked(ByVal sender As Controls.CategoryButton, ByVal CategoryID As Integer)
        CurrentCategoryID = CategoryID
        InnerRefReport()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

        Me.ResetAll()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.Dock = DockStyle.Fill

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' This is True for the length of a reload, so combo changes raised during it are ignored.
    ''' </summary>
    Private waiting As Boolean
    Private Sub reload()
        Try
            waiting = True
            ' Without a connection string nothing is queried, and the Finally block still clears
            ' waiting.
            If ConnectionString = "" Then Exit Sub

            InnerRefReport()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)

        Finally
            waiting = False
        End Try
    End Sub

    Private Sub invAdjustmentBlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        reload()
        ' init is set only after the first reload, so combo changes raised while loading do not
        ' trigger another one.
        init = True
    End Sub

    Private init As Boolean
    Private Sub ComboBoxSelector2_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCat.SelectedValueChanged, cboWarehouse.SelectedValueChanged
        If waiting Or Not init Then Exit Sub
        ' This check skips reloads requested before the control has a window handle.
        If Not Me.IsHandleCreated Then Exit Sub
        reload()
    End Sub
End Class
