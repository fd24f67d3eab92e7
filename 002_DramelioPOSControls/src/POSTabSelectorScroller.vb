' Wraps a category and item catalog viewer with a column of quantity buttons, a customization
' panel and an in-place editor panel, and changes its behaviour by layout mode. In the order
' modes, a quantity picked on the number column is sent with the next item hit through
' LineItem_Clicked and then falls back to one. In ChooseOnly mode an item hit only records
' SelectedItemID and closes or hides the parent form. In Admin and Items modes item and category
' hits open an item or category editor in a shared table panel placed over the catalog's items
' area. The Save and Cancel buttons of that panel use the IsEditCategory flag to decide which
' editor to act on. Each constructor subscribes to the shared login event, which the Disposed
' handler unsubscribes.
Imports Dramelio.Common
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Catalog
Imports Dramelio.Controls
Imports Dramelio.Order
Imports Dramelio.Order.OrderItems

Public Class POSTabSelectorScroller
    Inherits POSBaseControl


    Public Event CategoryClicked(ByVal sender As CategoryButton, ByVal CategoryID As Integer)
    Public Event CategoriesLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event LineItem_Clicked(ByVal sender As Object, ByVal qty As Integer, ByVal ItemID As Integer)
    Public Event DuplicateItem_Clicked(ByVal sender As Object)
    Public Event AddSpecialItem_Clicked(ByVal sender As Object)
    Public Event AddNewCategory(ByVal sender As Object)
    Public Event EditCategory(ByVal sender As Object, ByVal CategoryID As Integer)
    Public Event EditItem(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event AddNewItem(ByVal sender As Object)
    Public Event ItemCustomized(ByVal sender As Object, ByVal Comment As String, ByVal ReturnItem As CaseItem)
    ''' <summary>
    ''' Stays -1 until an item is hit in ChooseOnly mode; the parent form reads it after the form is
    ''' hidden.
    ''' </summary>
    Private m_SelectedItemID As Integer = -1
    Public Enum TabSelColorStyle
        None = 0
        Style1 = 1
        Style2 = 2
    End Enum
    ''' <summary>
    ''' The quantity column is column 0 of tblAll, so a width of zero means hidden and 45 means
    ''' shown; any other width reads as not hidden.
    ''' </summary>
    <ComponentModel.DefaultValue(False)> Public Property HideNumbers() As Boolean
        Get
            Return IIf(tblAll.ColumnStyles(0).Width = 0, True, False)
        End Get
        Set(ByVal value As Boolean)
            tblAll.ColumnStyles(0).Width = IIf(value = True, 0, 45)
        End Set
    End Property
    <ComponentModel.Browsable(False)> Friend Overridable Property Customizer() As CaseItemOptions
    ''' <summary>
    ''' Customizer is created only by SetInerface, so this needs SetInerface to have run, and it
    ''' returns early while the control is not yet on a form.
    ''' </summary>
    Public Sub Customize(ByVal CItem As CaseItem)
        If Me.ParentForm Is Nothing Then Exit Sub


        Customizer.SetValue(CItem)

        If Customizer.IsNotCustomizable Then
            Customizer.Visible = True

        Else

            Customizer.Visible = True

        End If
        Customizer.BringToFront()
    End Sub
    Public Sub SetCatsImage()
        catalog.SetCatsImage()
    End Sub
    Public ReadOnly Property CatalogBlk() As CatalogCategoryViewer
        Get
            Return catalog
        End Get
    End Property
    ''' <summary>
    ''' Both overloads pass straight to the catalog viewer; the Boolean overload is called with
    ''' False after categories are added or in Admin mode, to load without the cache.
    ''' </summary>
    Public Sub LoadCategories()
        Me.CatalogBlk.LoadCategories()
    End Sub
    Public Sub LoadCategories(ByVal UseCache As Boolean)
        Me.CatalogBlk.LoadCategories(UseCache)
    End Sub
    Private m_mode As LayoutMode
    ''' <summary>
    ''' Each mode change is also pushed to the catalog viewer. ChooseOnly docks a 60-wide cancel
    ''' button on the right, Tools brings the extra panel to the front, and the other modes (apart
    ''' from Admin) hide both the customizer and the extra panel.
    ''' </summary>
    Public Property Mode() As LayoutMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As LayoutMode)
            m_mode = value
            Select Case m_mode
                Case LayoutMode.Admin

                Case LayoutMode.ChooseOnly
                    Me.gaCancel.Width = 60
                    Me.gaCancel.Dock = DockStyle.Right
                    Me.gaCancel.Visible = True
                    Me.gaCancel.Invalidate()

                    Me.ExtraModePanel.Visible = False
                    Exit Select
                Case LayoutMode.Tools
                    Me.ExtraModePanel.Visible = True
                    ' Child index 0 is the front of the z-order, so the filled extra panel covers
                    ' the rest of the control.
                    Me.Controls.SetChildIndex(Me.ExtraModePanel, 0)
                Case Else
                    If Not Customizer Is Nothing Then Customizer.Visible = False

                    Me.ExtraModePanel.Visible = False
            End Select

            catalog.Mode = value
        End Set
    End Property
    Private m_ExtraModePanel As Panel
    ''' <summary>
    ''' Created on first access, hidden and filling this control, so reading it from the Mode setter
    ''' or the Load handler is enough to create it.
    ''' </summary>
    Public Shadows ReadOnly Property ExtraModePanel() As Panel
        Get
            If m_ExtraModePanel Is Nothing Then
                m_ExtraModePanel = New Panel
                m_ExtraModePanel.Visible = False
                m_ExtraModePanel.Parent = Me
                m_ExtraModePanel.Dock = DockStyle.Fill
            End If
            Return m_ExtraModePanel
        End Get
    End Property
    Private m_ItemEditor As ItemEditBlock
    Private ReadOnly Property ItemEditor() As ItemEditBlock
        Get
            If m_ItemEditor Is Nothing Then
                m_ItemEditor = POSTools.ShowItemEditor(0, Nothing, False)
                m_ItemEditor.Dock = DockStyle.Fill
                catalog.ItemsPanel.Controls.Add(m_ItemEditor)
            End If
            Return m_ItemEditor
        End Get
    End Property
    ''' <summary>
    ''' Used on Load in Admin mode: hides the order buttons and the quantity column so only the
    ''' catalog stays in view.
    ''' </summary>
    Private Sub SetAdmInterface()
        Me.btnAddSpItem.Visible = False
        Me.btnAdd.Visible = False
        Me.gaCancel.Visible = False

        catalog.Mode = LayoutMode.Admin
        ExtraModePanel.Visible = False
        Me.HideNumbers = True
    End Sub
    ''' <summary>
    ''' Builds the order screen once: a control that already has more than five children returns at
    ''' once, and with exactly five only the colours are set. The constructor without parameters and
    ''' the Load handler both call it, so the guard stops the number buttons from being added twice.
    ''' </summary>
    Public Sub SetInerface()
        If pnlNums.Controls.Count > 5 Then Exit Sub
        Try

            Me.pnlNums.BackColor = basePOSPreferences.DefaultBackColor

            ' The back colour is set twice, first to black and then to the panel colour.
            catalog.BackColor = Color.Black
            catalog.BackColor = Me.pnlNums.BackColor


            Me.SuspendLayout()

            If pnlNums.Controls.Count < 5 Then
                ' The customizer fills this control and stays hidden until Customize shows it; its
                ' OK button raises ItemCustomized with the chosen comment and item.
                If Customizer Is Nothing Then
                    Try
                        Customizer = New CaseItemOptions
                        Customizer.SuspendLayout()
                        Customizer.Visible = False

                        Customizer.BorderStyle = BorderStyle.FixedSingle
                        Customizer.Attached = True
                        Customizer.Size = Me.Size
                        Customizer.Dock = DockStyle.Fill
                        AddHandler Customizer.btnOK.Click, AddressOf RaiseItemCustomized
                        Customizer.BringToFront()
                    Catch ex As Exception

                    Finally
                        ' ResumeLayout is in Finally so layout is resumed even when building the
                        ' customizer throws.
                        If Not Customizer Is Nothing Then Customizer.ResumeLayout(False)
                    End Try


                End If

                Dim sum, num As Integer
                If Not HideNumbers Then
                    Dim cnt As Integer = 10
                    ' Buttons are added from 10 down to 1, each docked to the top with a fixed
                    ' height of 39, so they stack in numeric order.
                    For i As Integer = 10 To 1 Step -1
                        Dim btn As New Dramelio.Controls.RDButton
                        btn.Text = i

                        btn.Font = New Font(btn.Font, FontStyle.Bold)
                        btn.Height = 39

                        btn.Appearance = System.Windows.Forms.Appearance.Button

                        btn.FlatStyle = FlatStyle.Flat
                        btn.FlatAppearance.BorderColor = Color.Black
                        btn.FlatAppearance.CheckedBackColor = Color.Wheat
                        btn.CheckedForeColor = Color.Black
                        btn.TextAlign = ContentAlignment.MiddleCenter
                        btn.FlatAppearance.BorderSize = 1
                        btn.Dock = DockStyle.Top
                        btn.MinimumSize = New Size(0, 39)
                        AddHandler btn.Click, AddressOf NumButton_Clicked
                        Me.pnlNums.Controls.Add(btn)
                        sum += btn.Height
                        cnt -= 1
                        num = 1
                    Next
                End If
                ' Removing and adding the title label again moves it to the end of the panel's
                ' control collection, after the number buttons.
                pnlNums.Controls.Remove(lblQtyTitle)
                pnlNums.Controls.Add(lblQtyTitle)
                lblQtyTitle.ForeColor = Color.White

                ' Only in View mode are the two buttons relabelled as Recall and Open Item, given
                ' a 65 pixel height and styled with white, bottom-centred watermark text.
                If Mode = LayoutMode.View Then
                    Dim font As New Font("Tahoma", 8, FontStyle.Bold)

                    btnAdd.WaterMarkText = "Recall"
                    btnAdd.Parameters.WaterMarkTheme.ForeColor = Color.White
                    btnAdd.Parameters.WaterMarkTheme.ShadowOpacity = 200
                    btnAdd.Parameters.Colors.BorderColor = Color.SteelBlue
                    btnAdd.Parameters.WaterMarkTheme.FontOpacity = 255
                    btnAdd.Parameters.MouseHoverColors.BorderColor = Color.Silver
                    btnAdd.Height = 65
                    btnAddSpItem.Height = btnAdd.Height

                    btnAdd.Padding = New Padding(1)
                    btnAdd.Parameters.WaterMarkTheme.TextAlign = ContentAlignment.BottomCenter


                    btnAddSpItem.WaterMarkText = "Open Item"
                    btnAddSpItem.Parameters.WaterMarkTheme.ForeColor = Color.White
                    btnAddSpItem.Parameters.WaterMarkTheme.Font = font
                    btnAddSpItem.Parameters.WaterMarkTheme.ShadowOpacity = 200
                    btnAddSpItem.Parameters.WaterMarkTheme.FontOpacity = 255
                    btnAddSpItem.Parameters.Colors.BorderColor = Color.SteelBlue
                    btnAddSpItem.Parameters.MouseHoverColors.BorderColor = Color.Silver
                    btnAddSpItem.Padding = New Padding(1)
                    btnAddSpItem.Parameters.WaterMarkTheme.TextAlign = ContentAlignment.BottomCenter
                End If

                ' Called with 0 here so the Open Item button matches the rights of whoever is
                ' already logged in.
                EmployeeChanged(0)
            End If
        Catch ex As Exception
            Throw
        Finally
            Me.ResumeLayout()
        End Try

    End Sub
    ''' <summary>
    ''' Also hooked to Services.UserLoggedIn by each constructor; the EmpID argument is not read,
    ''' because the right is checked on Services.CurrentUser.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal EmpID As Integer)
        ' On the order screen the Open Item button is shown to an employee whose role has the
        ' Order Items right (Add on CaseItem); the other modes keep their own use of the button.
        If Mode <> LayoutMode.Normal AndAlso Mode <> LayoutMode.View Then Return
        If Not Services.IsEmployeeLoggedIn(False) Then Return
        btnAddSpItem.Visible = Services.CurrentUser.IsAuthorized(ActionType.Add, GetType(CaseItem).Name)
    End Sub
    ''' <summary>
    ''' Val reads the clicked button's caption, so the button "10" sets a quantity of 10.
    ''' </summary>
    Public Sub NumButton_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
        crQuantity = Val(sender.Text)
    End Sub
    Private m_CrQty As Integer = 1
    ''' <summary>
    ''' The getter turns any negative value into 1 but lets zero through. The setter checks the
    ''' number control whose text matches, when that control is a RadioButton; a value with no
    ''' matching button, such as 12, is stored but changes no check.
    ''' </summary>
    Public Property crQuantity() As Integer
        Get
            If m_CrQty < 0 Then
                m_CrQty = 1
            End If
            Return m_CrQty
        End Get
        Set(ByVal value As Integer)
            m_CrQty = value

            For Each c As Control In Me.pnlNums.Controls
                If c.Text = value.ToString Then
                    If TypeOf (c) Is RadioButton Then
                        DirectCast(c, RadioButton).Checked = True
                    End If
                End If
            Next c
        End Set
    End Property
    Private m_CatType As CategoryType = CategoryType.Drilldown
    ''' <summary>
    ''' An equal value returns early, so the catalog viewer is only given a new type when the type
    ''' really changes.
    ''' </summary>
    Public Property CategoryType() As Catalog.CategoryType
        Get
            Return m_CatType
        End Get
        Set(ByVal value As Catalog.CategoryType)
            If value = m_CatType Then Exit Property
            m_CatType = value
            catalog.CategoryType = value
        End Set
    End Property
    ''' <summary>
    ''' Any non-empty text removes the button's image so only the text shows; setting an empty
    ''' string keeps the current image.
    ''' </summary>
    <ComponentModel.DefaultValue("")> Public Property SpecialItemText() As String
        Get
            Return btnAddSpItem.Text
        End Get
        Set(ByVal value As String)
            btnAddSpItem.Text = value
            If value <> "" Then btnAddSpItem.Image = Nothing

        End Set
    End Property
    Private Sub Catalog_CategoriesLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles catalog.CategoriesLoaded
        RaiseEvent CategoriesLoaded(sender, e)
    End Sub
    <ComponentModel.Browsable(False), ComponentModel.DefaultValue(-1)> Public Property SelectedItemID() As Integer
        Get
            Return m_SelectedItemID
        End Get
        Set(ByVal value As Integer)
            m_SelectedItemID = value
        End Set
    End Property
    ''' <summary>
    ''' The mode decides what an item hit means. In ChooseOnly it selects the item and closes the
    ''' dialog. In Admin and Items it opens the editor for that item. In the other modes it raises
    ''' LineItem_Clicked with the current quantity.
    ''' </summary>
    Public Sub LineItem_Hit(ByVal sender As Object, ByVal itemID As Integer) Handles catalog.LineItemClicked
        If Mode = LayoutMode.ChooseOnly Then
            SelectedItemID = itemID
            If DisposeForm Then
                ' Setting DialogResult and hiding, instead of closing, leaves the form alive so
                ' the caller can read SelectedItemID.
                Me.ParentForm.DialogResult = DialogResult.OK
                Me.ParentForm.Hide()
            Else
                Dim CrItemBtn As ItemButton
                If TypeOf sender Is ItemButton Then
                    CrItemBtn = DirectCast(sender, ItemButton)

                End If
            End If
        ElseIf Mode = LayoutMode.Admin OrElse Mode = LayoutMode.Items Then
            ' In Admin and Items (menu editor) modes the sender must be an ItemButton, because its
            ' CategoryID selects the category for the editor.
            Dim itemBtn As ItemButton = sender
            Edit(itemBtn, -1, itemBtn.CategoryID)
        Else
            RaiseEvent LineItem_Clicked(sender, crQuantity, itemID)

            ' The quantity is reset after every hit: picking 3 and then an item sends qty 3, and
            ' the next item goes out with qty 1.
            crQuantity = 1

        End If
    End Sub

    ''' <summary>
    ''' Built on first use and parented to the catalog's items panel. Its first column is elastic
    ''' and the other three are 150 pixels wide; its first row is elastic and the second is 30
    ''' pixels high. The editors go into cell (0,0) spanning all four columns, and the Save And New,
    ''' Save And Close and Cancel buttons go into columns 1 to 3 of the bottom row.
    ''' </summary>
    Private ReadOnly Property EditorPanel() As TableLayoutPanel
        Get
            If m_EditorPanel Is Nothing Then

                m_EditorPanel = New TableLayoutPanel
                m_EditorPanel.ColumnCount = 4
                m_EditorPanel.ColumnStyles.Clear()

                m_EditorPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                m_EditorPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))
                m_EditorPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))
                m_EditorPanel.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 150))


                m_EditorPanel.RowCount = 2
                m_EditorPanel.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                m_EditorPanel.RowStyles.Add(New RowStyle(SizeType.Absolute, 30))

                Dim btn As New Dramelio.Controls.gButton

                btn.RenderType = ButtonRenderType.FadedColorStyle
                btn.Parameters.ColorStyle = FadedColorStyle.Style4
                btn.Text = "Save And New"
                btn.Dock = DockStyle.Fill
                m_EditorPanel.Controls.Add(btn, 1, 1)
                AddHandler btn.Click, AddressOf Editor_SaveNew


                btn = New Dramelio.Controls.gButton
                btn.RenderType = ButtonRenderType.FadedColorStyle
                btn.Parameters.ColorStyle = FadedColorStyle.Style4
                btn.Dock = DockStyle.Fill
                btn.Text = "Save And Close"
                m_EditorPanel.Controls.Add(btn, 2, 1)
                AddHandler btn.Click, AddressOf Editor_SaveClose


                btn = New Dramelio.Controls.gButton

                btn.RenderType = ButtonRenderType.FadedColorStyle
                btn.Parameters.ColorStyle = FadedColorStyle.Style5
                btn.Text = "Cncel"
                btn.Dock = DockStyle.Fill
                m_EditorPanel.Controls.Add(btn, 3, 1)
                m_EditorPanel.Dock = DockStyle.Fill
                AddHandler btn.Click, AddressOf Editor_Cancel
                m_EditorPanel.Parent = catalog.ItemsPanel
                m_EditorPanel.Invalidate()
            End If
            Return m_EditorPanel
        End Get
    End Property

    Private m_EditorPanel As TableLayoutPanel
    ''' <summary>
    ''' Set by Category_Clicked; it is the category that EditCrCategory and RaiseEditCategoryEvent
    ''' open.
    ''' </summary>
    Private crCategoryID As Integer
    Private IsEditButton As Boolean
    ''' <summary>
    ''' True while the category editor is showing and False while the item editor is showing; the
    ''' Save and Cancel handlers use it to decide which editor to act on.
    ''' </summary>
    Private IsEditCategory As Boolean
    Private Sub catalog_EditCurrentCategory(ByVal sender As Object, ByVal e As System.EventArgs) Handles catalog.EditCurrentCategory
        Try
            EditCrCategory(catalog.crCatButton)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' A blank ItemButton with ID 0 in the current category opens the editor for a new item; with
    ''' no current category nothing happens.
    ''' </summary>
    Private Sub catalog_AddNewLineItem(ByVal sender As Object, ByVal e As System.EventArgs) Handles catalog.AddNewLineItem
        If catalog.crCatButton Is Nothing Then Exit Sub
        Dim itembtn As New ItemButton
        itembtn = New ItemButton("", 0, 0, 0, catalog.crCatButton.CategoryID)
        Edit(itembtn, -1, catalog.crCatButton.CategoryID)
    End Sub
    ''' <summary>
    ''' Moves focus to the clicked button first, taking it away from the editor's input fields
    ''' before the save runs.
    ''' </summary>
    Private Sub Editor_SaveClose(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim result As Boolean

        If TypeOf sender Is gButton Then
            If DirectCast(sender, gButton).Focusable = False Then DirectCast(sender, gButton).Focusable = True
            DirectCast(sender, gButton).Focus()
        End If

        If IsEditCategory Then
            Dim isNewCategory As Boolean
            ' A category ID of 0 before saving marks a new category, so only a new category causes
            ' the list to be reloaded and show it.
            If m_CategoryEditor.Category.CategoryID = 0 Then isNewCategory = True
            m_CategoryEditor.PreformSaveClose(result)
            If isNewCategory Then catalog.LoadCategories()
        Else
            m_ItemEditor.PreformSaveClose(result)
            ' When the item save reports False, the current category button is clicked again, so
            ' that category's items are shown again.
            If Not result Then catalog.crCatButton.PerformClick()
        End If


        EditorPanel.Hide()
        IsEditCategory = False
        IsEditButton = False
    End Sub
    ''' <summary>
    ''' The panel stays open. After an item is saved, a blank item editor is opened for the category
    ''' of the item just saved, so the next item can be entered at once.
    ''' </summary>
    Private Sub Editor_SaveNew(ByVal sender As Object, ByVal e As System.EventArgs)
        If IsEditCategory Then
            m_CategoryEditor.PreformSaveNew(False)
        Else
            m_ItemEditor.PreformSaveNew(False)
            Dim itembtn As New ItemButton
            itembtn = New ItemButton("", 0, 0, 0, crBtn.CategoryID)
            Edit(itembtn, -1, m_ItemEditor.CurrentLineLineItem.CategoryID)
        End If
    End Sub
    ''' <summary>
    ''' Only hides the panel and clears both flags; the editor stays in cell (0,0) until the next
    ''' Edit or EditCrCategory replaces it.
    ''' </summary>
    Private Sub Editor_Cancel(ByVal sender As Object, ByVal e As System.EventArgs)

        EditorPanel.Hide()
        IsEditCategory = False
        IsEditButton = False
    End Sub
    ''' <summary>
    ''' The ItemButton from the most recent Edit call; Editor_SaveNew reads its CategoryID.
    ''' </summary>
    Private crBtn As ItemButton
    ''' <summary>
    ''' Loads the category to decide whether menus are suppressed (package categories suppress
    ''' them), gets an item editor from POSTools, and puts it into cell (0,0) of the editor panel.
    ''' Any control already there is removed but not disposed.
    ''' </summary>
    Private Sub Edit(ByVal btn As ItemButton, ByVal StationIndex As Integer, ByVal CategoryID As Integer)
        crBtn = btn

        Dim cat As New Category(CategoryID)
        Dim SuspendMenus As Boolean
        If cat.Type = CategoryType.Package Then SuspendMenus = True
        Dim ItemEditor As ItemEditBlock = POSTools.ShowItemEditor(btn.ItemID, CategoryID, 0, btn, SuspendMenus)
        ItemEditor.Dock = DockStyle.Fill
        m_ItemEditor = ItemEditor
        If Not EditorPanel.Controls.Contains(ItemEditor) Then
            Dim ctl As Control = EditorPanel.GetControlFromPosition(0, 0)
            If Not ctl Is Nothing Then EditorPanel.Controls.Remove(ctl)
            EditorPanel.Controls.Add(ItemEditor, 0, 0)
            EditorPanel.SetColumnSpan(ItemEditor, 4)
        End If
        IsEditCategory = False
        IsEditButton = True

        EditorPanel.Show()
        EditorPanel.BringToFront()
    End Sub

    Private m_CategoryEditor As CategoryBlock
    ''' <summary>
    ''' The editor is opened for crCategoryID, the category last clicked; the btn argument is not
    ''' read. Each call makes a new CategoryBlock, and an older CategoryBlock in the cell is
    ''' disposed when it is replaced.
    ''' </summary>
    Public Sub EditCrCategory(ByVal btn As CategoryButton)
        Dim editor As New CategoryBlock(crCategoryID)
        editor.Dock = DockStyle.Fill
        editor.BorderStyle = BorderStyle.FixedSingle
        editor.Margin = New Padding(1)
        If Not EditorPanel.Controls.Contains(editor) Then
            Dim ctl As Control = EditorPanel.GetControlFromPosition(0, 0)
            If Not ctl Is Nothing Then EditorPanel.Controls.Remove(ctl)
            If TypeOf ctl Is CategoryBlock Then ctl.Dispose()
            EditorPanel.Controls.Add(editor, 0, 0)
            EditorPanel.SetColumnSpan(editor, 4)
        End If
        Me.m_CategoryEditor = editor
        IsEditCategory = True
        IsEditButton = False
        EditorPanel.Show()
        EditorPanel.BringToFront()
    End Sub

    ''' <summary>
    ''' Services.UserLoggedIn is a shared event, so the handler added by each constructor must be
    ''' removed here, or the event would keep a reference to this control after it is disposed.
    ''' </summary>
    Private Sub POSTabSelectorScroller_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub

    Private Sub Reset()


    End Sub

    Public Sub ResetItemsType()
        catalog.ResetItemsType()
    End Sub


    ''' <summary>
    ''' The default constructor sets the catalog's items panel before SetInerface runs, and the
    ''' Style2 colours are applied through the ColorStyle setter.
    ''' </summary>
    Public Sub New()
        Me.IgnoreBackGround = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        PostInit()
        ' Add any initialization after the InitializeComponent() call.
        catalog.ItemsPanel = Me.pnlControls
        AddHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
        ColorStyle = TabSelColorStyle.Style2


        SetInerface()
    End Sub
    Private Sub PostInit()
        catalog.scBLK.EnableSmoothScroll = True
        btnAdd.Image = My.Resources.Redo_48
        btnAdd.Height = 50
        catalog.bar.Width = 5
    End Sub

    Public Sub New(ByVal newMode As LayoutMode)
        Me.IgnoreBackGround = True
        InitializeComponent()
        PostInit()
        catalog.ItemsPanel = Me.pnlControls
        ' Mode is set after InitializeComponent and PostInit, because its setter uses gaCancel,
        ' ExtraModePanel and catalog, which must already exist.
        Mode = newMode
        AddHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub
    Public Sub New(ByVal newMode As LayoutMode, ByVal CatType As Catalog.CategoryType)
        Me.IgnoreBackGround = True
        InitializeComponent()
        PostInit()
        catalog.ItemsPanel = Me.pnlControls
        ' Loading is held while the category type is set, then resumed, before the mode is
        ' applied.
        catalog.SuspendLoading()
        CategoryType = CatType
        catalog.ResumeLoading()
        Mode = newMode
        AddHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub
    ''' <summary>
    ''' Records the clicked category for the category editor. In Admin mode it also ties the
    ''' button's add-new control to RaiseNewItemEvent; removing the handler first keeps it attached
    ''' only once however often the category is clicked.
    ''' </summary>
    Public Sub Category_Clicked(ByVal sender As CategoryButton, ByVal CategoryID As Integer) Handles catalog.CategoryClicked

        crCategoryID = CategoryID

        If (Me.Mode = LayoutMode.Admin AndAlso IIf(Not sender Is Nothing AndAlso Not sender.btnAddNewCat Is Nothing, 1, 0)) Then

            RemoveHandler sender.btnAddNewCat.Click, AddressOf RaiseNewItemEvent
            AddHandler sender.btnAddNewCat.Click, AddressOf RaiseNewItemEvent


        End If

    End Sub
    ''' <summary>
    ''' Every listener gets AddNewCategory. After the modal form returns OK, categories are reloaded
    ''' without the cache, and the item editors' category lists are refreshed so the new category
    ''' appears in both places.
    ''' </summary>
    Protected Friend Sub RaiseAddnewCategory()
        RaiseEvent AddNewCategory(Me)
        ' AddNewCategory is raised in every mode, but only the Admin and Items (menu editor) modes
        ' open the modal category form.
        If Mode = LayoutMode.Admin OrElse Mode = LayoutMode.Items Then
            Dim frm As New CategoryBlock
            ' The new category is preselected as the kind the panel shows (the menu, the bought
            ' items, packages).
            frm.cboType.SelectedIndex = frm.cboType.FindString(CategoryType.ToString)
            frm.IsModal = True

            If frm.ShowKeyBoardForm() = DialogResult.OK Then
                LoadCategories(False)
                POSTools.ResetCategoriesInItemsEditors()
            End If
        End If

    End Sub
    Private Sub RaiseItemCustomized(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ItemCustomized(Me, Customizer.Comment, Customizer.CaseItem)
    End Sub
    Private Sub RaiseNewCategoryEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent AddNewCategory(sender)
    End Sub
    ''' <summary>
    ''' Opens the category currently selected in the shared editor panel instead of a form; any
    ''' error is shown in a critical message box.
    ''' </summary>
    Private Sub RaiseEditCategoryEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Frm As New CategoryBlock(Me.crCategoryID)
        Try
            Frm.IsModal = True
            Me.EditCrCategory(catalog.crCatButton)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub RaiseEditItemEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent EditItem(sender, DirectCast(sender, ItemButton).ItemID)

    End Sub

    Private Sub POSTabSelectorScroller_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    ''' <summary>
    ''' In Admin mode the admin layout is applied and categories are loaded without the cache.
    ''' ChooseOnly and Tools repeat the layout of the Mode setter. The other modes build the order
    ''' screen and make sure the customizer and the extra panel start hidden.
    ''' </summary>
    Private Sub POSTabSelectorScroller_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case m_mode
            Case LayoutMode.Admin
                SetAdmInterface()
                LoadCategories(False)


            Case LayoutMode.ChooseOnly
                Me.gaCancel.Width = 60
                Me.gaCancel.Dock = DockStyle.Right
                Me.gaCancel.Visible = True

                Me.gaCancel.Invalidate()

                Me.ExtraModePanel.Visible = False
            Case LayoutMode.Tools

                Me.ExtraModePanel.Visible = True
                Me.Controls.SetChildIndex(Me.ExtraModePanel, 0)
            Case Else
                SetInerface()
                If Not Customizer Is Nothing AndAlso Customizer.Visible Then Customizer.Visible = False
                If ExtraModePanel.Visible Then ExtraModePanel.Visible = False
        End Select
    End Sub

    Private Sub POSTabSelectorScroller_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub
    ''' <summary>
    ''' Handler that Category_Clicked ties to a category's add-new button; like
    ''' catalog_AddNewLineItem, it opens a blank item editor in the current category.
    ''' </summary>
    Protected Friend Sub RaiseNewItemEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        If catalog.crCatButton Is Nothing Then Exit Sub
        Dim itembtn As New ItemButton
        itembtn = New ItemButton("", 0, 0, 0, catalog.crCatButton.CategoryID)
        Edit(itembtn, -1, catalog.crCatButton.CategoryID)
    End Sub
    ''' <summary>
    ''' Overload that opens an item by ID without an ItemButton. It places the editor and sets the
    ''' flags the same way as the ItemButton overload, but does not change crBtn.
    ''' </summary>
    Private Sub Edit(ByVal ItemID As Integer, ByVal StationIndex As Integer, ByVal CategoryID As Integer)

        Dim cat As New Category(CategoryID)

        Dim SupressMenus As Boolean
        If cat.Type = CategoryType.Package Then SupressMenus = True
        Dim ItemEditor As ItemEditBlock = POSTools.ShowItemEditor(ItemID, CategoryID, 0, Nothing, SupressMenus)

        ItemEditor.Dock = DockStyle.Fill
        m_ItemEditor = ItemEditor
        If Not EditorPanel.Controls.Contains(ItemEditor) Then
            Dim ctl As Control = EditorPanel.GetControlFromPosition(0, 0)
            If Not ctl Is Nothing Then EditorPanel.Controls.Remove(ctl)
            EditorPanel.Controls.Add(ItemEditor, 0, 0)
            EditorPanel.SetColumnSpan(ItemEditor, 4)
        End If
        IsEditCategory = False
        IsEditButton = True

        EditorPanel.Show()
        EditorPanel.BringToFront()
    End Sub
    Public Sub AddControl(ByVal ctl As Control)
        catalog.AddControl(ctl)

    End Sub
    Public Sub ClearControls()
        catalog.ClearControls()
    End Sub
    Private m_ColorStyle As TabSelColorStyle
    ''' <summary>
    ''' Setting the style applies it at once. Changing BackColor raises BackColorChanged, which
    ''' copies the colour to the scroll bar, the table and the catalog.
    ''' </summary>
    <ComponentModel.DefaultValue(GetType(Dramelio.POS.Controls.POSTabSelectorScroller.TabSelColorStyle), "0")> Public Property ColorStyle() As TabSelColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As TabSelColorStyle)
            m_ColorStyle = value
            ApplyStyle()
        End Set
    End Property
    ''' <summary>
    ''' Style1 gives a light scheme and Style2 a dark one; None leaves the colours as they are but
    ''' still sets the single border and refreshes the catalog.
    ''' </summary>
    Private Sub ApplyStyle()
        Select Case m_ColorStyle
            Case TabSelColorStyle.Style1
                Me.BackColor = Color.WhiteSmoke
                catalog.bar.CursorColor = Color.LightGray

            Case TabSelColorStyle.Style2
                Me.BackColor = Color.DimGray
                catalog.bar.CursorColor = Color.WhiteSmoke

        End Select
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        catalog.Refresh()
    End Sub
    Private Sub TabSelector_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        catalog.bar.BackColor = Me.BackColor
        tblAll.BackColor = Me.BackColor
        catalog.BackColor = Me.BackColor

        pnlControls.Refresh()
        Me.Refresh()
    End Sub



    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        RaiseEvent DuplicateItem_Clicked(Me)

    End Sub

    ''' <summary>
    ''' In Admin mode this button adds a category instead of raising AddSpecialItem_Clicked.
    ''' </summary>
    Private Sub btnAddSpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSpItem.Click
        If Mode <> LayoutMode.Admin Then
            RaiseEvent AddSpecialItem_Clicked(Me)
        Else
            RaiseAddnewCategory()
        End If
    End Sub
    ''' <summary>
    ''' With DisposeForm set the parent form is disposed; otherwise it is only hidden, so a caller
    ''' can show it again.
    ''' </summary>
    Private Sub gaCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gaCancel.Click
        If Me.DisposeForm Then
            Me.ParentForm.Dispose()
        Else
            Me.ParentForm.Hide()
        End If
    End Sub

End Class
