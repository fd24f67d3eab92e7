' Shows catalog categories as a column of CategoryButton controls inside the scroll panel's inner
' panel (scBLK) and forwards the buttons' click, add and edit events to this control's own
' listeners. LoadCategories builds the buttons from CategoriesList, which reads the shared
' category cache except in tbl mode, where it queries a fresh collection filtered by type. A load
' runs the first time the control becomes visible with a logged-in employee, and again on every
' CATEGORIES cache reset, which is queued to the UI thread. After each load, button images are
' applied by a thread-pool work item that invokes back onto the UI thread.
#Region " importing namespaces and preping environment "


Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Collections
Imports Dramelio.API
Imports Dramelio.Catalog
Imports Dramelio.Common.Caching
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Controls
Imports Dramelio.POS.Controls.Admin
Imports System.Threading
Imports Dramelio.POS

#End Region

#Region " CatalogCategoryViewer "
<DefaultProperty("CategoryType"), DefaultEvent("CategoryClicked")> _
Partial Public Class CatalogCategoryViewer
    Inherits Dramelio.Controls.ScrollPanel

#Region " Private Members "

    ''' <summary>
    ''' Read by CategoriesList on every load, so a new type shows up on the next LoadCategories
    ''' call; the setter itself never reloads.
    ''' </summary>
    Private m_CatType As CategoryType = CategoryType.Product
    ''' <summary>
    ''' Created once by AllButton and reused; ClearButtons never disposes it, so it can be added
    ''' again after a reload.
    ''' </summary>
    Private m_AllButton As CategoryButton
    Private m_ShowButtonAll As Boolean = False
    Private m_mode As LayoutMode
    Private m_Cats As CategoriesCollection
    ''' <summary>
    ''' While True, LoadCategories returns at once and the CategoryType setter keeps m_Cats.
    ''' </summary>
    Private m_SuspendLoad As Boolean

    Private thImages As System.Threading.Thread
    Private mHeight As Integer = 24
    Private mWidth As Integer = 24
    Private m_itemsPanel As Panel
    Friend WithEvents m_ItemsTab As ItemsPages
    ''' <summary>
    ''' Reset to False at the end of each LoadCategories and set True by SetImages, even when
    ''' SetImages fails; SetCatsImage queues an image pass only while it is False.
    ''' </summary>
    Private isImageSet As Boolean
    ''' <summary>
    ''' Handed to every button, both when a button is created and when the ItemsType setter runs.
    ''' </summary>
    Private m_ItemsType As List(Of LineItemType)
#End Region

