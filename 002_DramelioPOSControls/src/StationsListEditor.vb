' A form that pairs a station selector list with a station editing block. Choosing a listed item
' loads that station into the editor, and requesting a new item loads a station built with ID 0.
' OK saves the editor, then reloads the selector. Each handler shows a wait cursor, reports any
' exception through a message box, and re-enables OK afterwards.
Imports Dramelio.Catalog
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.ObjectFrmt
Imports Dramelio.POS.Controls.Base
Imports Dramelio.POS.PropertyHelper

Public Class StationsListEditor

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.StationEditBlock1.Save()
            ' The reload runs only after Save returns, so the list shows the saved data; if Save
            ' throws, the list is not reloaded.
            SelectorBLK1.LoadControls()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            btnOk.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SelectorBLK1_ItemClick(ByVal sender As Object, ByVal ItemID As Integer) Handles SelectorBLK1.ItemClick
        Try
            Me.Cursor = Cursors.WaitCursor
            StationEditBlock1.CurrentStation = New Dramelio.Catalog.Station(ItemID)
            StationEditBlock1.Enabled = True
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            btnOk.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SelectorBLK1.LoadControls()
        ' The editor stays disabled until an item is chosen or a new one is requested.
        Me.StationEditBlock1.Enabled = False

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SelectorBLK1_RequestingNewItem(ByRef sender As System.Object, ByVal ty As Dramelio.POS.UI.SelectionListType, ByRef result As System.Windows.Forms.DialogResult, ByRef newItemID As Integer) Handles SelectorBLK1.RequestingNewItem
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The ByRef result and newItemID are never assigned here, so the selector gets back
            ' whatever values it passed in.
            StationEditBlock1.CurrentStation = New Dramelio.Catalog.Station(0)
            StationEditBlock1.Enabled = True
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            btnOk.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
