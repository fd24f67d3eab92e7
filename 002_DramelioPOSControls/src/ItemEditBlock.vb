' Edits one catalog line item, either as a sale item or, when IsInventoryItem is set, as an
' inventory item with fewer tabs and controls. Assigning CurrentLineLineItem fills the controls
' from the item: bindings, category and type combos, units, station checkboxes, preview, two
' attribute checkboxes and the price grid. SaveMe works the other way: it copies the controls
' back, joins the checked station tags into a comma list for LineItem.Save, saves prices and
' resets the category cache. The editor is hidden rather than disposed, so one instance serves
' later items. A cache reset of the categories collection reloads its lists in place.
Imports Dramelio.Common
Imports Dramelio.Catalog
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Exceptions
Imports Dramelio.Common.Caching
Imports Dramelio.Inventory
Imports Dramelio.UserDefinedFields
Public Class ItemEditBlock : Inherits BaseAdminControl
    Public m_ParentItemButton As ItemButton
    Private _mLineLineItem As LineItem
    Dim m_isInventoryItem As Boolean
    ''' <summary>
    ''' Shared by every editor instance; Umms fills it on first read, and the CurrentLineLineItem
    ''' setter clears it so the next read loads again.
    ''' </summary>
    Private Shared m_Ums As dramelio.Inventory.UnitMeasures
    Private stStationName As String
    ''' <summary>
    ''' Written by SaveMe with the chosen category's name.
    ''' </summary>
    Private strCatName As String = ""
    
    ''' <summary>
    ''' Handler for CacheStorage.CacheItemReset, added by each constructor; reset types other than
    ''' the categories collection are ignored.
    ''' </summary>
    Private Sub ReloadCategories(ByVal itemtype As Common.Caching.CacheItemStatusType)
        If itemtype = Common.Caching.CacheItemStatusType.CategoriesCollection Then
            loadCategories()
            ' The lists are new: the item's category and type are picked in them again.
            SetCategory(CurrentLineLineItem.CategoryID)
            ' In inventory mode the Inventory entry is chosen whatever the item's own type, as in
            ' the CurrentLineLineItem setter.
            cboType.SelectedIndex = cboType.FindString(If(m_isInventoryItem, LineItemType.Inventory, CurrentLineLineItem.Type).ToString)
        End If
    End Sub
    ''' <summary>
    ''' The setter needs the category and type combos already filled, which is why every constructor
    ''' calls loadCategories before assigning an item.
    ''' </summary>
    Public Property CurrentLineLineItem() As LineItem
        Get
            Return _mLineLineItem
        End Get
        Set(ByVal value As LineItem)
            _mLineLineItem = value
            ' The modifiers are handed to CrChildrenBs: a BindingSource under Mono drops the
            ' designer's "Children" member when its DataSource is set, and listed the item itself.
            CrItemBS.DataSource = _mLineLineItem
            CrChildrenBs.DataSource = _mLineLineItem.Children
            CrChildrenBs.ResetBindings(False)
            SetCategory(value.CategoryID)
            If Not m_isInventoryItem Then
                cboType.SelectedIndex = cboType.FindString(value.Type.ToString)
            Else
                cboType.SelectedIndex = cboType.FindString(LineItemType.Inventory.ToString)
            End If
            ' The units are listed anew (the editors are reused), so a unit added since is offered.
            m_Ums = Nothing
            BsUms.DataSource = Umms
            cboUM.SelectedValue = value.UnitMeasureID
            Dim stationid As Integer = value.GetStationID
            Dim Stations() As Integer = value.GetStationsID
            ' The stations are listed anew (the editors are reused), so a station added since is offered.
            Me.flowstations.LoadControls()
            Me.flowstations.ClearSelection()
            ' Selection is cleared first so stations ticked for the previous item don't stay
            ' ticked.
            Dim x As Integer
            For x = 0 To Stations.Length - 1
                Me.flowstations.SelectItem(Stations(x))
            Next
            Try
                ObjectPreview1.OriginalRdbutton = New ItemButton
                ObjectPreview1.PreviewTitle = value.Name
                ObjectPreview1.CurrentObject = value
                ' Both boxes are ticked before the attributes are read: a missing attribute
                ' unticks its box, but if reading throws, both stay ticked.
                Me.chkForce.Checked = True
                Me.chkPrintAble.Checked = True
                Me.chkForce.Checked = If(value.Attributes("ForceModifiers") Is Nothing, False, CBool(value.Attributes("ForceModifiers").Value))
                Me.chkPrintAble.Checked = If(value.Attributes("CheckPrint") Is Nothing, False, CBool(value.Attributes("CheckPrint").Value))
            Catch ex As Exception

            End Try
            ' An unsaved item has ID 0, the value btnAddSubItem_Click tests for.
            gvPriceList.ItemID = value.ID
        End Set
    End Property
    ''' <summary>
    ''' Falls back to the first entry when no category matches, e.g. CategoryID 12 absent from the
    ''' list leaves index 0 selected; the list must hold at least one category or setting index 0
    ''' throws.
    ''' </summary>
    Friend Sub SetCategory(ByVal CategoryID As Integer)
        cboCategory.SelectedIndex = 0
        Dim x As Integer
        For x = 0 To cboCategory.Items.Count - 1
            If CType(cboCategory.Items.Item(x), Category).CategoryID = CategoryID Then
                cboCategory.SelectedIndex = x
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Binding errors from CrItemBS are shown in a message box instead of being raised.
    ''' </summary>
    Private Sub crItemBS_Error(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingManagerDataErrorEventArgs)
        GAMsgBox.ShowMsgbox(e.Exception)
    End Sub

    ''' <summary>
    ''' Builds the editor for a new, empty item; PreInit runs last because it reads the assigned
    ''' item's ID.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        loadCategories()
        Me.CurrentLineLineItem = New LineItem
        PreInit()
    End Sub
    Private Sub PreInit()
        ' Not disposed on close, so the hidden editor can be shown again with another item.
        Me.DisposeForm = False
        Me.ShowDelete = True
        Me.IsModal = True

        Dim i As Integer
        For i = 0 To Me.TabControl1.TabPages.Count - 1
            Me.TabControl1.TabPages(i).BackColor = basePOSPreferences.DefaultBackColor
            Me.TabControl1.TabPages(i).ForeColor = basePOSPreferences.DefaultForeColor
        Next
        Me.TableLayoutPanel1.BackColor = basePOSPreferences.DefaultBackColor
        Me.TableLayoutPanel1.ForeColor = basePOSPreferences.DefaultForeColor
        ' Appended after the designer's columns, so the delete column is the last one, which
        ' gvChildrens_CellClick relies on.
        gvChildrens.Columns.Add(Me.gvChildrens.DeleteItemColumn)
        gvPriceList.ParentBK = Me
        ' The item was set before its price boxes had this editor to read it from.
        gvPriceList.ItemID = CurrentLineLineItem.ID
    End Sub
    ''' <summary>
    ''' Builds the editor for a new item and preselects a category by exact, case-sensitive name;
    ''' the first match wins, and with no match the category SetCategory picked is kept.
    ''' </summary>
    Public Sub New(ByVal CategoryName As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        loadCategories()
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        Me.CurrentLineLineItem = New LineItem
        Dim i As Integer
        For i = 0 To Me.cboCategory.Items.Count - 1
            If CType(Me.cboCategory.Items(i), Category).Name = CategoryName Then
                Me.cboCategory.SelectedIndex = i
                Exit For
            End If
        Next
        PreInit()
    End Sub
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsInventoryItem() As Boolean
        Get
            Return m_isInventoryItem
        End Get
        Set(ByVal value As Boolean)
            ' An unchanged value exits early, so tabs aren't removed or added twice.
            If m_isInventoryItem = value Then
                Exit Property
            End If
            m_isInventoryItem = value
            If value Then
                ' Removed pages stay alive in their fields and can be added back; TabPages.Add
                ' appends, so after a round trip they sit at the end of the tab row.
                If Me.TabControl1.TabPages.Contains(tbInventoryReciepe) Then Me.TabControl1.TabPages.Remove(tbInventoryReciepe)
                If Me.TabControl1.TabPages.Contains(tbMarketingInfo) Then Me.TabControl1.TabPages.Remove(tbMarketingInfo)
                gvPriceList.Visible = False
                flowstations.Visible = False
                lblStatTitle.Visible = False
                TableLayoutPanel6.Visible = False
                cboType.SelectedIndex = cboType.FindString(LineItemType.Inventory.ToString)
                chkForce.Visible = False
                chkPrintAble.Visible = False
                Me.lblUmTitle.Text = "Default Inventory UOM:"
            Else
                If Not Me.TabControl1.TabPages.Contains(tbInventoryReciepe) Then Me.TabControl1.TabPages.Add(tbInventoryReciepe)
                If Not Me.TabControl1.TabPages.Contains(tbMarketingInfo) Then Me.TabControl1.TabPages.Add(tbMarketingInfo)
                gvPriceList.Visible = True
                TableLayoutPanel6.Visible = True
                lblStatTitle.Visible = True
                chkForce.Visible = True
                chkPrintAble.Visible = True
                flowstations.Visible = True
                ' The type combo is enabled again on leaving inventory mode.
                cboType.Enabled = True
                Me.lblUmTitle.Text = "Sales UOM:"
                Me.TabControl1.TabPages(0).Refresh()
            End If
            Me.TabControl1.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Loads the unit list once for all instances and puts a "[None]" unit at index 0, so every
    ''' later unit sits one index after its place in the loaded list.
    ''' </summary>
    Private Shared ReadOnly Property Umms() As UnitMeasures
        Get
            If m_Ums Is Nothing Then
                m_Ums = New UnitMeasures
                m_Ums.Load("")
                Dim noneUnit As New UnitMeasure
                noneUnit.Name = "[None]"
                m_Ums.Insert(0, noneUnit)
            End If
            Return m_Ums
        End Get
    End Property
    ''' <summary>
    ''' Builds the editor for the existing item with the given ID.
    ''' </summary>
    Public Sub New(ByVal ItemID As Integer)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        loadCategories()
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        Me.CurrentLineLineItem = New LineItem(ItemID)
        PreInit()
    End Sub

    ''' <summary>
    ''' The status combo is filled only on the first call; the type combo is cleared before
    ''' refilling, so repeated calls from ReloadCategories don't duplicate entries.
    ''' </summary>
    Public Sub loadCategories()
        ' The bound combos fill only once this editor has its binding context, which under Mono it
        ' makes when first asked; the editors are built before they are put on a form.
        cboCategory.BindingContext = Me.BindingContext
        If Me.cboCatStatus.Items.Count = 0 Then CommonPOSTools.GetEnumValues(GetType(ObjectStatus), Me.cboCatStatus)
        Dim categories As New CategoriesCollection
        categories.LoadLight("", "Name")
        CategoriesBindingSource.DataSource = categories
        cboType.Items.Clear()
        CommonPOSTools.GetEnumValues(GetType(LineItemType), Me.cboType)
        BsUms.DataSource = Umms
    End Sub

    ''' <summary>
    ''' Cancel passes ByRef into SaveMe, which sets it to True on any failure.
    ''' </summary>
    Private Sub Me_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose
        Try
            SaveMe(Cancel)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the controls into the item, saves it with its stations, then saves its prices; any
    ''' exception is shown and turns cancel to True.
    ''' </summary>
    Private Sub SaveMe(ByRef cancel As Boolean)
        Try
            CurrentLineLineItem.Name = txtName.Text
            CurrentLineLineItem.Code = txtCode.Text
            CurrentLineLineItem.SortOrder = Me.txtSortOrder.Value
            CurrentLineLineItem.UnitMeasureID = cboUM.SelectedValue
            ' Compared after lowercasing and trimming, so "  Special Item " is rejected as well.
            If CurrentLineLineItem.Name.ToLower.Trim = "special item" Then
                Throw New TORVARAExecption("Special Item is a reserved word you cannot assign an item with it")
            End If
            Dim arr As New ArrayList
            For Each ck As CheckBox In Me.flowstations.Controls
                ' Val reads the leading number of the tag, so a tag without one adds 0.
                If ck.Checked Then arr.Add(CInt(Val(ck.Tag)))
            Next
            ' The selected value is used as the Category object itself, for both its name and its
            ' ID.
            strCatName = CType(cboCategory.SelectedValue, Category).Name
            CurrentLineLineItem.CategoryID = CType(cboCategory.SelectedValue, Category).CategoryID
            Dim previous As UDFItem = CurrentLineLineItem.Attributes("ForceModifiers")
            CurrentLineLineItem.Attributes.Add("ForceModifiers", chkForce.Checked)
            Dim previous2 As UDFItem = CurrentLineLineItem.Attributes("CheckPrint")
            CurrentLineLineItem.Attributes.Add("CheckPrint", chkPrintAble.Checked)
            Dim strStations As String = ""
            ' Ticked stations 3 and 7 give "3,7," here and "3,7" after the trailing comma is cut;
            ' with none ticked the string stays empty.
            For i As Integer = 0 To arr.Count - 1
                strStations &= Val(arr(i)) & ","
            Next
            If (strStations <> "" AndAlso strStations.EndsWith(",")) Then strStations = strStations.Substring(0, strStations.Length - 1)
            CurrentLineLineItem.Save(strStations)

            ' Runs after the item's Save so a new item already has its ID.
            gvPriceList.save(CurrentLineLineItem.ID)
            ' The cached categories hold their items: the menus that list them are built again.
            CacheStorage.ResetItem(CacheItemStatusType.Categories, True)
        Catch ex As Exception
            cancel = True
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub


    ''' <summary>
    ''' After a successful save, the editor moves on to a blank item; IsBusy is held for the whole
    ''' step.
    ''' </summary>
    Private Sub Me_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew
        Try
            m_IsBusy = True
            SaveMe(Cancel)
            ' A blank item in the same category follows the saved one, ticked to print as a new item is.
            If Not Cancel Then
                ' Assigning runs the property setter, which rebinds everything and sets
                ' chkPrintAble from the new item's CheckPrint attribute, so the box is ticked
                ' again afterwards.
                CurrentLineLineItem = New LineItem With {.CategoryID = CurrentLineLineItem.CategoryID}
                chkPrintAble.Checked = True
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try

    End Sub
    ''' <summary>
    ''' Hides the host form rather than closing it, keeping this editor for reuse.
    ''' </summary>
    Private Sub ME_CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges
        Me.ParentForm.Hide()
    End Sub

    ''' <summary>
    ''' Saves the parent first, then opens the child editor for a new item in the parent's category.
    ''' </summary>
    Private Sub btnAddSubItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddSubItem.Click
        Dim cancel As Boolean
        Try
            SaveMe(cancel)
            m_IsBusy = True
            Dim CI As New LineItem

            Dim lc As ChildItemEditor = POSTools.ShowChildItemEditor(0, Nothing)
            lc.CurrentLineLineItem.CategoryID = Me.CurrentLineLineItem.CategoryID
            If lc.ShowKeyBoardForm = DialogResult.OK Then
                ' The parent is saved when it still has no ID, before the child joins its
                ' Children.
                If Me.CurrentLineLineItem.ID = 0 Then
                    Me.CurrentLineLineItem.Save()
                End If
                Me.CurrentLineLineItem.Children.Add(lc.CurrentLineLineItem)
                Me.CrChildrenBs.ResetBindings(False)
            End If
        Catch ex As Exception
            cancel = True
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try

    End Sub
    ''' <summary>
    ''' A bad value in the stations binding is dropped by reloading the current item.
    ''' </summary>
    Private Sub StationsBS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingManagerDataErrorEventArgs) Handles StationsBS.DataError
        StationsBS.ResetCurrentItem()
    End Sub
    Private Sub ItemEditBlock_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.DeleteItem
        Try
            Me.CurrentLineLineItem.Delete()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub ItemEditBlock_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated
        Me.txtName.Focus()
    End Sub

    ''' <summary>
    ''' Acts on every selected row, not only the clicked one; the clicked column decides between
    ''' editing and removing.
    ''' </summary>
    Private Sub gvChildrens_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvChildrens.CellClick
        For Each dr As DataGridViewRow In gvChildrens.SelectedRows
            Dim childItem As LineItem = dr.DataBoundItem
            ' Rows with no bound item are skipped.
            If childItem Is Nothing Then
                Continue For
            End If
            ' With Name, Sort Order and the delete column there are three columns, so indexes 0
            ' and 1 open the editor and only index 2 removes the child.
            If e.ColumnIndex < gvChildrens.ColumnCount - 1 Then
                'edit this item
                Try
                    m_IsBusy = True

                    ' The child is opened by its own ID in the child editor.
                    Dim icm As ChildItemEditor = POSTools.ShowChildItemEditor(childItem.ID, Nothing)
                    icm.ShowKeyBoardForm()
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex)
                Finally
                    m_IsBusy = False
                End Try
            Else
                Try
                    ' Removes the child bound to the row passed in dr.
                    Me.CurrentLineLineItem.Children.RemoveAt(CrChildrenBs.IndexOf(childItem))
                    ' The grid is rebound so the removed child disappears from it.
                    CrChildrenBs.ResetBindings(False)
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex)
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' True while a save or a dialog launched from this editor is running.
    ''' </summary>
    Private m_IsBusy As Boolean
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return m_IsBusy
        End Get
    End Property
    ''' <summary>
    ''' Lets the user pick a generic item, adds its ID to the children and saves straight away;
    ''' SaveMe shows any save error itself.
    ''' </summary>
    Private Sub btnAddPreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPreset.Click
        Try
            m_IsBusy = True
            Dim admb As New SelectorBLK
            admb.Type = SelectionListType.GenericItems
            If admb.ShowInform(True) = DialogResult.OK Then
                Me.CurrentLineLineItem.Children.Add(admb.ItemID)
                SaveMe(False)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try
    End Sub
    ''' <summary>
    ''' Exposes the recipe selector on the inventory recipe tab.
    ''' </summary>
    Public ReadOnly Property InvRecieptManager() As InventoryRecieptSelector
        Get
            Return Me.InventoryRecieptSelector1
        End Get
    End Property
    Private Sub btnDefineReciept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' The recipe selector is told its parent editor only when its tab is opened. Each tab change
    ''' also adds 10 to the preview's height, so three changes make it 30 taller.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is Me.tbInventoryReciepe Then
            InventoryRecieptSelector1.ParentEditor = Me
        End If
        ObjectPreview1.Height += 10
    End Sub

    ''' <summary>
    ''' Keeps the stations title and its panel shown or hidden in step with the station checkboxes.
    ''' </summary>
    Private Sub flowstations_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles flowstations.VisibleChanged
        TableLayoutPanel6.Visible = Me.flowstations.Visible
        Me.lblStatTitle.Visible = Me.flowstations.Visible
    End Sub
End Class
