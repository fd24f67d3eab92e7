' An editing panel for price lists. On load it reads every list into one collection. The selector
' chooses which list is bound to the grid and the detail controls, and those controls write
' changes straight into the in-memory objects. Nothing is stored until Save & Close saves each
' list in that collection; Cancel disposes the form and drops those edits, though lists added
' through the selector are already saved. The minimum charges of the current list are edited
' through a binding source, and a busybinding flag keeps the keypad and combo boxes from writing
' back while that source fills them.
Imports Dramelio.Common
Imports Dramelio.Pricing
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI


Public Class PriceManager

    ''' <summary>
    ''' Backing field for HideSelector. Setting True collapses the first column of tblall to zero
    ''' width and False sets it to 120; only the setter changes the width.
    ''' </summary>
    Private m_HideSelector As Boolean
    ''' <summary>
    ''' Every list loaded in PriceManager_Load. Selection searches it, SaveME saves it, and
    ''' ItemAdded appends new lists to it.
    ''' </summary>
    Private pLists As PriceListCollection
    ''' <summary>
    ''' Price entry dialog, created on first use by SetFnum and reused for every later price edit.
    ''' </summary>
    Private m_fnUm As Forms.frmNumEntry

    <System.ComponentModel.DefaultValue(False)> _
    Public Property HideSelector() As Boolean
        Get
            Return m_HideSelector
        End Get
        Set(ByVal value As Boolean)
            m_HideSelector = value
            If value = True Then
                tblall.ColumnStyles(0).Width = 0
            Else : tblall.ColumnStyles(0).Width = 120
            End If
        End Set
    End Property

    ''' <summary>
    ''' Looks for the list whose PriceListID equals ItemID. If no list matches, nothing is rebound
    ''' and the previous list stays on screen.
    ''' </summary>
    Private Sub SelectorBLK1_ItemClick(ByVal sender As Object, ByVal ItemID As Integer) Handles SelectorBLK1.ItemClick
        For Each priceList As PriceList In pLists
            If priceList.PriceListID = ItemID Then
                Dim plis As New Dramelio.Data.SortBList(Of PriceListItem)(priceList.Items)
                If Not PriceFactorDataGridViewTextBoxColumn.DefaultCellStyle Is priceCellStyle Then
                    PriceFactorDataGridViewTextBoxColumn.DefaultCellStyle = priceCellStyle
                End If
                ' The price style goes on both the column default and the cell template so that
                ' every price cell gets it.
                PriceFactorDataGridViewTextBoxColumn.CellTemplate.Style = priceCellStyle

                PriceListItemBindingSource.DataSource = plis
                PriceListBindingSource.DataSource = priceList
                chkAutoSelect.Checked = priceList.AutoSelect
                ' Selects the status by its text. Changing the index raises
                ' cboStatus_SelectedIndexChanged, which writes the same status back to the list
                ' just bound.
                Me.cboStatus.SelectedIndex = cboStatus.FindString(priceList.Status.ToString())
                PriceListItemBindingSource.ResetBindings(False)
                Exit For
            End If

        Next
        ' CurrentPriceList reads Plist, which PriceListBindingSource_CurrentChanged updates.
        ' Cost-table lists have their detail panel disabled.
        If Not CurrentPriceList Is Nothing Then
            If CurrentPriceList.AssignedTo = PriceListAssignType.CostTable Then
                tblDetails.Enabled = False
            Else : tblDetails.Enabled = True
            End If
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, so edits made in memory are lost.
        Me.ParentForm.Dispose()

    End Sub

    ''' <summary>
    ''' Saves the lists in collection order. An exception stops the remaining saves and goes to the
    ''' caller's handler.
    ''' </summary>
    Private Sub SaveME()
        For Each priceList As PriceList In pLists
            priceList.Save()
        Next
    End Sub

    Private Sub btnSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClose.Click
        Try
            ' The name typed is written to its list here: the button takes no focus, so the name box
            ' is not left (validated) before the save.
            PosTextBox1.DataBindings("Text").WriteValue()
            SaveME()
            ' The application setting is written only when the checkbox differs from it.
            If GAApplicationSettings.AutoSelectPriceList <> Me.chkAutoSelect.Checked Then
                GAApplicationSettings.AutoSelectPriceList = Me.chkAutoSelect.Checked
            End If
            ' Reached only if every save succeeded. On an error the message is shown and the form
            ' stays open.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Each access makes sure the dialog exists before returning it.
    ''' </summary>
    Private ReadOnly Property FNum() As Forms.frmNumEntry
        Get
            SetFnum()
            Return m_fnUm
        End Get
    End Property
    Private Sub SetFnum()
        If m_fnUm Is Nothing Then
            m_fnUm = New frmNumEntry
            m_fnUm.Text = "Enter Price"
            ' Allows a decimal point so that fractional price factors can be typed.
            m_fnUm.KeyPad1.ShowDot = True
        End If
    End Sub
    Private Sub PosDataGrid1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PosDataGrid1.CellClick
        ' Header clicks come with row index -1 and are ignored. Only column 3 opens the keypad.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 3 Then
            Dim pLI As Dramelio.Pricing.PriceListItem = DirectCast(Me.PosDataGrid1.Rows(e.RowIndex).DataBoundItem, PriceListItem)
            If pLI Is Nothing Then Return
            ' Seeds the keypad with the item's current factor, and only an OK result replaces it.
            Me.FNum.KeyPad1.Text = pLI.PriceFactor

            If Me.FNum.ShowDialog = vbOK Then
                pLI.PriceFactor = FNum.ResultValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' One style shared by the price factor column's default style and its cell template. It is
    ''' built in PriceManager_Load.
    ''' </summary>
    Private priceCellStyle As System.Windows.Forms.DataGridViewCellStyle
    Private Sub PriceManager_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        pLists = New PriceListCollection()
        pLists.Load()

        priceCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        priceCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        priceCellStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        priceCellStyle.ForeColor = System.Drawing.Color.Maroon
        ' Selection back colour equals the normal back colour, so a selected price cell keeps its
        ' background and only its text turns red.
        priceCellStyle.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        priceCellStyle.SelectionForeColor = System.Drawing.Color.Red
        PriceFactorDataGridViewTextBoxColumn.DefaultCellStyle = priceCellStyle
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' The name box's binding takes effect once the box has this panel's binding context, which
        ' under Mono the panel makes when first asked (the panel is built before it is on a form).
        PosTextBox1.BindingContext = Me.BindingContext
        ' Fills the three combo boxes from their enums. The handlers below later map the entries
        ' back to enum values.
        CommonPOSTools.GetEnumValues(GetType(MinumemChargeCalcType), cboCalcType)
        CommonPOSTools.GetEnumValues(GetType(TableType), cboTblType)
        CommonPOSTools.GetEnumValues(GetType(ObjectStatus), cboStatus)
        ' Removes the entry at index 4. After this, index positions in cboTblType no longer line
        ' up with the enum values, so table types are matched by text.
        cboTblType.Items.RemoveAt(4)

        btnScd.Image = My.Resources.Clock_Alarm_24
        btnPriceListScd.Image = My.Resources.Clock_Alarm_24
        btnCancel.Image = My.Resources.Close_32
        btnSaveClose.Image = My.Resources.OK_32
        btnDeleteMinCharge.Image = My.Resources.Delete_24
        btnAddNewMinCharge.Image = My.Resources.Add

        ' Starting value only. Selecting a list replaces it with that list's AutoSelect, and Save
        ' & Close copies the box back to the setting.
        chkAutoSelect.Checked = GAApplicationSettings.AutoSelectPriceList
        SelectorBLK1.LoadControls()
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged

        ' Skips the write while no single PriceList is bound, for example before the first
        ' selection. The status is parsed back from the item's text.
        If Not TypeOf (PriceListBindingSource.DataSource) Is PriceList Then Exit Sub
        DirectCast(PriceListBindingSource.DataSource, PriceList).Status = System.Enum.Parse(GetType(Dramelio.Common.ObjectStatus), _
                                                        cboStatus.SelectedItem.ToString())

    End Sub

    Private Sub SelectorBLK1_ItemAdded(ByVal sender As Object, ByVal ItemID As Integer) Handles SelectorBLK1.ItemAdded
        Dim pl As Dramelio.Pricing.PriceList = New PriceList()
        pl.Name = "New Price list"
        ' For everyone: a default list can't be changed once saved (PriceList.Save), not even renamed.
        pl.AssignedTo = PriceListAssignType.Everyone
        ' A new list is saved at once so the selector can load it. It joins the lists edited here
        ' as they were loaded, so that its save knows it is not a default list.
        pl.Save()
        ' Reloads every list only to fetch the saved one by its new ID. Only that list is added,
        ' so unsaved edits in the lists already loaded are kept.
        Dim loaded As New PriceListCollection
        loaded.Load()
        pLists.Add(loaded.GetPriceListByID(pl.PriceListID))
        ' Rebuilds the selector so that the new list appears in it.
        SelectorBLK1.LoadControls()

    End Sub

    Private Sub btnScd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnScd.Click
        Try
            ' Any failure, including no current minimum charge, is reported through GAMsgBox and
            ' not raised.
            Dim frmSched As New ObjectScdBlock(CurrentMinCharge.Schedule)
            frmSched.ShowDialog()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Current price list. PriceListBindingSource_CurrentChanged and
    ''' PriceManager_ObjectItemIDChanged set it.
    ''' </summary>
    Private Plist As Dramelio.Pricing.PriceList

    Private Sub PriceListBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriceListBindingSource.CurrentChanged
        Plist = DirectCast(PriceListBindingSource.Current, Dramelio.Pricing.PriceList)
    End Sub

    Private ReadOnly Property CurrentPriceList() As PriceList
        Get
            If Not Plist Is Nothing Then
                Return Plist
            End If
            Return Nothing
        End Get
    End Property


    Private ReadOnly Property CurrentMinCharge() As PriceListMinCharge
        Get
            ' Returns a charge only when a data source is set and its current item really is a
            ' PriceListMinCharge; otherwise it returns Nothing.
            If Not MinChargesBindingSource.DataSource Is Nothing AndAlso TypeOf MinChargesBindingSource.Current Is PriceListMinCharge Then
                Return DirectCast(MinChargesBindingSource.Current, PriceListMinCharge)
            End If
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Walks the TableType values in enum order, skipping AllTableTypes, and returns the first one
    ''' with no minimum charge in the current list. For example, if the first two such types already
    ''' have charges, the third is returned. Returns -1000 when every type is used. CurrentPriceList
    ''' must be set.
    ''' </summary>
    Private Function GetNewTableType() As Integer
        Dim types As Array = System.[Enum].GetValues(GetType(TableType))
        For i As Integer = 0 To types.Length - 1
            If types(i) <> TableType.AllTableTypes Then
                If CurrentPriceList.MinCharges.GetTableMinCharge(CInt(types(i))) Is Nothing Then 'iF THERE IS NO THE CURRENT GET THE NEXT
                    Return types(i)
                End If
            End If
        Next
        Return -1000
    End Function

    Private Sub btnAddNewMinCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewMinCharge.Click
        If CurrentPriceList Is Nothing Then Exit Sub
        Dim mc As PriceListMinCharge = New PriceListMinCharge()
        ' Called twice, and both calls return the same type because nothing changes between them.
        If GetNewTableType() <> -1000 Then
            mc.TableType = GetNewTableType()
            CurrentPriceList.MinCharges.Add(mc)
        Else
            GAMsgBox.ShowMsgbox("You have a set of min charge for all the table types", vbInformation)
        End If

        ' Refreshes the bound charges even when nothing was added.
        MinChargesBindingSource.ResetBindings(False)
    End Sub

    Private Sub btnDeleteMinCharge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteMinCharge.Click
        If Not CurrentMinCharge Is Nothing Then
            ' Removes the selected charge from the current list only; storage changes when the
            ' list is saved.
            CurrentPriceList.MinCharges.Remove(CurrentMinCharge)
            MinChargesBindingSource.ResetBindings(False)
        End If

    End Sub
    ''' <summary>
    ''' True while MinChargesBindingSource_CurrentChanged fills the controls. The change handlers
    ''' then skip writing back into the charge.
    ''' </summary>
    Private busybinding As Boolean
    Private Sub MinChargesBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinChargesBindingSource.CurrentChanged
        Try
            busybinding = True
            If Not CurrentMinCharge Is Nothing Then

                ' Text carries the minimum and Text2 the maximum. Any change events these raise
                ' are ignored because of the flag.
                kpMinValue.Text = CurrentMinCharge.MinCharge
                kpMinValue.Text2 = CurrentMinCharge.MaxCharge
                ' Assumes the combo index equals the enum's integer value, the same mapping that
                ' cboCalcType_SelectedIndexChanged uses in reverse.
                cboCalcType.SelectedIndex = CInt(CurrentMinCharge.CalcType)
                ' Matched by text, because removing an entry from cboTblType shifted its indexes.
                cboTblType.SelectedIndex = cboTblType.FindString(CurrentMinCharge.TableType.ToString())
                tblMinChargeDetails.Visible = True

            Else

                tblMinChargeDetails.Visible = False
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Clears the flag even after an exception, so later edits still reach the charge.
            busybinding = False
        End Try
    End Sub

    Private Sub kpMinValue_TextChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles kpMinValue.TextChanged
        If busybinding Then Exit Sub
        If CurrentMinCharge Is Nothing Then Exit Sub
        CurrentMinCharge.MinCharge = kpMinValue.Value
    End Sub

    Private Sub kpMinValue_TextChanged2(ByVal Sender As Object, ByVal e As System.EventArgs) Handles kpMinValue.TextChanged2
        If busybinding Then Exit Sub
        If CurrentMinCharge Is Nothing Then Exit Sub
        CurrentMinCharge.MaxCharge = kpMinValue.Value2
    End Sub

    Private Sub cboCalcType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCalcType.SelectedIndexChanged
        If Not CurrentMinCharge Is Nothing AndAlso Not busybinding Then
            CurrentMinCharge.CalcType = CType(cboCalcType.SelectedIndex, MinumemChargeCalcType)
        End If
    End Sub

    Private Sub cboTblType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTblType.SelectedIndexChanged
        If Not CurrentMinCharge Is Nothing AndAlso Not busybinding AndAlso Not cboTblType.SelectedItem Is Nothing Then
            ' Parses the chosen text back into TableType.
            CurrentMinCharge.TableType = System.Enum.Parse(GetType(TableType), cboTblType.SelectedItem.ToString())
        End If
    End Sub

    Private Sub btnPriceListScd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPriceListScd.Click
        Try
            ' Opens the schedule of the current list. Failures, including no current list, are
            ' shown by the message box.
            Dim frmSched As New ObjectScdBlock(CurrentPriceList.Schedule)
            frmSched.ShowDialog()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PriceManager_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        ' Builds a list from ObjectItemID and makes it current. It is not added to pLists or
        ' bound, so SaveME does not save it.
        Me.Plist = New PriceList(ObjectItemID, True)
    End Sub
End Class