#Region " Properties "

    Public Property CategoryType() As Dramelio.Catalog.CategoryType
        Get
            Return m_CatType
        End Get
        Set(ByVal value As Dramelio.Catalog.CategoryType)
            ' Setting the same type returns before m_Cats is touched.
            If value = m_CatType Then
                Return
            Else
                m_CatType = value
            End If
            If m_SuspendLoad Then
                Return
            End If
            m_Cats = Nothing
        End Set
    End Property

    Private ReadOnly Property AllButton() As CategoryButton
        Get
            ' The All button carries category ID -1 and Tag -1.
            If m_AllButton Is Nothing Then
                m_AllButton = New CategoryButton(-1)
                m_AllButton.Text = "All"
                m_AllButton.Tag = -1
            End If
            Return m_AllButton
        End Get
    End Property
    ''' <summary>
    ''' Removes every button whose ItemsList is empty. Any exception, such as a child that is not a
    ''' CategoryButton, ends the pass quietly, and the Finally still resumes layout.
    ''' </summary>
    Public Sub ClearEmptyGroups()
        Try
            scBLK.SuspendLayout()
            Dim btn As CategoryButton
            ' Walks from the end so a removal does not shift the indices still to be visited.
            For i As Integer = scBLK.Controls.Count - 1 To 0 Step -1
                btn = CType(scBLK.Controls(i), CategoryButton)
                If btn.ItemsList.Count = 0 Then
                    scBLK.Controls.Remove(btn)
                End If
            Next
        Catch ex As Exception
        Finally
            scBLK.ResumeLayout()
        End Try

    End Sub
    Public Property ShowAllButton() As Boolean
        Get
            Return m_ShowButtonAll
        End Get
        Set(ByVal value As Boolean)
            m_ShowButtonAll = value
            ' Only True adds the shared All button, appending it after the buttons already in
            ' scBLK.
            If value Then
                scBLK.Controls.Add(AllButton())
            End If
        End Set
    End Property

    ''' <summary>
    ''' The base ScrollPanel's inner panel; every category button lives here.
    ''' </summary>
    Friend ReadOnly Property scBLK() As Dramelio.Controls.ScrollPanelBase
        Get
            Return MyBase.pnl
        End Get
    End Property

    Public Property Mode() As LayoutMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As LayoutMode)
            ' Grid is mapped to Item, so Mode never holds Grid.
            If value = LayoutMode.Grid Then
                value = LayoutMode.Item
            End If
            m_mode = value
        End Set
    End Property

    ''' <summary>
    ''' Outside tbl mode the list comes from the cache: NotAssigned returns the whole cached
    ''' collection, any other mode filters it by m_CatType unless that is Unknown. In tbl mode a new
    ''' collection is loaded with a "   Type=" filter built from m_CatType (empty for Unknown),
    ''' ordered by SortOrder then name.
    ''' </summary>
    Private ReadOnly Property CategoriesList() As CategoriesCollection
        Get
            Dim mFilter As String = ""
            If Not Mode = LayoutMode.tbl Then
                m_Cats = Caching.CacheStorage.GetItem(Of CategoriesCollection)(CacheItemStatusType.CATEGORIES)
                If Not Mode = LayoutMode.NotAssigned Then
                    If Not m_CatType = Catalog.CategoryType.Unknown Then
                        m_Cats = m_Cats.GetCategoriesByType(m_CatType)
                    End If
                End If
                Return m_Cats
            End If
            m_Cats = New CategoriesCollection
            If Not m_CatType = Catalog.CategoryType.Unknown Then
                mFilter = mFilter & "   Type=" & m_CatType
            End If

            m_Cats.Load(mFilter, "categories.SortOrder,name")
            Return m_Cats
        End Get
    End Property

#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Same as LoadCategories(True).
    ''' </summary>
    Public Sub LoadCategories()
        Call LoadCategories(True)
    End Sub

    Public Overloads Sub Refresh()
        MyBase.Refresh()
    End Sub


    Public Sub SuspendLoading()
        m_SuspendLoad = True
    End Sub

    Public Sub ResumeLoading()
        m_SuspendLoad = False
    End Sub
#End Region

#Region " ImageLoader "
    Private Delegate Sub SetButtonImageDelegate(ByVal btn As CategoryButton)
    ''' <summary>
    ''' Runs first on a pool thread, which re-enters through a synchronous Invoke on the UI thread
    ''' and then returns. Buttons whose category has no image keep whatever image they already had.
    ''' </summary>
    Private Sub SetImages()
        Try
            If scBLK.InvokeRequired Then
                scBLK.Invoke(New BaseControl.CommonDelegate(AddressOf SetImages))
                Return
            End If

            For Each CatBtn As CategoryButton In scBLK.Controls
                If CatBtn.Category.Image IsNot Nothing Then
                    CatBtn.Image = CatBtn.Category.Image
                End If
            Next
        Catch ex As Exception
            ' Failures are written to the event log, not shown to the user.
            Services.WriteToEventLog(ex.ToString, EventLogEntryType.Error, "POS", "SolveTro")
        Finally
            isImageSet = True
        End Try
    End Sub
