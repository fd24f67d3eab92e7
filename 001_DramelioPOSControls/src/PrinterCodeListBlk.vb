' A user control for editing a list of printer code items. A grid is bound through CodeListBs to
' the Codes collection, and an edit panel is bound through CodeBs to a single item. Add or a row
' click puts an item into CodeBs and shows the panel. OK copies the text box and combo values into
' that item, then either appends it or stores it at the remembered row index, and refreshes the
' grid. ind and m_EditMode carry that choice from the click to OK, and are reset whenever the list
' source changes.
Imports Dramelio.Catalog
Imports Dramelio.Templates
Imports Dramelio.Catalog.Station
Public Class PrinterCodeListBlk
    ''' <summary>
    ''' Grid row index of the item opened by a cell click; OK writes back at this position when in
    ''' edit mode.
    ''' </summary>
    Private ind As Integer = 0
    Private m_Codes As Catalog.Station.CodeItems
    Private m_EditMode As Boolean = False
    Public PrinterPath As String
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        pnlAdding.Visible = False
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' In edit mode this is the same object already in the list, so storing it at ind keeps
            ' the list position unchanged.
            Dim itm As CodeItem = CodeBs.DataSource
            itm.Code = txtName.Text
            ' Enum.Parse throws if the combo text is not a PrinterCodeType name; the catch shows
            ' the message and leaves the panel open.
            itm.Type = [Enum].Parse(GetType(PrinterCodeType), cboType.Text)
            If m_EditMode = False Then
                Me.Codes.Add(itm)
            Else
                Me.Codes(ind) = itm
            End If
            Me.CodeListBs.ResetBindings(False)
            pnlAdding.Visible = False
            m_EditMode = False
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Public Property Caption() As String
        Get
            Return Me.lblTitle.Text
        End Get
        Set(ByVal value As String)
            Me.lblTitle.Text = value
        End Set
    End Property

    Private Sub pnlAdding_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlAdding.VisibleChanged
        If pnlAdding.Visible Then
            ' Fill docking lets the edit panel cover the control while it is open.
            pnlAdding.Dock = DockStyle.Fill
        End If
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property Codes() As Catalog.Station.CodeItems
        Get
            ' Adopts the grid's bound list when no list was set through the setter; TryCast yields
            ' Nothing if that source is not a CodeItems.
            If m_Codes Is Nothing AndAlso Not (CodeListBs.DataSource Is Nothing) Then
                m_Codes = TryCast(CodeListBs.DataSource, CodeItems)
            End If
            Return m_Codes
        End Get
        Set(ByVal value As Catalog.Station.CodeItems)
            ' Nothing is ignored, so the current list stays bound.
            If (value Is Nothing) Then Return
            m_Codes = value
            Me.CodeListBs.DataSource = value
        End Set
    End Property

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Grid row indexes are used directly as list positions, so the grid order must match the
        ' list order.
        For Each row As DataGridViewRow In Me.gvCodeList.SelectedRows
            Me.Codes.RemoveAt(row.Index)
        Next
        Me.CodeListBs.ResetBindings(False)

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A new item starts with empty code text and the Hex type, and joins the list only when OK
        ' is pressed.
        Dim itm As New CodeItem("", PrinterCodeType.Hex)
        m_EditMode = False
        Me.CodeBs.DataSource = itm
        Me.CodeBs.ResetBindings(False)
        pnlAdding.Visible = True
    End Sub

    Private Sub gvCodeList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvCodeList.SelectionChanged

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Fills the type combo with the enum names, which OK later parses back.
        UI.CommonPOSTools.GetEnumValues(GetType(PrinterCodeType), cboType)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub gvCodeList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvCodeList.CellClick
        ' Header clicks report row index -1 and are ignored.
        If e.RowIndex < 0 Then Return
        If Me.gvCodeList.Rows(e.RowIndex).DataBoundItem Is Nothing Then Return
        Dim itm As CodeItem = CType(Me.gvCodeList.Rows(e.RowIndex).DataBoundItem, CodeItem)
        ind = e.RowIndex
        Me.CodeBs.DataSource = itm
        m_EditMode = True
        pnlAdding.Visible = True
    End Sub
    Private Sub btnTestCode_Click(sender As System.Object, e As System.EventArgs) Handles btnTestCode.Click
        Try
            ' Sends the whole list to the printer at PrinterPath; errors are shown in a message
            ' box instead of propagating.
            PrinterFunctions.PrintCommand(Me.Codes, PrinterPath)
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CodeListBs_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodeListBs.DataSourceChanged
        ' A new list makes any remembered edit position meaningless.
        m_EditMode = False
        ind = 0

    End Sub

End Class
