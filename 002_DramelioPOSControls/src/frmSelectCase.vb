' A dialog that lists a table's orders in a grid bound through the Tables property. A row click
' either records that order's ID and row for the caller and returns OK (when IsSelectionMode is
' set), or opens the order through POSTools.ShowCase. The New button creates a job on the first
' order's table and opens it. Tables must hold at least one order before New is clicked. Every
' exit path disposes the form.
Imports Dramelio
Imports Dramelio.Order
Imports Dramelio.POS
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class frmSelectCase
    Inherits frmMaster

    Private Cases As POSOrders

    ''' <summary>
    ''' Each assignment rebinds the grid, so setting a new list refreshes the displayed rows.
    ''' </summary>
    Public Property Tables() As POSOrders
        Get
            Return Cases
        End Get
        Set(ByVal value As POSOrders)
            Cases = value
            gvCases.DataSource = Cases
        End Set
    End Property

    ''' <summary>
    ''' SelectedJobID and SelectedIndex are set only by a row click in selection mode. The caller
    ''' reads them after an OK result.
    ''' </summary>
    Public SelectedJobID As Integer
    Public IsSelectionMode As Boolean
    Public SelectedIndex As Integer

    Public Sub New()

        InitializeComponent()
        WindowState = FormWindowState.Normal
        ' On a 1920x1040 working area this gives a 960x936 window at left 480, top 52.
        Width = Screen.PrimaryScreen.WorkingArea.Width / 2
        Height = Screen.PrimaryScreen.WorkingArea.Height * 90 / 100
        Left = (Screen.PrimaryScreen.WorkingArea.Width / 2) - Width / 2
        Top = Screen.PrimaryScreen.WorkingArea.Height * 5 / 100
        gvCases.ShowUpDownArrow = True
        BackColor = basePOSPreferences.DefaultBackColor
        SplitContainer1.BackColor = basePOSPreferences.DefaultBackColor
        gvCases.Invalidate()
        Invalidate()
        SplitContainer1.Invalidate()
    End Sub

    Private Sub frmSelectCase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Dim frm As New frmNumEntry
        frm.KeyPad1.Value = 1
        ' Uses the first order's table for its preferred price list, table ID, type and name.
        frm.SetShorPriceList(Me.Tables(0).Table.PreferedPriceListID)
        ' Cancelling or entering zero leaves this form open.
        If frm.ShowDialog = MsgBoxResult.Ok AndAlso frm.KeyPad1.Value > 0 Then
            Dim thf As New TableHolder4(Table.GetNewJob(CInt(frm.KeyPad1.Value), Me.Tables(0).TableID, frm.SelectedPriceListID, Me.Tables(0).Table.TableType, Nothing))
            thf.TableName = Me.Tables(0).TableName
            thf.ShowInForm(True, True, Nothing)
            Me.Dispose()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Dispose()
    End Sub

    Private Sub gvCases_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvCases.CellClick
        If e.RowIndex < 0 Then Return
        If IsSelectionMode Then
            SelectedIndex = e.RowIndex
            SelectedJobID = CType(gvCases.Rows(e.RowIndex).DataBoundItem, POSOrder).ID
            ' The form is disposed below, so a modal caller sees OK with the selection fields
            ' already filled.
            DialogResult = Windows.Forms.DialogResult.OK
        Else
            Dim selectedOrder As POSOrder = gvCases.Rows(e.RowIndex).DataBoundItem
            POSTools.ShowCase(selectedOrder.ID, selectedOrder.TableName, Nothing)
        End If
        Dispose()
    End Sub
End Class