#End Region
#Region "Refresh tbl"
    ''' <summary>
    ''' Refreshes scBLK, marshalling the call to the UI thread when needed.
    ''' </summary>
    Private Sub RefreshTbl()
        If scBLK.InvokeRequired = True Then
            Dim d As New BaseControl.CommonDelegate(AddressOf RefreshTbl)
            scBLK.Invoke(d)
        Else
            scBLK.Refresh()
        End If
    End Sub
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' The list is read before ClearButtons, so an exception while reading it leaves the old
    ''' buttons in place and goes to the message box. An early Return inside the Try still runs the
    ''' Finally, but it skips the image pass after End Try.
    ''' </summary>
    Public Sub LoadCategories(ByVal UseCache As Boolean)
        If m_SuspendLoad Then
            Return
        End If
        Try
            scBLK.SuspendLayout()

            ' Without a connection string nothing loads, yet the Finally still sets Initi, so
            ' VisibleChanged will not try again on its own.
            If ConnectionString = "" Then Return
            Dim categories As CategoriesCollection
            categories = Me.CategoriesList
            ClearButtons()
            ' Add your items

            Dim buttons As New ArrayList
            For i As Integer = 0 To categories.Count - 1
                Dim btn As CategoryButton
                Dim cat As Category
                cat = categories(i)
                btn = New CategoryButton(cat.CategoryID, 0, 0, Nothing)
                btn.CategoryName = cat.Name
                btn.Mode = Me.Mode
                btn.Category = cat
                btn.Parameters.CheckedColors.BackColors = New Color() {Me.BackColor}
                btn.ItemsType = ItemsType
                btn.catalog = Me
                btn.Height = basePOSPreferences.CategoryHeight
                btn.AutoSize = False
                btn.Margin = New Padding(2, 1, 0, 2)
                btn.Parameters.CheckedColors.BackColors = New Color() {Color.DimGray}

                btn.BackColor = Color.DimGray
                AddHandler btn.LineItem_Clicked, AddressOf RaiseLineItemClick
                AddHandler btn.CategoryClicked, AddressOf Category_Clicked
                AddHandler btn.CategoryClicking, AddressOf Category_Clicking
                AddHandler btn.AddNewLineItem, AddressOf RaiseAddNewLineItem
                AddHandler btn.EditCurrentCategory, AddressOf RaiseEditCurrentCategory
                ' UDF styling is skipped in NotAssigned mode; it runs before the BackColor
                ' assignment below, so a loaded button always ends up with the viewer's own
                ' BackColor.
                If Not Mode = LayoutMode.NotAssigned Then
                    ObjectPreview.ApplyUDFStyle(cat, btn)
                End If
                btn.Dock = DockStyle.None
                btn.BackColor = Me.BackColor
                buttons.Add(btn)
            Next

            Me.scBLK.Controls.AddRange(CType(buttons.ToArray(GetType(Control)), Control()))

            ' tbl mode appends one extra button for category -1, wired only to the item-click and
            ' category-click events.
            If Mode = LayoutMode.tbl Then
                Dim btn As New CategoryButton
                btn.CategoryName = "Uncategoriezed items"
                btn.Mode = Me.Mode
                Dim _cat As New Category(-1)
                btn.Category = _cat
                btn.ItemsType = Me.ItemsType
                btn.Height = basePOSPreferences.CategoryHeight
                btn.ForeColor = Color.Black
                btn.BackColor = Color.FromArgb(130, 154, 208)
                btn.Margin = New Padding(1, 0, 1, 0)
                btn.Parameters.CheckedColors.BackColors = New Color() {Me.BackColor}
                AddHandler btn.LineItem_Clicked, AddressOf RaiseLineItemClick
                AddHandler btn.CategoryClicked, AddressOf Category_Clicked
                Me.scBLK.Controls.Add(btn)
            End If

            ' Raised only after a load adds its buttons; not after an error or an early return.
            RaiseEvent CategoriesLoaded(Me, New EventArgs)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Initi is set even after an error, which stops VisibleChanged from loading again.
            Me.Initi = True
            scBLK.ResumeLayout()
        End Try
        ' Lets SetCatsImage queue a new image pass for the buttons just built.
        isImageSet = False
        SetCatsImage()
    End Sub

    ''' <summary>
    ''' Needs ItemsPanel to be set, since the new tab is added to that panel's controls.
    ''' </summary>
    Private Sub InitiateItemsTab()
        m_ItemsTab = New ItemsPages
        m_ItemsTab.Dock = DockStyle.Fill
        AddHandler m_ItemsTab.ItemClicked, AddressOf RaiseLineItemClick
        Me.ItemsPanel.Controls.Add(m_ItemsTab)
    End Sub
    ''' <summary>
    ''' Assigning the first non-Nothing panel builds the tab inside it through ItemsTab; later
    ''' assignments only refresh the existing tab and leave it in its first panel.
    ''' </summary>
    Public Property ItemsPanel() As Panel
        Get
            Return m_itemsPanel
        End Get
        Set(ByVal value As Panel)
            m_itemsPanel = value
            If Not value Is Nothing Then
                ItemsTab.Refresh()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Creates the tab on first access, which therefore needs ItemsPanel already set.
    ''' </summary>
    Public ReadOnly Property ItemsTab() As ItemsPages
        Get
            If m_ItemsTab Is Nothing Then
                InitiateItemsTab()
            End If
            Return m_ItemsTab
        End Get
    End Property
    ''' <summary>
    ''' Each button resets its own type list, then the shared list is dropped so the next ItemsType
    ''' read returns a new empty list.
    ''' </summary>
    Public Sub ResetItemsType()
        Dim ccontrol As CategoryButton
        For Each ccontrol In Me.scBLK.Controls
            ccontrol.ResetItemType()
        Next
        m_ItemsType = Nothing
    End Sub

    <Browsable(False)> _
    Public Property ItemsType() As List(Of LineItemType)
        Get
            ' In design mode the getter returns Nothing and the setter does nothing.
            If Me.DesignMode Then Return Nothing
            If m_ItemsType Is Nothing Then
                Try
                    m_ItemsType = New List(Of LineItemType)
                Catch ex As Exception
                End Try
            End If
            Return m_ItemsType
        End Get
        Set(ByVal value As List(Of LineItemType))
            If Me.DesignMode Then
                Return
            End If
            ' The value is pushed to every existing button before it is stored; if a push throws,
            ' the exception is swallowed and m_ItemsType keeps its previous value.
            Try
                For Each c As CategoryButton In scBLK.Controls
                    c.ItemsType = value
                Next
                m_ItemsType = value
            Catch ex As Exception
            End Try
        End Set
    End Property


