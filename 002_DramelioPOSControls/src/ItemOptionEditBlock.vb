' Edits one catalog sub item in a modal admin block. The constructor attaches the receipt manager
' to this editor and binds the unit combo to a unit list shared by every instance. Setting
' CurrentSubItem binds the item and its receipts and selects its unit. SaveClose then writes the
' price box and the selected unit back to the item.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Catalog

Public Class ItemOptionEditBlock

    Inherits BaseAdminControl

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        IsModal = True
        InvRecieptManager.ParentEditor = Me
        BsUms.DataSource = Umms
    End Sub

    Private Sub ItemOptionEditBlock_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.CacnelChanges

    End Sub

#Region "Selector Management"
    Private m_selector As ItemsMenuBlock
    Private ReadOnly Property Selector() As ItemsMenuBlock
        Get
            ' Builds the modifier selector on first use, and builds it again if the previous one
            ' was disposed.
            If m_selector Is Nothing OrElse m_selector.IsDisposed Then
                m_selector = New ItemsMenuBlock(LayoutMode.KeyboardSelector, Catalog.CategoryType.Modifiers)
                m_selector.DisposeForm = False
            End If
            Return m_selector
        End Get
    End Property
#End Region


    Private Sub btnAddRecieptItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' After the dialog closes, both binding sources are reset so the grids show any
            ' receipt changes made in it.
            InvRecieptManager.ShowDialog()
            RecieptsBindingSource1.ResetBindings(False)
            SubItemBindingSource.ResetBindings(False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private m_SubItem As SubItem
    Public Property CurrentSubItem() As Catalog.SubItem
        Get
            ' Prefers the SubItem bound to the binding source and caches the first one seen. It
            ' falls back to that cached item when the source holds something else.
            If TypeOf SubItemBindingSource.DataSource Is SubItem Then
                If m_SubItem Is Nothing Then m_SubItem = DirectCast(SubItemBindingSource.DataSource, SubItem)
                Return DirectCast(SubItemBindingSource.DataSource, SubItem)
            Else
                Return m_SubItem
            End If
        End Get
        Friend Set(ByVal value As SubItem)
            ' A Nothing value is ignored, so the previously bound item stays current.
            If value Is Nothing Then Return

            m_SubItem = value
            SubItemBindingSource.DataSource = m_SubItem
            InvRecieptManager.RecieptsBindingSource.DataSource = CurrentSubItem.Reciepts
            cboUM.SelectedValue = value.UnitMeasureID
        End Set
    End Property

    Private m_IsBusy As Boolean

    Private Sub gvReciept_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


    End Sub

    Private Sub ItemOptionEditBlock_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyClass.SaveClose
        ' Values are read from the controls only at save, so edits to the price box or unit combo
        ' reach the item only here.
        CurrentSubItem.Price = GaTextBox1.Value
        CurrentSubItem.UnitMeasureID = CInt(cboUM.SelectedValue)
    End Sub

    Private Sub SubItemBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubItemBindingSource.CurrentChanged
        If CurrentSubItem Is Nothing Then Return

        RecieptsBindingSource1.DataSource = CurrentSubItem.Reciepts
    End Sub

    Private Shared m_Ums As Inventory.UnitMeasures
    Private Shared ReadOnly Property Umms() As Inventory.UnitMeasures
        Get
            ' The list is loaded once per process. A "[None]" entry is inserted at index 0 so the
            ' combo offers it first.
            If m_Ums Is Nothing Then
                m_Ums = New Inventory.UnitMeasures
                m_Ums.Load("")

                Dim noneUnit As New Inventory.UnitMeasure

                noneUnit.Name = "[None]"
                m_Ums.Insert(0, noneUnit)
            End If
            Return m_Ums
        End Get
    End Property
End Class
