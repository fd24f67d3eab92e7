' A radio-style button that represents one catalog category and, when clicked, fills the owning
' catalog viewer's items tab with that category's line items. It keeps category identity, colours
' and name, and changing any of these repaints the button through SetINterface. Item loading is
' lazy and cached in ItemsList, with the refresh rule depending on Mode. ItemsType narrows that
' list to the allowed line item types. Item and admin actions are re-raised as this control's own
' events.
Imports Dramelio.Catalog
Imports Dramelio.Common.Helper
Imports Dramelio.Controls
Imports Dramelio.Common
Imports Dramelio.Interfaces
''' <summary>
''' Inherits gRadioButton, so among buttons that share a parent, only one category shows as
''' selected.
''' </summary>
Public Class CategoryButton : Inherits gRadioButton : Implements ICategoryButton

    Private m_mode As LayoutMode


    ''' <summary>
    ''' Allowed line item types; Nothing or an empty list means items are not filtered by type.
    ''' </summary>
    Private m_ItemsType As List(Of LineItemType)

    ''' <summary>
    ''' Both colours are stored as 32-bit ARGB integers, and 0 is read as "not set".
    ''' </summary>
    Private m_BackColor As Int32
    Private m_ForeColor As Int32
    Private Shadows m_categoryName As String
    Private m_CategoryID As Int32
    Public Event CategoryClicked(ByVal sender As Control, ByVal CatID As Int32) Implements ICategoryButton.CategoryClicked
    Public Event CategoryClicking(ByVal sender As Control, ByVal CatID As Int32) Implements ICategoryButton.CategoryClicking


    Public Event AddNewLineItem(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EditCurrentCategory(ByVal sender As Object, ByVal e As EventArgs)


    Private m_Category As Catalog.Category
    Private m_ItemsControls As List(Of ItemButton)
    Private m_CategoryImage As String
    Private m_CategoryImageHeight As Int32
    Private m_CategoryImageWidth As Int32
    Private m_ItemsList As ItemsCollection
    Private waitLoading As Boolean
    ''' <summary>
    ''' Must be assigned before the first click, because PreformLoadItems binds items into its
    ''' ItemsTab.
    ''' </summary>
    Friend catalog As CatalogCategoryViewer
    Friend btnAddNewCat As ItemButton
    Friend btnEditCat As ItemButton

    ''' <summary>
    ''' Text comes from CategoryName and Tag from CategoryID, and colours are applied only when they
    ''' are non-zero. Any exception is swallowed so that a property setter never fails on a repaint.
    ''' </summary>
    Public Sub SetINterface()
        Try
            Me.Text = CategoryName
            Me.Tag = CategoryID
            If CategoryBackColor <> 0 Then
                ' The stored colour keeps its RGB but gets alpha 70 of 255, so the button shows a
                ' faint tint. For example, opaque red 0xFFFF0000 is drawn as 0x46FF0000.
                Me.BackColor = Color.FromArgb(70, Color.FromArgb(CategoryBackColor))
            End If
            If CategoryForeColor <> 0 Then
                Me.ForeColor = Color.FromArgb(CategoryForeColor)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Property Mode() As LayoutMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As LayoutMode)
            m_mode = value
        End Set
    End Property


    <System.ComponentModel.Browsable(False)> _
    Public Property ItemsType() As List(Of LineItemType)
        Get
            If m_ItemsType Is Nothing Then
                m_ItemsType = New List(Of LineItemType)
            End If
            Return m_ItemsType
        End Get
        Set(ByVal value As List(Of LineItemType))
            m_ItemsType = value
            ' A non-empty filter drops the cached items, controls and category so that the next
            ' ItemsList read rebuilds them. Setting Nothing or an empty list keeps whatever is
            ' cached.
            If Not m_ItemsType Is Nothing AndAlso m_ItemsType.Count > 0 Then

                m_ItemsControls = Nothing
                m_ItemsList = Nothing
                m_Category = Nothing
            End If
        End Set
    End Property

    Public Property CategoryBackColor() As Int32 Implements ICategoryButton.CategoryBackColor
        Get
            Return m_BackColor
        End Get
        Set(ByVal c As Int32)


            m_BackColor = c
            SetINterface()
        End Set
    End Property

    Public Property CategoryForeColor() As Int32 Implements ICategoryButton.CategoryForeColor
        Get
            Return m_ForeColor
        End Get
        Set(ByVal c As Int32)
            m_ForeColor = c
            SetINterface()
        End Set
    End Property

    Public Shadows Property CategoryName() As String Implements ICategoryButton.CategoryName
        Get
            Return m_categoryName
        End Get
        Set(ByVal value As String)
            ' The value must not be Nothing, because Trim would throw. Replace makes one pass, so
            ' four spaces become two. Ampersands are stripped, which keeps them out of the button
            ' text.
            value = value.Trim
            value = value.Replace("  ", " ").Replace("&", "")
            m_categoryName = value
            Me.Text = value
        End Set
    End Property

    Public Sub New()

        MyBase.New
        Me.InitializeComponent()
    End Sub
    ''' <summary>
    ''' Going through the CategoryID property triggers SetINterface. At that point CategoryName is
    ''' still unset.
    ''' </summary>
    Public Sub New(ByVal CategoryID As Int32)
        MyBase.New
        Me.InitializeComponent()
        Me.CategoryID = CategoryID
    End Sub
    Public Sub New(ByVal CategoryID As Int32, ByVal BackColor As Int32, ByVal ForeColor As Int32, ByVal PnlItems As Panel)
        MyBase.New
        Me.InitializeComponent()
        ' Fields are written directly rather than through the setters, so the interface is
        ' refreshed only once, at the end.
        Me.m_CategoryID = CategoryID
        Me.m_ForeColor = ForeColor
        Me.m_BackColor = BackColor
        Me.m_categoryName = CategoryName
        SetINterface()
    End Sub

    Public Property CategoryID() As Int32 Implements ICategoryButton.CategoryID
        Get
            Return m_CategoryID
        End Get
        Set(ByVal value As Int32)
            m_CategoryID = value
            SetINterface()
        End Set
    End Property

    Private Sub RaiseAddNewLineItem(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent AddNewLineItem(sender, e)
    End Sub
    Private Sub RaiseEditCurrentCategory(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent EditCurrentCategory(sender, e)
    End Sub

    <System.ComponentModel.Browsable(False)> _
    Public Property Category() As Catalog.Category
        Get
            Return m_Category
        End Get
        Set(ByVal value As Category)
            m_Category = value

        End Set
    End Property
    Friend ReadOnly Property ItemsList() As Catalog.ItemsCollection
        Get

            ' In Manage and View modes the active items are re-queried on every read, unless
            ' waitLoading is set and a list is already cached. In other modes the first list
            ' loaded, of any status, stays cached.
            If Mode = LayoutMode.Manage Or Mode = LayoutMode.View Then
                If Not waitLoading Or m_ItemsList Is Nothing Then
                    m_ItemsList = Category.GetItemsByStatus(ObjectStatus.Active, CategoryID)
                    m_ItemsControls = Nothing
                End If


            Else

                If m_ItemsList Is Nothing Then
                    If Category Is Nothing Then
                        m_ItemsList = Category.GetCachedItemsByStatus(ObjectStatus.Unknown, CategoryID)
                    Else


                        m_ItemsList = Category.GetItemsByStatus(ObjectStatus.Unknown)


                    End If
                    m_ItemsControls = Nothing
                End If
            End If
            ' The filter removes items from the cached list itself. After ResetItemType, a cached
            ' list outside Manage and View therefore stays narrowed until it is reloaded.
            If Not m_ItemsType Is Nothing AndAlso m_ItemsType.Count > 0 Then
Recheck:
                ' Each removal restarts the scan from index 0. The For bound is fixed when the
                ' loop starts, so the restart keeps indexes inside the shortened list.
                For c = 0 To m_ItemsList.Count - 1
                    Dim item As ILineItem = m_ItemsList(c)
                    If Not Me.m_ItemsType.Contains(item.Type) Then
                        m_ItemsList.Remove(item)
                        GoTo Recheck
                    End If
                Next
            End If
            Return m_ItemsList
        End Get

    End Property
    Public Property CategoryImageHeight() As Int32
        Get
            Return m_CategoryImageHeight
        End Get
        Set(ByVal value As Int32)
            m_CategoryImageHeight = value
        End Set
    End Property
    Public Property CategoryImageWidth() As Int32
        Get
            Return m_CategoryImageWidth
        End Get
        Set(ByVal value As Int32)
            m_CategoryImageWidth = value
        End Set
    End Property


    Public Property CategoryImage() As String
        Get
            Return m_CategoryImage
        End Get
        Set(ByVal value As String)
            m_CategoryImage = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Private ReadOnly Property ItemsControls() As List(Of ItemButton)
        Get


        End Get
    End Property

    ''' <summary>
    ''' CategoryClicking is raised before the items are read and bound. CategoryClicked is raised
    ''' only after the items tab is filled and brought to the front.
    ''' </summary>
    Friend Sub PreformLoadItems(ByVal sender As Object)
        RaiseEvent CategoryClicking(sender, CategoryID)
        catalog.ItemsTab.ItemsSource = ItemsList
        catalog.ItemsTab.BindData()
        catalog.ItemsTab.BringToFront()
        RaiseEvent CategoryClicked(sender, CategoryID)
    End Sub
    Private Sub CategoryButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        PreformLoadItems(sender)
    End Sub

    Private Sub PrepareAdminControls()

    End Sub

    Private Sub me_AddNewItem(ByVal sender As Object, ByVal e As EventArgs)
        RaiseAddNewLineItem(sender, e)

        ' The sender must be an ItemButton, or the conversion throws. Because the category is
        ' stamped after AddNewLineItem has been raised, handlers of that event still see the
        ' button's previous CategoryID.
        Dim btn As ItemButton = sender
        btn.CategoryID = CategoryID

    End Sub
    ''' <summary>
    ''' This clears only the filter and leaves any cached list as it is.
    ''' </summary>
    Public Sub ResetItemType()
        m_ItemsType = Nothing
    End Sub

    ''' <summary>
    ''' Item clicks are forwarded unchanged to listeners as LineItem_Clicked.
    ''' </summary>
    Public Sub Item_Clicked(ByVal sender As Object, ByVal ItemID As Int32)
        RaiseEvent LineItem_Clicked(sender, ItemID)

        If Mode = LayoutMode.Manage Then
            Dim itemBtn As ItemButton = sender
        End If
    End Sub

    Public Event LineItem_Clicked(ByVal sender As Object, ByVal ItemID As Int32) Implements ICategoryButton.LineItem_Clicked






    Private Property ICategoryButton_CategoryImage() As Image Implements ICategoryButton.CategoryImage
        Get

        End Get
        Set(ByVal value As Image)

        End Set
    End Property

End Class
