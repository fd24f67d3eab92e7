' Hosts a point-of-sale menu made of the catalog's category and item buttons, a column of quantity
' buttons from 10 down to 1, and command buttons, and turns clicks into events for the host. The
' catalog's CategoryClicked and LineItemClicked events come in here. Category_Clicked records the
' current category in crCategoryID. LineItem_Hit either records the choice in Select mode or
' raises LineItem_Clicked with the quantity shown in lblNum. The Mode setter decides which panels
' and buttons show and passes the mode on to the catalog, so the constructors that take a mode
' assign it before SetInerface builds the customizer, the quantity buttons and the Action-mode
' styling. EmployeeChanged picks a vertical or horizontal layout from the logged-in employee's
' MenuAlign setting, both at construction and on each UserLoggedIn.
Imports Dramelio.Catalog
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Order.OrderItems
Imports Dramelio.Common
Imports Dramelio.POS.UI
<System.ComponentModel.DefaultEvent("LineItem_Clicked"), System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Partial Public Class ItemsMenuBlock
    Inherits POSBaseControl
    Implements IThemeObject

    ''' <summary>
    ''' Raised by LineItem_Hit in every mode except Select, with the quantity parsed from lblNum;
    ''' this class also handles it itself in Me_LineItem_Clicked.
    ''' </summary>
    Event LineItem_Clicked(ByVal sender As Object, ByVal qty As Integer, ByVal ItemID As Integer)
    ''' <summary>
    ''' Raised only by a click on btnAdd, with this block as the sender.
    ''' </summary>
    Event DuplicateItem_Clicked(ByVal sender As Object)
    ''' <summary>
    ''' Raised by btnAddSpItem when the mode is not Assign; in Assign mode the same button raises
    ''' AddNewCategory instead.
    ''' </summary>
    Event AddSpecialItem_Clicked(ByVal sender As Object)
    Event CategoriesLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised by RaiseAddnewCategory and RaiseNewCategoryEvent, and handled here by
    ''' Me_AddNewCategory, which opens the category editor.
    ''' </summary>
    Event AddNewCategory(ByVal sender As Object)
    ''' <summary>
    ''' Raised only after the category editor returns OK, with the id of the category that was open,
    ''' crCategoryID.
    ''' </summary>
    Event EditCategory(ByVal sender As Object, ByVal CategoryID As Integer)
    Event EditItem(ByVal sender As Object, ByVal ItemID As Integer)
    ''' <summary>
    ''' Raised by RaiseNewItemEvent after it stamps the current category id on the sender's Tag;
    ''' me_AddNewItem reads that Tag back.
    ''' </summary>
    Event AddNewItem(ByVal sender As Object)
    ''' <summary>
    ''' Carries the customizer's comment and item; raised from the customizer's OK button and from
    ''' CustomizationDone.
    ''' </summary>
    Event ItemCustomized(ByVal sender As Object, ByVal Comment As String, ByVal ReturnItem As CaseItem)

    Private admin_pnl As Panel
    Private admin_lbl As Label
    Private admin_cnt As Dramelio.Controls.Counter
#Region " Naming "

    ''' <summary>
    ''' Shadows only hides the base method, so a call made through a base-typed reference pauses
    ''' layout without pausing catalog loading; callers must hold an ItemsMenuBlock reference to
    ''' pause both.
    ''' </summary>
    Public Shadows Sub SuspendLayout()
        MyBase.SuspendLayout()
        SuspendLoading()
    End Sub
    ''' <summary>
    ''' To update the inner state of the control and allows and not starting special events 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SuspendLoading()
        Me.Catalog.SuspendLoading()
    End Sub

    ''' <summary>
    ''' Operation that began with SuspendLoading will coontinue with such function.
    ''' </summary>
    ''' <remarks></remarks>
    Public Shadows Sub ResumeLayout(ByVal value As Boolean)
        ' Paired with the shadowed SuspendLayout: layout resumes first, then catalog loading, so
        ' both states come back together.
        MyBase.ResumeLayout(value)
        ResumeLoading()
    End Sub

    ''' <summary>
    ''' SetInerface ends with this overload, which matches the Me.SuspendLayout call at its start.
    ''' </summary>
    Public Shadows Sub ResumeLayout()
        MyBase.ResumeLayout()
        ResumeLoading()
    End Sub

    Public Sub ResumeLoading()
        Me.Catalog.ResumeLoading()
    End Sub

    ''' <summary>
    ''' Remove Empty Groups
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ClearEmptyGroups()
        Me.Catalog.ClearEmptyGroups()
    End Sub
#End Region
#Region " Extra Mode Panel "

    Private m_ExtraModePanel As Panel

    ''' <summary>
    ''' Panel for extra child for all cusotm modes
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ExtraModePanel() As Panel
        Get
            ' Created lazily on first read, hidden and docked to fill this control; every branch
            ' of the Mode setter reads it, so the first mode change is enough to create it.
            If m_ExtraModePanel Is Nothing Then
                m_ExtraModePanel = New Panel
                m_ExtraModePanel.Visible = False
                m_ExtraModePanel.Parent = Me
                m_ExtraModePanel.Dock = DockStyle.Fill

            End If
            Return m_ExtraModePanel
        End Get
    End Property

#End Region
#Region " Mode "

    ''' <summary>
    ''' -1 stands for no selection; LineItem_Hit overwrites it with the clicked item's id in Select
    ''' mode.
    ''' </summary>
    Private m_SelectedItemID As Integer = -1

    <System.ComponentModel.Browsable(False), System.ComponentModel.DefaultValue(-1)> _
    Public Property SelectedItemID() As Integer
        Get
            Return m_SelectedItemID
        End Get
        Set(ByVal value As Integer)
            m_SelectedItemID = value
        End Set
    End Property

    ''' <summary>
    ''' Assign-mode layout: hides the add, special-item and cancel buttons and the quantity column,
    ''' collapses the number bar and turns the main splitter horizontal, and puts the catalog into
    ''' Assign mode before the Mode setter does the same.
    ''' </summary>
    Private Sub SetAdmInterface()
        btnAddSpItem.Visible = False
        btnAdd.Visible = False
        gaCancel.Visible = False
        spNumsContainer.Visible = False
        Me.Catalog.Mode = LayoutMode.Assign
        spMain.Orientation = Orientation.Horizontal
        ExtraModePanel.Visible = False
        ShowNumBar = False
    End Sub

    ''' <summary>
    ''' Keeps the enum's default until Mode is assigned; the parameterless constructor never assigns
    ''' it, so none of the setter's layout changes run for that instance.
    ''' </summary>
    Private m_mode As LayoutMode
    Public Property Mode() As LayoutMode
        Get
            Return m_mode
        End Get
        Set(ByVal value As LayoutMode)
            m_mode = value
            ' Each branch sets the visibility of ExtraModePanel; Custom also moves it to child
            ' index 0, the front of the z-order, so that the fill-docked panel covers the other
            ' children.
            Select Case m_mode
                Case LayoutMode.Assign
                    SetAdmInterface()
                Case LayoutMode.Select
                    gaCancel.Width = 60
                    gaCancel.Dock = DockStyle.Right
                    gaCancel.Visible = True
                    gaCancel.Invalidate()
                    ExtraModePanel.Visible = False
                Case LayoutMode.Custom
                    ExtraModePanel.Visible = True
                    Me.Controls.SetChildIndex(ExtraModePanel, 0)
                Case Else
                    ' Customizer exists only after SetInerface has built it, hence the null check.
                    If Customizer IsNot Nothing Then
                        Customizer.Visible = False
                    End If
                    ExtraModePanel.Visible = False
            End Select
            ' The catalog gets the mode after this block's own changes; for Assign it was already
            ' set inside SetAdmInterface.
            Me.Catalog.Mode = value
        End Set
    End Property

    Public Property ShowNumBar() As Boolean
        Get
            ' True while Panel1 of spNums is expanded; the setter collapses it to hide the bar.
            Return Not spNums.Panel1Collapsed
        End Get
        Set(ByVal value As Boolean)
            spNums.Panel1Collapsed = Not value
            spNums.Invalidate()
        End Set
    End Property

    Public Property SpecialItemText() As String
        Get
            Return btnAddSpItem.Text
        End Get
        Set(ByVal value As String)
            btnAddSpItem.Text = value
            ' A non-empty caption drops the button image; setting empty text leaves whatever image
            ' is there.
            If value <> "" Then
                btnAddSpItem.Image = Nothing
            End If
        End Set
    End Property

    Public Sub SetCatsImage()
        Me.Catalog.SetCatsImage()
    End Sub

    ''' <summary>
    ''' Reapplies the category images each time the hosting form raises FormActivated.
    ''' </summary>
    Private Sub ItemsMenuBlock_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated
        SetCatsImage()
    End Sub

#End Region
#Region " Members "


    ''' <summary>
    ''' Clicking on a line item, to add it to cart, Set the number of product of that specific item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="qty">number of items</param>
    ''' <param name="itemID">line item id</param>
    ''' <remarks></remarks>

    Private Sub Me_LineItem_Clicked(ByVal sender As System.Object, ByVal qty As Integer, ByVal itemID As Integer) Handles Me.LineItem_Clicked
        basePOSPreferences.ResetTimer()
        Try
            'Enabling user to edit in assign mode
            If Mode = LayoutMode.Assign Then
                ' Option Strict is off, so a sender that is not an ItemButton throws
                ' InvalidCastException here, which the Catch below shows to the user.
                Dim b As ItemButton = sender
                b.Edit()
            ElseIf Mode = LayoutMode.Select Then
                SelectedItemID = itemID
            End If

            'Remove the item(if it is create new) which already selected and does not belong to this category
            If LineItem.GetCategoryID(itemID) <> crCategoryID Then
                Dim ctrl As Control = sender
                ctrl.Parent = Nothing
            End If
        Catch ex As Exception
            ' Errors are shown in a message box and not passed on to whoever raised the event.
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Add new item to add it to the new category
    ''' Category is castable to teh line item
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private Sub me_AddNewItem(ByVal sender As System.Object) Handles Me.AddNewItem
        ' Item creation is offered only in Assign mode; in other modes the event is ignored.
        If Mode <> LayoutMode.Assign Then Return
        basePOSPreferences.ResetTimer()
        Dim frmLi As New ItemEditBlock
        ' sender.tag is the current category id put there by RaiseNewItemEvent; this late-bound
        ' access needs Option Strict off.
        frmLi.CurrentLineLineItem.CategoryID = sender.tag
        'Select Category in cboCategory
        Dim Max As Integer = frmLi.cboCategory.Items.Count - 1
        frmLi.chkPrintAble.Checked = True
        For cat As Integer = 0 To Max
            If frmLi.cboCategory.Items(cat).CategoryID = Data.AConv.ToInt(sender.tag) Then
                frmLi.cboCategory.SelectedIndex = cat
                Exit For
            End If
        Next
        ' Once ShowKeyBoardForm returns, the catalog is refreshed and the current category is
        ' clicked again with no sender, so its items are reloaded.
        frmLi.ShowKeyBoardForm()
        Me.Catalog.Refresh()
        'Item is not refreshed at child at the moment
        Category_Clicked(Nothing, crCategoryID)
    End Sub


    ''' <summary>
    ''' Divide the form for vertical , horizontal and icon view Windows changes
    ''' </summary>
    ''' <remarks></remarks>
    Private m_IsVertical As Boolean = False

    ''' <summary>
    ''' True gives a 2×2 grid: catalog in the left 22% column, items in the right 78% column, and
    ''' the alpha table in a 40-pixel bottom row spanning both columns. False gives one column with
    ''' items on top at 72% and the catalog below at 28%.
    ''' </summary>
    Public Property IsVertical() As Boolean
        Get
            Return m_IsVertical
        End Get
        Set(ByVal value As Boolean)
            ' Setting the same value again does nothing, so the grid is rebuilt only on a real
            ' change.
            If m_IsVertical = value Then Return
            m_IsVertical = value
            If value Then
                tbAll.ColumnCount = 2
                tbAll.RowCount = 2
                tbAll.RowStyles.Clear()
                tbAll.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                tbAll.RowStyles.Add(New RowStyle(SizeType.Absolute, 40))
                tbAll.ColumnStyles.Clear()
                tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 22))
                tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 78))

                Dim locCell As New TableLayoutPanelCellPosition(1, 0)
                tbAll.SetCellPosition(tblItems, locCell)
                locCell = New TableLayoutPanelCellPosition(0, 0)
                tbAll.SetCellPosition(Me.Catalog, locCell)

                ' The alpha table is moved into tbAll only when it lives elsewhere, so that it can
                ' take the bottom cell and span both columns.
                If Not tblItems.AlphaTable.Parent Is tbAll Then
                    tblItems.AlphaTable.Parent = tbAll

                End If
                locCell = New TableLayoutPanelCellPosition(0, 1)
                tbAll.SetCellPosition(tblItems.AlphaTable, locCell)
                tbAll.SetColumnSpan(tblItems.AlphaTable, 2)
                tbAll.Invalidate()
            Else
                ' If tblItems already sits in column 0, the layout counts as horizontal and the
                ' setter returns here, before Catalog.IsVertical and the margin below are touched.
                If tbAll.GetColumn(tblItems) = 0 Then Return
                tbAll.RowStyles.Clear()
                tbAll.RowStyles.Add(New RowStyle(SizeType.Percent, 72))
                tbAll.RowStyles.Add(New RowStyle(SizeType.Percent, 28))
                tbAll.ColumnStyles.Clear()
                tbAll.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                Dim locCell As New TableLayoutPanelCellPosition(0, 0)
                tbAll.SetCellPosition(tblItems, locCell)
                locCell = New TableLayoutPanelCellPosition(0, 1)
                tbAll.SetCellPosition(Me.Catalog, locCell)
                tbAll.ColumnCount = 1
                tbAll.RowCount = 2
            End If
            Catalog.IsVertical = value
            Me.Catalog.Margin = New System.Windows.Forms.Padding(1)

        End Set
    End Property

    ''' <summary>
    ''' Aligment of blocks
    ''' </summary>
    ''' <remarks></remarks>
    Private m_itemsAlign As HorizontalAlignment = HorizontalAlignment.Left
    ''' <summary>
    ''' Left puts the number column in Panel1 and the grid in Panel2, with the splitter 50 pixels
    ''' from the left. Right swaps them, with the splitter 50 pixels from the right: a width of 800
    ''' gives 750.
    ''' </summary>
    Public Property ItemsAlignment() As HorizontalAlignment
        Get
            Return m_itemsAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            m_itemsAlign = value
            Try

                spMain.SuspendLayout()
                ' Both children are detached first. For any value other than Left or Right they
                ' stay detached, because no case adds them back.
                spNums.Parent = Nothing
                tbAll.Parent = Nothing
                Select Case value
                    Case HorizontalAlignment.Left
                        spMain.Panel1.Controls.Add(spNums)
                        spMain.Panel2.Controls.Add(tbAll)
                        spMain.SplitterDistance = 50

                    Case HorizontalAlignment.Right
                        spMain.Panel2.Controls.Add(spNums)
                        spMain.Panel1.Controls.Add(tbAll)
                        spMain.SplitterDistance = spMain.Width - 50

                End Select
            Catch ex As Exception
            Finally

                ' Runs even when an exception was swallowed above, so spMain's layout never stays
                ' suspended.
                Me.spMain.ResumeLayout()
                Me.spMain.Invalidate()
                spNums.Invalidate()
                Me.Invalidate()

            End Try
        End Set
    End Property

    Private Sub Me_AddNewCategory(ByVal sender As System.Object) Handles Me.AddNewCategory
        basePOSPreferences.ResetTimer()
        Dim frmCategory As New CategoryBlock
        ' Preselects the type entry whose text starts with the catalog's category type; if
        ' FindString finds none it returns -1, which clears the selection.
        frmCategory.cboType.SelectedIndex = frmCategory.cboType.FindString(Me.Catalog.CategoryType.ToString)
        frmCategory.ShowControlInForm("", True)
        ' Reloads without the cache so that a category saved in the editor appears at once.
        LoadCategories(False)
    End Sub
    Private m_ThemeObjectKey As String
    Public Property ThemeObjectKey() As String Implements IThemeObject.ThemeObjectKey
        Get
            Return m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            m_ThemeObjectKey = value
            ' Assigning a key reapplies the theme to this control immediately.
            ThemeController.ApplyTheme(Me)
        End Set
    End Property