#End Region

#Region " Events "

    Private Sub RaiseAddNewLineItem(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent AddNewLineItem(sender, e)
    End Sub

    Private Sub RaiseEditCurrentCategory(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent EditCurrentCategory(sender, e)
    End Sub

    ''' <summary>
    ''' Forwards the item ID from a button or from the items tab unchanged.
    ''' </summary>
    Private Sub RaiseLineItemClick(ByVal sender As Object, ByVal ItemID As Integer)
        RaiseEvent LineItemClicked(sender, ItemID)
    End Sub

    Public Event CategoryClicked(ByVal sender As Control, ByVal CategoryID As Integer)
    Public Event AddNewLineItem(ByVal sender As Object, ByVal e As EventArgs)
    Public Event EditCurrentCategory(ByVal sender As Object, ByVal e As EventArgs)
    Public Event CategoriesLoaded(ByVal sender As Object, ByVal e As EventArgs)


    ''' <summary>
    ''' The button most recently clicking or clicked; ClearButtons does not dispose it, so it
    ''' survives a reload even though it leaves the panel.
    ''' </summary>
    Friend crCatButton As CategoryButton
    Private m_Initi As Boolean = False
    ''' <summary>
    ''' Records the sender before the click completes; no event is raised here.
    ''' </summary>
    Private Sub Category_Clicking(ByVal sender As Control, ByVal CategoryID As Integer)

        crCatButton = sender
    End Sub

    Public Sub Category_Clicked(ByVal sender As Control, ByVal CategoryID As Integer)
        crCatButton = sender
        RaiseEvent CategoryClicked(sender, CategoryID)
    End Sub

    ''' <summary>
    ''' Only a CATEGORIES reset rebuilds the buttons; other cache types are ignored.
    ''' </summary>
    Private Sub ResetCache(ByVal type As CacheItemStatusType)
        If type = CacheItemStatusType.CATEGORIES Then
            ' A reset raised on another thread (the QuickBooks sync's) is queued to the screen's thread,
            ' which rebuilds the buttons. Under Mono InvokeRequired stays True once the handle is gone
            ' (a closed wizard's viewer), where Windows answers False.
            If scBLK.IsHandleCreated AndAlso scBLK.InvokeRequired = True Then
                scBLK.BeginInvoke(New Caching.CacheStorage.CacheItemResetEventHandler(AddressOf ResetCache), type)
                Return
            End If
            ' Dropping m_Cats and reloading with False makes the next CategoriesList read the
            ' cache again.
            m_Cats = Nothing
            ClearButtons()
            Me.LoadCategories(False)
        End If
    End Sub

    ''' <summary>
    ''' Disposes every child except the All button and crCatButton, then Clear detaches those two as
    ''' well. It walks from the end because disposing a child removes it from the collection.
    ''' </summary>
    Private Sub ClearButtons()
        For i As Integer = scBLK.Controls.Count - 1 To 0 Step -1
            Dim c As Control = scBLK.Controls(i)
            If c IsNot m_AllButton AndAlso c IsNot crCatButton Then c.Dispose()
        Next
        scBLK.Controls.Clear()
    End Sub
#End Region

    ''' <summary>
    ''' Subscribing to CacheStorage.CacheItemReset is what makes a category cache reset rebuild this
    ''' viewer.
    ''' </summary>
    Public Sub New()
        iSelected = 0
        If DesignMode Then
            Call POSTools.GetConnectionstring(Me, "")
        End If
        Me.InitializeComponent()
        RemoveHandler Caching.CacheStorage.CacheItemReset, AddressOf ResetCache
        AddHandler Caching.CacheStorage.CacheItemReset, AddressOf ResetCache
        ' Both scroll buttons of Holder use the FarRight fade.
        Holder.MoveButtomButton.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.FarRight
        Holder.MoveRightButton.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.FarRight


    End Sub

    <Browsable(False)> _
    Public Property Initi() As Boolean
        Get
            Return Me.m_Initi
        End Get
        Set(ByVal value As Boolean)
            Me.m_Initi = value
        End Set
    End Property
    Private ReadOnly Property ItemsControls() As IEnumerable(Of CategoryButton)
        Get
            Return scBLK.Controls.OfType(Of CategoryButton)()
        End Get
    End Property
    ''' <summary>
    ''' After any BackColor change every button becomes DimGray without a left border, whatever the
    ''' new color is.
    ''' </summary>
    Private Sub CatalogCategoryViewer_BackColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.BackColorChanged
        Dim mControl As CategoryButton
        For Each mControl In ItemsControls
            mControl.Parameters.CheckedColors.BackColors = New Color() {Color.DimGray}
            mControl.BackColor = Color.DimGray
            mControl.Parameters.Colors.DrawLeftBorder = False
        Next
    End Sub
    ''' <summary>
    ''' Loads only while Initi is False, so at most once until Initi is cleared. Both tests on the
    ''' first line are evaluated because Or does not short-circuit; tbl mode passes False.
    ''' </summary>
    Private Sub CategoryCatalog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If ConnectionString = "" Or Not Services.IsEmployeeLoggedIn Then Return
        If Not Initi AndAlso Me.Visible Then
            If Mode = LayoutMode.tbl Then
                Call LoadCategories(False)
            Else
                Call LoadCategories()
            End If
        End If
    End Sub
#Region "Avoid Broken images error"
    ''' <summary>
    ''' Queues SetImages only while isImageSet is False; a failure to queue is ignored.
    ''' </summary>
    Public Sub SetCatsImage()
        If Not isImageSet Then
            Try
                ' SetImages is queued on a thread-pool thread and does its work on the UI thread.
                Call System.Threading.ThreadPool.QueueUserWorkItem(New WaitCallback(AddressOf SetImages))
            Catch ex As Exception
            End Try
        End If
    End Sub
#End Region
    Public Event LineItemClicked(ByVal sender As Object, ByVal ItemID As Integer)

    Private iSelected As Integer
    Private MxWidth As Integer
    Private MinLeft As Integer

    Private Sub stBl_SettingChanged(ByVal sender As Object, ByVal e As EventArgs)
        If ConnectionString = "" Then Return
        If Not Services.IsEmployeeLoggedIn() Then
            Return
        End If

    End Sub

End Class
#End Region
