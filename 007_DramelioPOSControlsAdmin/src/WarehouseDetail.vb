' Shows one warehouse in an admin control. Assigning a warehouse sets the title with its active or
' inactive status and fills the grids. LoadInfo runs the inventory item-status report filtered by
' the warehouse ID into gvItems, then binds that warehouse's import and sales lists. The ID
' constructor assigns the warehouse before applying the default grid templates. Clicking an
' adjustment cell opens a numeric entry dialog and writes the entered value to the bound row.
Imports Dramelio.Inventory
Imports Dramelio.Controls
Imports Dramelio.POS
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class WarehouseDetail
    Inherits BaseAdminControl

    Dim _mWarehouse As WarehouseAnalyzer

    Public Property Warehouse() As WarehouseAnalyzer
        Get
            Return _mWarehouse
        End Get
        Set(ByVal value As WarehouseAnalyzer)
            _mWarehouse = value
            ' A Nothing value still clears the field, but the title and grids keep their old
            ' contents.
            If Not value Is Nothing Then
                ' For example, a warehouse named Main whose status is not Active gets the title
                ' "Main [Inactive]".
                TitleText = Warehouse.Name & " " & IIf(Warehouse.Status = Common.ObjectStatus.Active, "[Active]", "[Inactive]").ToString
                LoadInfo()
            End If
        End Set
    End Property

    Private Sub LoadInfo()
        Try
            basePOSPreferences.ShowProgress("Generating Report...")
            Dim mReport As Reports.Report = Reports.ReportCollection.GetReport(Dramelio.Reports.CustomReportType.ItemStatus, Dramelio.Reports.CustomReportGroupType.Inventory)

            If Not mReport Is Nothing Then
                gvItems.AutoGenerateColumns = True
                ' Only the warehouse ID filter is passed and the other criteria are Nothing.
                ' Column 0 then takes the remaining grid width.
                gvItems.DataSource = mReport.Search(Nothing, Nothing, Nothing, Warehouse.WareHouseID, Nothing, Nothing)
                gvItems.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Runs whether or not the report succeeded, so the progress display does not stay open
            ' after an error.
            POSPreferences.HideProgress()
        End Try

        ' These bindings sit outside the Try, so an exception here is not caught by it.
        ItemsImportBS.DataSource = Warehouse.GetItemsImports
        ItemsSalesBS.DataSource = Warehouse.GetItemsSales

    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ParentForm.Dispose()
    End Sub


    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click

    End Sub


    Dim flag1 As Boolean = False, flag2 As Boolean = False
    Dim flag3 As Boolean, flag4 As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ForeColor = Color.White
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub New(ByVal WareHouseID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigning through the property runs LoadInfo before the default templates below are
        ' applied.
        Warehouse = New WarehouseAnalyzer(WareHouseID)
        gvAnalisis.SetDefaultTemplate()
        gvImports.SetDefaultTemplate()
        gvInfo.SetDefaultTemplate()
        gvItems.SetDefaultTemplate()
        gvSales.SetDefaultTemplate()
        ForeColor = Color.White

    End Sub

    Private Sub gvItems_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvItems.CellClick
        ' Header clicks, which have a row or column index of -1, are ignored. The column name is
        ' matched without regard to case.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso gvItems.Columns(e.ColumnIndex).DataPropertyName.ToLower() = "adjustment" Then
            Dim rowItem As Dramelio.Reports.ItemAnalysisItem = gvItems.Rows(e.RowIndex).DataBoundItem
            Using dlg As New frmNumEntry
                dlg.Text = "Adjustment"
                ' The row changes only when the dialog returns OK.
                If dlg.ShowDialog() = MsgBoxResult.Ok Then
                    rowItem.Adjustment = Convert.ToInt32(dlg.KeyPad1.Value)
                End If
            End Using
        End If
    End Sub
End Class
