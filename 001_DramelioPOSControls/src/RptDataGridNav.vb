' A paging bar for an RptDataGrid. Buttons and clickable labels change the grid's PageIndex or
' PageSize, and the grid's RptPageIndexChanged event refreshes the labels. A grid must be assigned
' through DataGrid before any button is used, because the handlers use it without a null check.
' PageCount is treated as the last zero-based page index, so the total shown is PageCount + 1.
Imports Dramelio.POS.UI

Public Class RptDataGridNav

    Private m_Dg As RptDataGrid

    Public Property DataGrid() As RptDataGrid
        Get
            Return m_Dg
        End Get
        Set(ByVal value As RptDataGrid)
            m_Dg = value

            If value Is Nothing Then Return
            ' Each non-null assignment subscribes to page changes, so the labels follow paging
            ' done from anywhere, not only from this bar.
            AddHandler m_Dg.RptPageIndexChanged, AddressOf m_Dg_RptDataSourceChanged
        End Set
    End Property

    Private Sub m_Dg_RptDataSourceChanged(ByVal sender As System.Object, ByVal eSource As System.Object)
        SetPagetitle()
    End Sub

    Private Sub SetPagetitle()
        ' The event may be raised off the UI thread, so Invoke re-runs this method on the label's
        ' thread.
        If lblPages.InvokeRequired Then

            Dim dele As UI.Forms.BaseControl.CommonDelegate = AddressOf SetPagetitle
            lblPages.Invoke(dele)
        Else
            ' Both values are shown one-based; for example, PageIndex 0 with PageCount 2 shows
            ' "Page 1/3".
            lblPages.Text = "Page " & DataGrid.PageIndex + 1 & "/" & DataGrid.PageCount + 1
            lblPageSize.Text = DataGrid.PageSize & " Per Page"
        End If
    End Sub

    Private Sub btnPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        If Not ValidateMe() Then Return
        If DataGrid.PageIndex - 1 >= 0 Then
            DataGrid.PageIndex -= 1
        End If
    End Sub
    Private Function ValidateMe() As Boolean
        ' Paging is blocked while the grid reports it is loading.
        If DataGrid.IsLoadingMode Then Return False
        Return True
    End Function
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If Not ValidateMe() Then Return
        ' This is the same as PageIndex < PageCount; with PageCount 2, Next stops at index 2.
        If DataGrid.PageIndex + 1 < DataGrid.PageCount + 1 Then
            DataGrid.PageIndex += 1
        End If
    End Sub

    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        If Not ValidateMe() Then Return
        ' PageCount is used directly as the last index.
        DataGrid.PageIndex = DataGrid.PageCount
    End Sub

    Private Sub lblPages_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPages.Click
        Dim frm As New UI.Forms.frmNumEntry
        frm.KeyPad1.Format = Global.Dramelio.Controls.StringFormatType.NoDigit
        frm.KeyPad1.Value = DataGrid.PageIndex + 1
        frm.Text = "Enter page #"
        frm.KeyPad1.Value = DataGrid.PageIndex + 1
        If frm.ShowDialog() = MsgBoxResult.Ok Then
            Dim no = CInt(frm.ResultValue)
            ' Entry is one-based; with PageCount 2, values 1 to 3 are stored as 0 to 2, and
            ' anything else is ignored.
            If no > 0 AndAlso no <= DataGrid.PageCount + 1 Then
                DataGrid.PageIndex = no - 1
            End If
        End If
        frm.Dispose()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        lblPages.Text = ""
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        If Not ValidateMe() Then Return
        DataGrid.PageIndex = 0
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        DataGrid.MoveDown()
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        DataGrid.MoveUp()
    End Sub

    Private Sub lblPageSize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPageSize.Click
        Dim frm As New UI.Forms.frmNumEntry
        frm.Text = "Records Per Page"
        If frm.ShowDialog() = MsgBoxResult.Ok Then
            ' Val reads only the leading numeric part, so non-numeric input yields 0.
            DataGrid.PageSize = CInt(Val(frm.ResultValue))
        End If
        frm.Dispose()
    End Sub
End Class
