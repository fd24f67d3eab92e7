Imports Dramelio.POS.Tables
Imports Dramelio.POS.POSTrans
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI



Public Class TableDetail
    Inherits BaseAdminControl
    Private m_table As Table
    Private m_tableID As Integer

    Public Property Table() As Table
        Get
            Return m_table
        End Get
        Set(ByVal value As Table)
            ' Nothing is ignored, and the current table stays bound.
            If value Is Nothing Then
                Exit Property
            End If
            m_table = value
            Me.TableBindingSource.DataSource = value
            ' The selection is cleared first, so the previous table's price list does not stay
            ' selected.
            Me.selPriceList.ClearSelection()
            Me.selPriceList.SelectItem(value.PreferedPriceListID)
            ' Save reads the list from ItemID, which SelectItem leaves as it was.
            Me.selPriceList.ItemID = value.PreferedPriceListID
        End Set
    End Property
    Public Property TableID() As Integer
        Get
            Return m_tableID
        End Get
        Set(ByVal value As Integer)
            m_tableID = value
        End Set
    End Property
    Private Sub TableDetail_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            If GAMsgBox.ShowMsgbox("In order to delete this table , you must select another table to move this table history to it ?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim sel As SelectorBLK = New SelectorBLK
                sel.Type = UI.SelectionListType.DestinationTable
                If sel.ShowInform(True) = DialogResult.OK Then
                    ' This runs only after a Yes answer and an OK choice of the destination table.
                    Me.Table.Delete(sel.ItemID)
                End If

            End If

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try


    End Sub
    Private Sub loadCBOs()
        Dim i As Integer
        ' Starts at 1, so the first value in the enum's order is never offered. SalesOutlet is
        ' also left out, and a type named twice in the enum is offered once.
        For i = 1 To [Enum].GetValues(GetType(TableType)).Length - 1
            If [Enum].GetValues(GetType(TableType))(i) <> TableType.SalesOutlet AndAlso Not Me.cboType.Items.Contains([Enum].GetValues(GetType(TableType))(i)) Then
                Me.cboType.Items.Add([Enum].GetValues(GetType(TableType))(i))

            End If
        Next
        Me.ShowDelete = True
        Me.selPriceList.AllButton.Text = "None"
        CommonPOSTools.GetEnumValues(GetType(Common.ObjectStatus), Me.cboStatus)
        Me.IsModal = True
    End Sub

    Public Sub New()
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        loadCBOs()
        ' Add any initialization after the InitializeComponent() call.
        Me.Table = New Table
      
    End Sub
    Public Sub New(ByVal columnIndex As Integer, ByVal RowIndex As Integer)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        loadCBOs()
        ' Add any initialization after the InitializeComponent() call.
        m_table = New Table
        m_table = Tables.Tables.GetTable(columnIndex, RowIndex, Common.Services.CurrentCompanyID)
        ' When no table exists at this grid cell, a new table is created at that position.
        If m_table Is Nothing Then
            m_table = New Table
            m_table.ColumnIndex = columnIndex
            m_table.RowIndex = RowIndex
        End If
        ' Assigned through the property so that the binding and the price list selection are set
        ' up as well.
        Me.Table = m_table
    End Sub

    Public Sub New(ByVal TableID As Integer)
        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()
        loadCBOs()
        ' Add any initialization after the InitializeComponent() call.
        Me.Table = New Table(TableID)
    End Sub


    Private Sub CancelChanges(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ParentForm.Dispose()
    End Sub
    Private Sub TableDetail_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose, Me.SaveNew
        Try
            ' Any non-positive selection, such as the initial -1, is stored as 0.
            If Me.selPriceList.ItemID > 0 Then
                Me.Table.PreferedPriceListID = Me.selPriceList.ItemID
            Else
                Me.Table.PreferedPriceListID = 0
            End If

            ' Save runs before the window is disposed, so a failed save shows the error and keeps
            ' the window open with the edits.
            Me.Table.Save()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try

    End Sub
End Class
