' A user control for picking a catalog category and then a line item inside it. Load fills the
' category binding source and chains the item binding source to the current category's Items
' member, so choosing a category refreshes the item list. A change of current item on either
' source raises the matching selection event. HideLineItem and ShowUOM store their state in the
' layout's row and column sizes, and their getters read it back from there.
Imports Dramelio.Catalog
Imports System.ComponentModel

Public Class AdminMenuSelector
    Public Event LineItemSelectionChanged(ByVal sender As Object, ByVal e As LineItem)
    Public Event CategorySelectionChanged(ByVal sender As Object, ByVal e As Category)
    Dim m_HideLineItem As Boolean = False
    Dim m_ShowUOM As Boolean = False
    Private Sub AdminMenuSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With an empty connection string nothing is loaded, so both binding sources stay empty
        ' and no selection events fire.
        If Common.Services.ConnectionString = "" Then

        Else
            Dim cats As New CategoriesCollection
            cats.LoadLight("", "Name")
            Me.CategoriesBindingSource.DataSource = cats
            BindLineItems()
        End If
    End Sub
    Private Sub BindLineItems()
        ' When hidden at load, items are never bound, so the item selection stays empty.
        If Not HideLineItem Then
            ' Binding items through the category source makes the item list follow whichever
            ' category is current.
            Me.ItemsBindingSource.DataMember = "Items"
            Me.ItemsBindingSource.DataSource = Me.CategoriesBindingSource
        End If
    End Sub
    <DefaultValue(False)> _
    Public Property HideLineItem() As Boolean
        Get
            ' A zero row height is what counts as hidden, so setting the height elsewhere changes
            ' this result too.
            Return IIf(TableLayoutPanel1.RowStyles(1).Height = 0, True, False)
        End Get
        Set(ByVal value As Boolean)
            TableLayoutPanel1.RowStyles(1).Height = IIf(value, 0, 24)
        End Set
    End Property
    <DefaultValue(False)> _
    Public Property ShowUOM() As Boolean
        Get
            Return IIf(TableLayoutPanel1.ColumnStyles(2).Width = 0, False, True)
        End Get
        Set(ByVal value As Boolean)
            lblUOM.Visible = value
            TableLayoutPanel1.ColumnStyles(2).Width = IIf(value, 40, 0)
        End Set
    End Property
    <Browsable(False)> _
    Public ReadOnly Property SelectedCategoryID() As Integer
        Get
            ' Needs a current category, since a missing one leaves nothing to read CategoryID
            ' from.
            Return DirectCast(Me.CategoriesBindingSource.Current, Category).CategoryID
        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property SelectedCategory() As Category
        Get
            Return DirectCast(Me.CategoriesBindingSource.Current, Category)
        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property SelectedLineItemID() As Integer
        Get
            Return Me.cboLineItem.SelectedValue
        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property SelectedLineLineItem() As LineItem
        Get
            Return DirectCast(Me.ItemsBindingSource.Current, LineItem)
        End Get
    End Property

    Private Sub ItemsBindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemsBindingSource.CurrentItemChanged
        Dim LineItm As LineItem = Me.ItemsBindingSource.Current
        If Not LineItm Is Nothing Then
            ' The unit label is only refreshed while its column is shown.
            If ShowUOM Then Me.lblUOM.Text = LineItm.UOM.UnitMeaserTypeName
            RaiseEvent LineItemSelectionChanged(sender, LineItm)
        End If
    End Sub
    Private Sub CategoriesBindingSource_CurrentItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CategoriesBindingSource.CurrentItemChanged
        Dim cat As Category = Me.CategoriesBindingSource.Current
        If Not cat Is Nothing Then
            RaiseEvent CategorySelectionChanged(sender, cat)
        End If
    End Sub
End Class
