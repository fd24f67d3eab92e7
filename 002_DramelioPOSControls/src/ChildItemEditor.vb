' Edits one catalog line item and its option sub-items inside an admin block, then saves them
' along with their stations, print flag and price rows. Each constructor fills the lookup lists,
' subscribes to cache resets and binding errors, and assigns CurrentLineLineItem before PreInit.
' That order matters because PreInit reads the item's ID. Setting CurrentLineLineItem pushes the
' item into the binding sources and controls, and SaveMe reads the controls back into it. m_IsBusy
' is raised while a save or an option dialog runs.
Imports Dramelio.Common.Caching
Imports Dramelio.POS.UI
Imports Dramelio.Catalog
Imports Dramelio.POS.UI.Forms
Public Class ChildItemEditor
    Inherits BaseAdminControl
    ''' <summary>
    ''' Cache resets of any other item type are ignored; only a category reset reloads the lookup
    ''' lists.
    ''' </summary>
    Private Sub ReloadCategories(ByVal itemtype As CacheItemStatusType)
        If itemtype = CacheItemStatusType.Category Then
            loadCategories()

        End If
    End Sub
    Private _mLineLineItem As LineItem
    Public Property CurrentLineLineItem() As LineItem
        Get
            Return _mLineLineItem
        End Get
        Set(ByVal value As LineItem)
            _mLineLineItem = value
            ' Binding sources receive the item first, then the controls that are not data-bound
            ' are set by hand from the same value.
            CrItemBS.DataSource = _mLineLineItem
            ' The options are handed to their grid's source, as the designer's "SItems" member is
            ' dropped under Mono when that source's DataSource is set.
            SubItemBindingSource.DataSource = _mLineLineItem.SItems
            gvPList.ItemID = value.ID
            ' FindString returns -1 when no entry matches the type name, which leaves the type box
            ' with no selection.
            cboType.SelectedIndex = cboType.FindString(value.Type.ToString)
            Dim FirstStationID As Integer = value.GetStationID
            Dim StationsID As Integer() = value.GetStationsID
            ' The previous item's stations are cleared first, so that stations from an earlier
            ' item do not stay selected.
            flowstations.ClearSelection()
            For i As Integer = 0 To StationsID.Length - 1
                flowstations.SelectItem(StationsID(i))
            Next
            Try

                chkPrintAble.Checked = True
                ' The flag is stored as text (see SaveMe), so "True" turns the box on, and a
                ' missing attribute turns it off.
                If Not value.Attributes.Item("CheckPrint") Is Nothing AndAlso CBool(value.Attributes.Item("CheckPrint").Value) Then
                    chkPrintAble.Checked = True
                Else
                    chkPrintAble.Checked = False
                End If

            Catch ex As Exception
            End Try

            ' Both grids are made editable each time an item is assigned.
            chkDefulatColumn.ReadOnly = False
            gvModiferOptions.ReadOnly = False

        End Set
    End Property

    Private Sub crItemBS_Error(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingManagerDataErrorEventArgs)
        GAMsgBox.ShowMsgbox(e.Exception)
    End Sub
    Sub New()
        MyBase.New()
        InitializeComponent()
        ' The handler is added before loadCategories and the item assignment, so a category reset
        ' during that work still reaches ReloadCategories.
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        loadCategories()
        ' A blank LineItem is assigned so that the setter and PreInit always have an item to read.
        CurrentLineLineItem = New LineItem
        PreInit()
    End Sub
    Private Sub PreInit()
        ' The grid's delete column is passed to the base block's remove column.
        ClnRemoveItem = Me.gvModiferOptions.DeleteItemColumn
        gvPList.ParentChlsBK = Me
        ' The item was set before its price boxes had this editor to read it from.
        gvPList.ItemID = CurrentLineLineItem.ID
        ' With DisposeForm False, the save and cancel handlers only hide ParentForm, so the editor
        ' can be shown again.
        Me.DisposeForm = False
        Me.ShowDelete = True
        Me.IsModal = True
        For i As Integer = 0 To TabControl1.TabPages.Count - 1
            ' Every tab page takes the POS default colours.
            Me.TabControl1.TabPages(i).BackColor = basePOSPreferences.DefaultBackColor
            Me.TabControl1.TabPages(i).ForeColor = basePOSPreferences.DefaultForeColor
        Next


    End Sub
    Sub New(ByVal CategoryName As String)
        MyBase.New()
        InitializeComponent()
        loadCategories()
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        CurrentLineLineItem = New LineItem

        PreInit()

    End Sub
    Sub New(ByVal ItemID As Integer)
        MyBase.New()
        InitializeComponent()
        loadCategories()
        AddHandler CrItemBS.DataError, AddressOf crItemBS_Error
        AddHandler CacheStorage.CacheItemReset, AddressOf ReloadCategories
        ' The second argument is passed as True while the item with this ID is constructed.
        CurrentLineLineItem = New LineItem(ItemID, True)

        PreInit()
    End Sub
    Dim stStationName As String
    Dim strCatName As String = ""
    Private Sub loadCategories()
        ' The status list is filled only once, but the type list is cleared and refilled, so
        ' repeated reloads never duplicate entries.
        If cboCatStatus.Items.Count = 0 Then CommonPOSTools.GetEnumValues(GetType(Dramelio.Common.ObjectStatus), cboCatStatus)
        Dim mCats As New Dramelio.Catalog.CategoriesCollection
        mCats.Load()
        CategoriesBindingSource.DataSource = mCats
        cboType.Items.Clear()
        CommonPOSTools.GetEnumValues(GetType(Dramelio.Catalog.LineItemType), cboType)
        ' Only price lists for these six assignment types are offered.
        Dim _PriceListType() As Dramelio.Pricing.PriceListAssignType = New Dramelio.Pricing.PriceListAssignType() {Dramelio.Pricing.PriceListAssignType.Adults, Dramelio.Pricing.PriceListAssignType.Kids, Dramelio.Pricing.PriceListAssignType.ExtraAutoInvoiceItem, Dramelio.Pricing.PriceListAssignType.Children, Dramelio.Pricing.PriceListAssignType.AdditionalViewing, Dramelio.Pricing.PriceListAssignType.CustomItem}
        PriceListsBindingSource.DataSource = Dramelio.Pricing.PriceListCollection.GetPriceListByType(_PriceListType)

    End Sub

    ''' <summary>
    ''' If SaveMe throws, the form is not hidden, and the exception leaves this handler with Cancel
    ''' unchanged.
    ''' </summary>
    Private Sub Me_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveClose

        SaveMe()
        ParentForm.Hide()
    End Sub
    Private Sub SaveMe()
        ' Name, code and sort order are copied to the item before the reserved-name check. A
        ' rejected item keeps those values in memory but is not saved.
        CurrentLineLineItem.Name = txtName.Text
        CurrentLineLineItem.Code = txtCode.Text
        CurrentLineLineItem.SortOrder = Convert.ToInt32(txtSortOrder.Value)
        ' The check is case-insensitive and trimmed, so " Special ITEM " is rejected as well.
        If CurrentLineLineItem.Name.ToLower.Trim = "special item" Then
            Throw New Dramelio.Exceptions.TORVARAExecption("Special Item is a reserved word you cannot assign an item with it")
        End If
        Dim StationsToBeAdded As New ArrayList
        ' The station list is single-select (radio buttons); its checked entry is the station.
        StationsToBeAdded.AddRange(flowstations.GetSelected())
        Dim modifier_ As Dramelio.UserDefinedFields.UDFItem = CurrentLineLineItem.Attributes("ForceModifiers")
        Dim UDFCheck As Dramelio.UserDefinedFields.UDFItem = CurrentLineLineItem.Attributes("CheckPrint")

        ' CStr of the Boolean stores "True" or "False", which the setter reads back with CBool.
        CurrentLineLineItem.Attributes.Add("CheckPrint", CStr(chkPrintAble.Checked))

        Dim NewStationString As String = ""
        For i As Integer = 0 To StationsToBeAdded.Count - 1
            ' Val turns each selected entry into a number. For example, the stations 3 and 7 give
            ' "3,7," here, and the trailing comma is then cut to "3,7". With no selection, an
            ' empty string is saved.
            NewStationString += CStr(Val(StationsToBeAdded.Item(i))) & ","
        Next
        If NewStationString <> "" AndAlso NewStationString.EndsWith(",") Then NewStationString = NewStationString.Substring(0, NewStationString.Length - 1)
        CurrentLineLineItem.Save(NewStationString)
        ' The price rows are saved after the item and are keyed by the ID the item carries once
        ' its own save has finished.
        Me.gvPList.Save(CurrentLineLineItem.ID)
    End Sub
    Friend m_ParentItemButton As ItemButton
    Public ReadOnly Property ParentItemButton() As ItemButton
        Get
            Return Me.m_ParentItemButton
        End Get
    End Property
    ''' <summary>
    ''' Saves the current item, then opens a blank editor (ID -1) in the same category. Any error is
    ''' shown in a message box, and the busy flag is cleared in every case.
    ''' </summary>
    Private Sub Me_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.SaveNew
        Try
            m_IsBusy = True
            SaveMe()


            Dim mNewItemButton As ItemButton
            If m_ParentItemButton Is Nothing Then
                ' Without a parent button, the new button is created with category 0; otherwise it
                ' takes the saved item's category.
                mNewItemButton = New ItemButton("", 0, 0, 0, 0)
            Else
                mNewItemButton = New ItemButton("", 0, 0, 0, CurrentLineLineItem.CategoryID)
            End If

            Me.ParentForm.Hide()

            mNewItemButton.Edit(-1, Me.CurrentLineLineItem.CategoryID)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try
    End Sub

    Private Sub ME_CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CacnelChanges

        Me.ParentForm.Hide()
    End Sub

    Private Sub StationsBS_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.BindingManagerDataErrorEventArgs) Handles StationsBS.DataError
        ' On a station binding error, the current item is redisplayed from its source instead of
        ' raising the error.
        StationsBS.ResetCurrentItem()
    End Sub

    Private Sub ItemEditBlock_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles MyBase.DeleteItem
        Try
            ' Errors from the delete are shown and swallowed, and this handler does not hide the
            ' form.
            CurrentLineLineItem.Delete()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    Private Sub ItemEditBlock_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormActivated
        txtName.Focus()

    End Sub

    Dim m_IsBusy As Boolean
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return Me.m_IsBusy
        End Get
    End Property

    Private Sub gvModiferOptions_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvModiferOptions.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Try
            Dim _CurrentSubItem As Dramelio.Catalog.SubItem = gvModiferOptions.Rows(e.RowIndex).DataBoundItem
            ' Columns before the last two open the option editor. For example, with six columns,
            ' indexes 0–3 edit the option, index 4 marks it deleted and removes it from SItems,
            ' and index 5 only refreshes the grid.
            If e.ColumnIndex < gvModiferOptions.ColumnCount - 2 Then
                m_IsBusy = True
                Dim mdlgD As New ItemOptionEditBlock
                mdlgD.CurrentSubItem = _CurrentSubItem
                If mdlgD.ShowKeyBoardForm() = DialogResult.OK Then
                    ' The grid is refreshed only when the option dialog returns OK.
                    SubItemBindingSource.ResetBindings(False)
                End If
            Else
                If e.ColumnIndex = 4 Then
                    Dim mSubItem As Dramelio.Catalog.SubItem
                    mSubItem = Me.gvModiferOptions.SelectedRows(0).DataBoundItem
                    mSubItem.MarkAsDeleted()
                    CurrentLineLineItem.SItems.RemoveAt(e.RowIndex)
                    SubItemBindingSource.ResetBindings(False)
                End If
                SubItemBindingSource.ResetBindings(False)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try

    End Sub

    Private Sub btnAddNewModfOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddNewModfOption.Click
        ' The new option is built against the item's SItems but is added to SItems only when the
        ' dialog returns OK, so a cancelled dialog adds nothing.
        Dim _CurrentSubItem As Dramelio.Catalog.SubItem = New Dramelio.Catalog.SubItem(CurrentLineLineItem.SItems)
        Try
            m_IsBusy = True
            Dim mdlgD As New ItemOptionEditBlock
            mdlgD.SubItemBindingSource.DataSource = _CurrentSubItem
            If mdlgD.ShowKeyBoardForm() = DialogResult.OK Then
                CurrentLineLineItem.SItems.Add(_CurrentSubItem)
                SubItemBindingSource.ResetBindings(False)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_IsBusy = False
        End Try

    End Sub

    ''' <summary>
    ''' Each tab-switching check box or radio button keeps its target tab index in Tag. For example,
    ''' a Tag of "2" selects the third tab when the control becomes checked. Any sender that is not
    ''' a CheckBox is cast to RadioButton.
    ''' </summary>
    Private Sub GaRadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TypeOf sender Is System.Windows.Forms.CheckBox Then
            If CType(sender, CheckBox).Checked Then
                TabControl1.SelectedIndex = Val(CType(sender, Control).Tag)
            End If
        Else
            If CType(sender, System.Windows.Forms.RadioButton).Checked Then
                TabControl1.SelectedIndex = Val(CType(sender, Control).Tag)
            End If
        End If
    End Sub

    Private m_receiptManager As InventoryRecieptSelector
    Public ReadOnly Property InvRecieptManager() As InventoryRecieptSelector
        Get
            ' The receipt selector is created on first use and linked back to this editor once.
            If m_receiptManager Is Nothing Then
                m_receiptManager = New InventoryRecieptSelector
                m_receiptManager.ParentChildEditor = Me
            End If
            Return Me.m_receiptManager
        End Get
    End Property
    Private Sub btnDefineReciept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            InvRecieptManager.ShowDialog()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The embedded recipe selector is pointed at this editor each time its tab is shown.
        If TabControl1.SelectedTab Is tbInventoryReciepe Then
            InventoryRecieptSelector1.ParentChildEditor = Me
        End If
    End Sub
End Class