#End Region

#Region " Categories and Items Communictaion "

    ''' <summary>
    ''' Category for items that are going to be loaded
    ''' </summary>
    ''' <remarks></remarks>
    Private m_CatType As CategoryType = CategoryType.Product
    Public Property CategoryType() As CategoryType
        Get
            Return m_CatType
        End Get
        Set(ByVal value As CategoryType)
            ' Assigning the current value returns early, so the catalog only hears about real
            ' changes.
            If value = m_CatType Then Return
            m_CatType = value
            Me.Catalog.CategoryType = value
        End Set
    End Property

    ''' <summary>
    ''' Load Items Buttons that are not loaded for the selected category
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadCategories()
        ' The cached overload; edit paths in this class call LoadCategories(False) so that editor
        ' changes show up.
        LoadCategories(True)
    End Sub

    Public Sub LoadCategories(ByVal UseCache As Boolean)
        Catalog.LoadCategories(UseCache)
    End Sub

    ''' <summary>
    ''' Reset the state, return the control to its original state and forgets the previous state
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Reset()
    End Sub
    Public Sub ResetItemsType()
        Me.Catalog.ResetItemsType()
    End Sub
#End Region

#Region " Category Changed "
    ''' <summary>
    ''' Customiztion
    ''' </summary>
    ''' <remarks></remarks>
    Private _Customizer As CaseItemOptions

    ''' <summary>
    ''' Built once in SetInerface as a hidden, fill-docked CaseItemOptions whose OK button is wired
    ''' to RaiseItemCustomized.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Friend Overridable Property Customizer() As CaseItemOptions
        Get
            Return _Customizer
        End Get
        Set(ByVal value As CaseItemOptions)
            _Customizer = value
        End Set
    End Property

    ''' <summary>
    ''' Does nothing without a parent form. It adds the customizer to the form only once, loads the
    ''' item and stretches it over the whole form. For an item that cannot be customized, it instead
    ''' asks for a comment on the keyboard form, prefilled from ExtraDesc, and writes the reply
    ''' back; no event is raised on that path.
    ''' </summary>
    Public Sub Customize(ByVal CItem As CaseItem)
        If Me.ParentForm IsNot Nothing Then
            If Not Me.ParentForm.Controls.Contains(Customizer) Then
                Me.ParentForm.Controls.Add(Customizer)
            End If
            Customizer.SetValue(CItem)
            Customizer.BringToFront()
            Customizer.Width = Me.ParentForm.Width
            Customizer.Height = Me.ParentForm.Height
            Customizer.Invalidate()
            If Customizer.IsNotCustomizable Then
                Customizer.txtComment.Text = Customizer.CaseItem.ExtraDesc
                Customizer.CaseItem.ExtraDesc = TextKeyBoradButton.GetKeyboardValue(Customizer.txtComment.KeyboardFormTitle, Customizer.txtComment)
            Else
                Customizer.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handler for the customizer's OK button; it reports Comment and CaseItem as they are, without
    ''' copying Comment into ExtraDesc as CustomizationDone does.
    ''' </summary>
    Private Sub RaiseItemCustomized(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent ItemCustomized(Me, Me.Customizer.Comment, Me.Customizer.CaseItem)
    End Sub

    ''' <summary>
    ''' Raise empty category
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RaiseNewCategoryEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent AddNewCategory(sender)
    End Sub
    Private Sub RaiseEditCategoryEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The editor opens on the current category, and the raised event reports the same
        ' category id.
        Dim frm As New CategoryBlock(Me.crCategoryID)
        Try
            ' Only an OK result raises EditCategory, and only Assign mode reloads the categories
            ' without the cache; errors show as a critical message.
            If frm.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                RaiseEvent EditCategory(sender, Me.crCategoryID)
                If Me.Mode = LayoutMode.Assign Then
                    Me.LoadCategories(False)
                End If
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub RaiseEditItemEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DirectCast needs an ItemButton sender; any other type throws InvalidCastException, which
        ' is not caught here.
        RaiseEvent EditItem(sender, DirectCast(sender, ItemButton).ItemID)
    End Sub
    Private Sub RaiseNewItemEvent(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stamps crCategoryID on the clicked button so that me_AddNewItem can preselect that
        ' category in the editor.
        sender.tag = crCategoryID
        RaiseEvent AddNewItem(sender)
    End Sub
    ''' <summary>
    ''' Load for admc app
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetInerface()
        ' Every constructor runs this after assigning Mode, when a mode is given, so the Action
        ' branch below sees the right mode. The customizer is created only if missing, but the
        ' quantity buttons are cleared and rebuilt on each call.
        Try
            Me.SuspendLayout()
            btnAdd.Image = My.Resources.Redo_48
            btnAdd.Height = 50
            If Customizer Is Nothing Then
                ' Failures while building the customizer are swallowed; the Finally resumes its
                ' layout only if the object was created.
                Try
                    Customizer = New CaseItemOptions
                    Customizer.SuspendLayout()
                    Customizer.Visible = False
                    Customizer.Attached = True
                    Customizer.Dock = DockStyle.Fill
                    AddHandler Customizer.btnOK.Click, AddressOf RaiseItemCustomized

                    Customizer.BringToFront()
                Catch ex As Exception
                Finally
                    If Not Customizer Is Nothing Then
                        Customizer.ResumeLayout(False)
                    End If
                End Try
            End If
            ' The catalog shows a clicked category's items in this block's items area.
            Me.Catalog.ItemsPanel = tblItems.ControlsTable
            ' Clearing first keeps a repeated call from stacking a second set of quantity buttons.
            spNumsContainer.Panel2.Controls.Clear()

            Dim numsHeight As Integer = 10
            For i As Integer = 10 To 1 Step -1
                Dim rdQty As New Dramelio.Controls.RDButton
                rdQty.Text = i.ToString
                rdQty.Font = New Font(rdQty.Font, FontStyle.Bold)
                rdQty.Height = 39
                rdQty.Appearance = Appearance.Button
                rdQty.FlatStyle = FlatStyle.Flat
                rdQty.FlatAppearance.BorderColor = Color.Black
                rdQty.FlatAppearance.CheckedBackColor = Color.GhostWhite
                rdQty.FlatAppearance.BorderSize = 1
                rdQty.Dock = DockStyle.Top
                rdQty.MinimumSize = New System.Drawing.Size(0, 39)

                ' Each quantity button writes its number into CrQty and lblNum; LineItem_Hit reads
                ' the quantity back from lblNum.
                AddHandler rdQty.Click, AddressOf NumButton_Clicked
                spNumsContainer.Panel2.Controls.Add(rdQty)
                ' numsHeight starts at 10 and grows by 38 per button (39 high, less 1), so ten buttons
                ' give 390 and the splitter lands at 470.
                numsHeight = numsHeight + rdQty.Height
                numsHeight = numsHeight - 1
            Next

            ' The watermark captions, colours and 65-pixel heights apply only when Mode is already
            ' Action at this point.
            If Mode = LayoutMode.Action Then
                Dim f As New Font("Tahoma", 8, FontStyle.Bold)

                btnAdd.FadeApperance.WaterMarkText = "Recall"
                btnAdd.FadeApperance.WaterMarkFontStyle.IsShadow = True
                btnAdd.FadeApperance.WaterMarkFontStyle.ForeColor = Color.White
                btnAdd.FadeApperance.BackColor = Color.LightSlateGray
                btnAdd.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
                btnAdd.FadeApperance.WaterMarkFontStyle.Font = f
                btnAdd.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 200
                btnAdd.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
                btnAdd.FadeApperance.BorderColor = Color.SteelBlue
                btnAdd.FadeApperance.BorderMouseOverColor = Color.Silver
                btnAdd.Height = 65
                btnAddSpItem.Height = btnAdd.Height
                btnAdd.Padding = New Padding(1)
                btnAdd.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor
                btnAdd.FadeApperance.WaterMarkFontStyle.TextAlign = ContentAlignment.BottomCenter
                btnAddSpItem.FadeApperance.WaterMarkText = "Open Item"
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.IsShadow = True
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.ForeColor = Color.White
                btnAddSpItem.FadeApperance.BackColor = Color.LightSlateGray
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.Font = f
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 200
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
                btnAddSpItem.FadeApperance.BorderColor = Color.SteelBlue
                btnAddSpItem.FadeApperance.BorderMouseOverColor = Color.Silver
                btnAddSpItem.Padding = New Padding(1)
                btnAddSpItem.FadeApperance.FillColor = basePOSPreferences.DefaultBackColor
                btnAddSpItem.FadeApperance.WaterMarkFontStyle.TextAlign = ContentAlignment.BottomCenter


            End If
            spNums.SplitterDistance = numsHeight + 80
            ' Applies the logged-in employee's menu alignment now; the argument is ignored by
            ' EmployeeChanged.
            EmployeeChanged(0)
        Catch ex As Exception
            ' Rethrows the original exception; the Finally still runs first and resumes both
            ' layout and catalog loading.
            Throw

        Finally
            ' This is the shadowed overload, so it resumes catalog loading as well as layout.
            ResumeLayout()
        End Try
    End Sub


    ''' <summary>
    ''' Initializes a new instance of the <see cref="ItemsMenuBlock" /> class.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.IgnoreBackGround = True
        InitializeComponent()
        SetInerface()
        ' Each UserLoggedIn re-reads the new employee's MenuAlign setting and re-lays out the
        ' block.
        AddHandler Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub

    Public Sub New(ByVal newMode As LayoutMode)
        Me.IgnoreBackGround = True
        InitializeComponent()
        ' Assigned before SetInerface so the Action-mode styling there can take effect.
        Mode = newMode
        SetInerface()

        AddHandler Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub
    Public Sub New(ByVal newMode As LayoutMode, ByVal CatType As CategoryType)
        Me.IgnoreBackGround = True
        InitializeComponent()
        ' The category type is changed while catalog loading is suspended. The setter skips the
        ' call when CatType equals the current value, which starts as Product.
        Me.Catalog.SuspendLoading()
        Me.CategoryType = CatType
        Me.Catalog.ResumeLoading()
        Mode = newMode
        SetInerface()

        AddHandler Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub
    ''' <summary>
    ''' Passes the catalog's notification on unchanged, with the catalog still as the sender.
    ''' </summary>
    Private Sub Catalog_CategoriesLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Catalog.CategoriesLoaded
        RaiseEvent CategoriesLoaded(sender, e)
    End Sub
    ''' <summary>
    ''' Category Click
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <remarks></remarks>
    Private crCategoryID As Integer
    ''' <summary>
    ''' Also called with a Nothing sender by me_AddNewItem to redisplay the current category.
    ''' RemoveHandler before AddHandler leaves exactly one subscription per button, however often
    ''' the same category is clicked, because removing a handler that was never attached does
    ''' nothing.
    ''' </summary>
    Public Sub Category_Clicked(ByVal sender As CategoryButton, ByVal CategoryID As Integer) Handles Catalog.CategoryClicked
        crCategoryID = CategoryID

        If Mode = LayoutMode.Assign AndAlso Not sender Is Nothing AndAlso _
    Not sender.btnAddNewCat Is Nothing Then
            RemoveHandler sender.btnEditCat.Click, AddressOf RaiseEditCategoryEvent
            RemoveHandler sender.btnAddNewCat.Click, AddressOf RaiseNewItemEvent
            AddHandler sender.btnEditCat.Click, AddressOf RaiseEditCategoryEvent
            AddHandler sender.btnAddNewCat.Click, AddressOf RaiseNewItemEvent
        End If
    End Sub

    Private CrQty As Integer = 0

    ''' <summary>
    ''' Qty
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub NumButton_Clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Val parses the button caption, so "7" gives 7; lblNum then shows "7" until the next item
        ' click resets it.
        CrQty = Val(sender.Text)
        lblNum.Text = Val(sender.Text)
    End Sub

    ''' <summary>
    ''' In Select mode the item id is stored. When DisposeForm is set, the parent form gets
    ''' DialogResult OK and is hidden; otherwise the clicked ItemButton is remembered. In other
    ''' modes the quantity is taken from lblNum: tapping 3 and then an item sends 3, the next item
    ''' sends 1. Val of a non-numeric label gives 0.
    ''' </summary>
    Public Sub LineItem_Hit(ByVal sender As System.Object, ByVal itemID As Integer) Handles Catalog.LineItemClicked
        If Mode = LayoutMode.Select Then
            SelectedItemID = itemID

            If Me.DisposeForm Then
                Me.ParentForm.DialogResult = Windows.Forms.DialogResult.OK
                Me.ParentForm.Hide()

            Else

                If TypeOf sender Is ItemButton Then
                    m_PrevSelected = sender

                End If
            End If
        Else

            RaiseEvent LineItem_Clicked(sender, Val(lblNum.Text), itemID)

            ' Resets the quantity so that a chosen number applies to one item click only.
            lblNum.Text = "1"

        End If


    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        RaiseEvent DuplicateItem_Clicked(Me)

    End Sub
    ''' <summary>
    ''' Protected Friend lets subclasses and other code in this assembly trigger the same event that
    ''' btnAddSpItem raises in Assign mode.
    ''' </summary>
    Protected Friend Sub RaiseAddnewCategory()
        RaiseEvent AddNewCategory(Me)
    End Sub

