' A modal control that builds the recipe lines of a line item: the user picks a catalog item and a
' quantity, and each add appends a line to the item's receipt collection, which a grid shows
' through RecieptsBindingSource. The line item comes from the child editor when one is set,
' otherwise from the parent editor. An add checks the selection and quantity first, may ask the
' user for a package variant, then refreshes the bindings. Clicking the last grid column removes
' the selected rows, and the grid is bound to the collection again when the host form activates.
Imports Dramelio.Catalog
Imports Dramelio.POS.UI.Forms

Public Class InventoryRecieptSelector
    Inherits Dramelio.POS.UI.Forms.BaseControl

#Region "PROPERTY"

    Private m_ParentEditor As ItemEditBlock
    Private m_ParentChildEditor As ChildItemEditor


#End Region

#Region "PROPERTY"

    Public Property ParentEditor() As ItemEditBlock
        Get
            Return m_ParentEditor
        End Get
        Set(ByVal value As ItemEditBlock)
            ' A Nothing value is ignored, so the previous editor and its binding stay in place.
            If value Is Nothing Then Exit Property
            m_ParentEditor = value
            Me.RecieptsBindingSource.DataSource = value.CurrentLineLineItem.RecieptCollection
        End Set
    End Property

    Public Property ParentChildEditor() As ChildItemEditor
        Get
            Return m_ParentChildEditor
        End Get
        Set(ByVal value As ChildItemEditor)
            m_ParentChildEditor = value
        End Set
    End Property

    Public ReadOnly Property CurrentLineLineItem() As Dramelio.Catalog.LineItem
        Get

            ' A child editor, when set, takes precedence, so the lines edited belong to the
            ' sub-item rather than the parent item.
            If Not Me.ParentChildEditor Is Nothing Then
                Return Me.ParentChildEditor.CurrentLineLineItem
            Else
                Return Me.ParentEditor.CurrentLineLineItem
            End If

        End Get
    End Property


    ''' <summary>
    ''' The recipe lines edited here: the item's own, or a sub-item's in a derived selector.
    ''' </summary>
    Protected Overridable ReadOnly Property Reciepts() As Object
        Get
            ' Typed as Object, so Add and Remove on the result are resolved late-bound at run
            ' time.
            Return Me.CurrentLineLineItem.RecieptCollection
        End Get
    End Property

#End Region

#Region "CTOR"

    Sub New()
        MyBase.new()
        ' This call is required by designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponents() call.


        Dim ItemTypes As New List(Of Catalog.LineItemType)
        ItemTypes.Add(Dramelio.Catalog.LineItemType.InventoryItem)

        Me.IsModal = True
        Me.RemoveCln = Me.gvReciept.DeleteItemColumn
    End Sub


#End Region

    Private Sub btnAddRecieptItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ValidateEntry()

        ' An ID of zero or below means nothing is selected. Only a zero quantity is rejected.
        ' Callers catch these exceptions and show them.
        If Me.Catalog.SelectedLineItemID <= 0 Then
            Throw New Exception("Please Select Item from the Menu Selector")
        ElseIf txtQty.Value = 0 Then
            Throw New Exception("Please Enter a value for the quantity")
        End If
    End Sub


    Private Sub AddItem()
        ValidateEntry()


        Dim UOM As Integer = 0
        Dim Qty As Decimal = 0
        Dim ItnID As Integer = Me.Catalog.SelectedLineItemID
        ' The unit comes from the item selected in the catalog, before any package swap below, so
        ' a chosen package keeps the base item's unit.
        UOM = Me.Catalog.SelectedLineLineItem.UnitMeasureID
        Qty = txtQty.Value


        Dim li As New Catalog.LineItem(ItnID, True)
        ' The package picker opens only when the item has two or more children. If the dialog is
        ' not confirmed with OK, the base item ID is kept.
        If li.Children.Count > 1 Then
            Dim frm As New SelectorBLK
            frm.BaseItemID = ItnID
            frm.Type = Dramelio.POS.UI.SelectionListType.vInventoryItemPackage

            If frm.ShowInform(True) = Windows.Forms.DialogResult.OK Then
                ItnID = frm.ItemID


            End If
        End If


        ' For example, base item 15 with quantity 2.5 and unit 3, where package 42 is chosen,
        ' gives Add(42, 2.5, 3).
        Me.Reciepts.Add(ItnID, Qty, UOM)

        ' Passing False tells the grid that the values changed but the column schema did not.
        Me.RecieptsBindingSource.ResetBindings(False)

    End Sub

    Private Sub btnFinished_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            ' Setting DialogResult on the hosting form closes it when it is shown modally.
            Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub

    Private Sub btnAddAnotherItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try

            AddItem()

            ' The quantity is cleared only after a successful add, so after a failure the entry
            ' stays for correction.
            ResetSelection()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)

        End Try

    End Sub

    Private Sub ResetSelection()
        Me.txtQty.Text = 0

    End Sub

    Private Sub tb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ResetSelection()

        ' Binding again picks up whatever collection Reciepts now returns for the current editor.
        Me.RecieptsBindingSource.DataSource = Me.Reciepts
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub InventoryRecieptSelector_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated
        Me.RecieptsBindingSource.DataSource = Me.Reciepts
    End Sub

    Private Sub btnFinishAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFinishAdd.Click
        Try
            ' Unlike the add-another path, the quantity is not cleared here.
            AddItem()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub


    Private Sub gvReciept_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvReciept.CellClick

        ' A RowIndex of -1 is a header click and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The delete column is taken to be the last column. Clicks on other columns do nothing.
        If e.ColumnIndex = Me.gvReciept.ColumnCount - 1 Then
            Try
                For Each row As Windows.Forms.DataGridViewRow In Me.gvReciept.SelectedRows
                    ' Every selected row's bound object is removed, not only the row that was
                    ' clicked.
                    Me.Reciepts.Remove(row.DataBoundItem)
                    Me.RecieptsBindingSource.ResetBindings(False)
                Next
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)


            End Try
        End If
    End Sub


    Private Sub Catalog_LineItemSelectionChanged(ByVal sender As Object, ByVal e As Catalog.LineItem) Handles Catalog.LineItemSelectionChanged
        ' An item with no unit measure (UOM Nothing) shows no unit name.
        Me.lblUOM.Text = "Of " & Me.Catalog.SelectedLineLineItem.UOM?.UnitMeaserTypeName

    End Sub

End Class