#End Region

#Region " Add Special Item "
    ''' <summary>
    ''' In assign mode add new category
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAddSpItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSpItem.Click
        ' The same button does two jobs: outside Assign mode it asks the host for a special item,
        ' and in Assign mode it adds a category.
        If Not Mode = LayoutMode.Assign Then
            RaiseEvent AddSpecialItem_Clicked(Me)

        Else
            RaiseAddnewCategory()
        End If
    End Sub

#End Region


#Region " Catalog Initializer "
    'For a designer to design a collection
    Public Sub SetMenuItemTypes(ByVal lst As List(Of LineItemType))
        ' Replaces the catalog's list of item types outright, using the list passed in.
        Me.Catalog.ItemsType = lst
    End Sub
    ''' <summary>
    ''' Readable from anywhere, but only this assembly can assign it, because the setter is Friend.
    ''' </summary>
    <System.ComponentModel.Browsable(False), System.ComponentModel.DesignOnly(False)> _
    Public Property MenuItemsType() As List(Of LineItemType)
        Get
            Return Me.Catalog.ItemsType
        End Get
        Friend Set(ByVal value As List(Of LineItemType))
            Me.Catalog.ItemsType = value
        End Set
    End Property
#End Region

#Region " Employee LoggedIN "
    ''' <summary>
    ''' Acts only when a connection string is set and an employee is logged in. The MenuAlign
    ''' setting of Services.CurrentUser defaults to "V": "V" gives the vertical layout, and any
    ''' other value gives the horizontal one. EmpID is not used.
    ''' </summary>
    Public Sub EmployeeChanged(ByVal EmpID As Integer)
        If Services.ConnectionString <> "" AndAlso Services.IsEmployeeLoggedIn(False) Then

            Select Case Dramelio.Model.Employees.EmployeeExtenstion.GetSettingValue(Services.CurrentUser, "MenuAlign", "V")
                Case "V"
                    Me.IsVertical = True
                Case Else
                    Me.IsVertical = False
            End Select
        End If
    End Sub
#End Region

#Region " Submit customization "
    Private Sub CustomizationDone()
        ' Copies the comment into the item's ExtraDesc before raising, so handlers receive an item
        ' that already carries it.
        Customizer.CaseItem.ExtraDesc = Customizer.Comment
        RaiseEvent ItemCustomized(Me, Customizer.Comment, Me.Customizer.CaseItem)
    End Sub
#End Region

#Region " Cancel OR Close Form "
    ''' <summary>
    ''' The last ItemButton clicked in Select mode when DisposeForm was false.
    ''' </summary>
    Dim m_PrevSelected As ItemButton
    Private Sub gaCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gaCancel.Click
        ' With DisposeForm set, the parent form is disposed; otherwise it is only hidden and can
        ' be shown again.
        If Me.DisposeForm Then
            Me.ParentForm.Dispose()
        Else
            Me.ParentForm.Hide()
        End If

    End Sub
#End Region

End Class
