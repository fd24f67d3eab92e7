' Runs a table's order screen: a catalog panel, a navigator bar and an items list, all wired back
' to this holder. Catalog clicks build pending lines in TempCS, and the items list is rebound to
' show them. Item-list actions such as void, save, print and fire then decide what happens to
' those lines. A card swipe is confirmed against the order's net total and passed to
' KP_EnterClicked, which bills, records the payment and closes or settles the order. Each
' constructor runs InitializeComponent and then preLoad before CurrentJob is assigned, and
' m_isbusy keeps UpdateCase calls from overlapping.
Imports Dramelio.POS.Invoices
Imports Dramelio.Payments
Imports Dramelio.Common.Caching
Imports Dramelio.Common
Imports Dramelio.Catalog
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Reseources
Imports Dramelio.POS.Printing
Imports Dramelio.Order
Imports Dramelio.Order.OrderItems
Imports Dramelio.Interfaces
Imports Dramelio.Printing
Imports Dramelio.Invoices
Imports Dramelio.CreditCards


Public Class TableHolder4
    Inherits BaseTableLayout
    Implements ITableHolder

    Public Overrides ReadOnly Property IsMainFormParent() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' The setter exits when the value is unchanged, so setting Left on a new instance moves no
    ''' columns; the Left arrangement relies on the designer layout.
    ''' </summary>
    Private m_itemsAlign As HorizontalAlignment = HorizontalAlignment.Left
    ''' <summary>
    ''' Mirrors the three-column table: one outer column is fixed at 70 pixels and holds the
    ''' Navigator, and the other outer column takes 70 percent and holds the catalog panel. For
    ''' Left, column 0 is the 70-pixel Navigator column and column 2 is the 70-percent catalog
    ''' column; Right swaps them. The middle column's width is set to 30 and its size type is left
    ''' as it is.
    ''' </summary>
    Public Property ItemsAlignment() As HorizontalAlignment Implements ITableHolder.ItemsAlignment
        Get
            Return m_itemsAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            If m_itemsAlign = value Then Exit Property
            ' Layout is suspended so both column changes are applied in one pass. Finally resumes
            ' layout even when a step throws, and m_itemsAlign changes only after every step has
            ' succeeded, so a failed set keeps the old value and the next set tries again.
            Try
                tblMain.SuspendLayout()
                panelCatalogHolder.SuspendLayout()

                If value = HorizontalAlignment.Left Then
                    tblMain.ColumnStyles(0).SizeType = SizeType.Absolute
                    tblMain.ColumnStyles(0).Width = 70
                    tblMain.ColumnStyles(1).Width = 30

                    tblMain.ColumnStyles(2).SizeType = SizeType.Percent
                    tblMain.ColumnStyles(2).Width = 70

                    tblMain.SetColumn(panelCatalogHolder, 2)
                    tblMain.SetColumn(Navigator, 0)
                Else
                    tblMain.ColumnStyles(2).SizeType = SizeType.Absolute
                    tblMain.ColumnStyles(2).Width = 70
                    tblMain.ColumnStyles(1).Width = 30

                    tblMain.ColumnStyles(0).SizeType = SizeType.Percent
                    tblMain.ColumnStyles(0).Width = 70

                    tblMain.SetColumn(panelCatalogHolder, 0)
                    tblMain.SetColumn(Navigator, 2)
                End If
                m_itemsAlign = value
            Catch ex As Exception
                Throw
            Finally
                panelCatalogHolder.ResumeLayout()
                tblMain.ResumeLayout()
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Shared setup for every constructor, run right after InitializeComponent. It points the
    ''' header, navigator bar and items list back at this holder and starts in Browse mode.
    ''' </summary>
    Private Sub preLoad()
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        JHeader1.BorderStyle = BorderStyle.None
        JHeader1.ParentController = Me
        JHeader1.ParentNavigator = Me.NavigatorBar

        ' Assigning through the Mode property runs its setter, so the navigator buttons and header
        ' mode are updated as well.
        Mode = UI.ControlMode.Browse
        Me.NavigatorBar.ParentHolder = Me
        ItemsList.ParentHolder = Me

        ' Lines are added by clicking catalog items (LineItem_Clicked), not through these buttons.
        MenuCatalog.btnAdd.Visible = False
        MenuCatalog.btnAddSpItem.Visible = False

        ' The customizer is placed over the parent form again on each line-item click.
        This.MenusSelector.Customizer.Parent = Me.ParentForm
        This.MenusSelector.Customizer.Dock = DockStyle.Fill

        ' Reading WaitSignBlock also shows its keypad Enter key and void button, so this line
        ' prepares those as well.
        Me.WaitSignBlock.Visible = False
        Me.TextKeyEntry.Invalidate()
        ' The order screen's card reader, behind its panels, takes the swipes typed into the window.
        CardReader1.Visible = True
        CardReader1.SendToBack()
    End Sub

    Public Sub New(ByVal nJob As POSOrder)
        InitializeComponent()
        preLoad()
        ' CurrentJob is set after preLoad, so the header and lists are already wired when the
        ' order arrives.
        CurrentJob = nJob
    End Sub
    Public Sub New(ByVal JobID As Integer)
        InitializeComponent()
        preLoad()
        ' Loads the order by its ID from the data source instead of taking an order object.
        CurrentJob = POSOrderDataSource.Load(JobID, Nothing)
    End Sub


    Public Sub New()
        ' Only this constructor records CreationTime; the other two leave it at its default.
        CreationTime = Now

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        preLoad()

        ' Add any initialization after the InitializeComponent() call.


    End Sub
    Private Sub TableHolder4_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        ' The header takes the preference default color, not this control's new back color.
        JHeader1.BackColor = UI.basePOSPreferences.DefaultBackColor

    End Sub
    Private Sub TableHolder4_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
    End Sub
    Private Sub TableHolder4_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Shown in its window, the card reader takes the window's keys (it hooks them when invalidated).
        If Visible Then CardReader1.Invalidate()
    End Sub
    Private Sub TableHolder4_RefrehTableName(ByVal sender As Object, ByVal eJob As Dramelio.POS.Tables.POSOrder) Handles Me.RefrehTableName
        JHeader1.RefreshInfo()
    End Sub

    ''' <summary>
    ''' Stores the customizer's comment on the returned item and rebinds the list to TempCS with the
    ''' same clear-then-assign sequence the line-item handler uses.
    ''' </summary>
    Private Sub MenuCatalog_ItemCustomized(ByVal sender As Object, ByVal Comment As String, ByVal ReturnItem As Dramelio.Order.OrderItems.CaseItem) Handles MenuCatalog.ItemCustomized
        ReturnItem.ExtraDesc = Comment
        ItemsList.Mode = UI.ControlMode.Edit
        ItemsList.CaseItemsBindingSource.DataSource = Nothing
        ItemsList.CaseItemsBindingSource.DataSource = TempCS
        ItemsList.CaseItemsBindingSource.ResetBindings(False)
    End Sub
    ''' <summary>
    ''' Adds the clicked catalog item to the pending lines in TempCS, attaches default sub-items,
    ''' opens the modifier customizer when forced, and then shows TempCS in the items list in Edit
    ''' mode.
    ''' </summary>
    Private Sub MenuBLK_LineItem_Clicked(ByVal sender As Object, ByVal qty As Integer, ByVal ItemID As Integer) Handles MenuCatalog.LineItem_Clicked
        If ItemsList.Mode <> UI.ControlMode.Edit Or TempCS Is Nothing Then
            TempCS = New CaseItemCollection(CurrentJob)
        ElseIf ItemsList.Mode = UI.ControlMode.Edit Then
            'ok add it
        End If
        ' While the customizer is showing, a catalog click adds nothing.
        If MenuCatalog.Customizer.Visible Then

        Else

            ' The line is added with the clicked quantity and the order's price list.
            Dim cit = TempCS.Add(ItemID, 0, qty, False, CurrentJob.PriceListID)
            '----------------------------------------------------------
            Dim AllItems = CacheStorage.GetItem(Of CategoriesCollection)(CacheItemStatusType.Categories)
            Dim LItem = AllItems.GetItemByID(ItemID)
            If LItem IsNot Nothing Then
                cit.GuestNumber = JHeader1.CurrentGuestNumber
                Dim allAvItems = LItem.Children
                ' Each child group with sub-items and a positive DefaultSubItemID adds that
                ' default as a child line with quantity 1; a group whose default is 0 adds
                ' nothing.
                For Each AvailableItem In allAvItems
                    If AvailableItem.SItems.Count > 0 AndAlso AvailableItem.DefaultSubItemID > 0 Then cit.Children.Add(AvailableItem.ID, AvailableItem.DefaultSubItemID, 1, True, 0)
                Next
                '----------------------------------------------------------
                Dim udf = LItem.Attributes("ForceModifiers")
                'check if there is a UDF that intiate the modifiers customizer
                This.MenusSelector.Customizer.Parent = Me.ParentForm
                This.MenusSelector.Customizer.Dock = DockStyle.Fill
                ' A ForceModifiers attribute that converts to True opens the customizer on the new
                ' line straight away.
                If udf IsNot Nothing AndAlso CBool(udf.Value) Then MenusSelector.Customize(cit)

                ' Balance display is off only while the list is rebound and is turned back on
                ' afterwards.
                ItemsList.TbItemsBtns.CanShowBalance = False
                ItemsList.Mode = UI.ControlMode.Edit
                ' The list is emptied first: Mono's grid shows a new list at the touched row of the
                ' old one ('out of range').
                ItemsList.CaseItemsBindingSource.DataSource = Nothing
                ItemsList.CaseItemsBindingSource.DataSource = TempCS
                ItemsList.CaseItemsBindingSource.ResetBindings(False)
                ItemsList.TbItemsBtns.CanShowBalance = True
                '----------------------------------------------------------
            End If
        End If
    End Sub

    Private m_Mode As UI.ControlMode
    Public Property Mode() As Dramelio.POS.UI.ControlMode Implements ITableHolder.Mode
        Get
            Return m_Mode
        End Get

        Set(ByVal value As Dramelio.POS.UI.ControlMode)
            ' Side effects run only when the mode actually changes.
            If m_Mode = value Then Exit Property
            m_Mode = value
            Dim CanSaveItems = False
            ' Browse hides the customizer and shows New. Edit shows and enables Void and hides
            ' Settle, Settle New, Print and New. Any other mode leaves CanSaveItems False, so only
            ' New is hidden. Browse does not show the settle and print buttons again.
            Select Case m_Mode

                Case UI.ControlMode.Browse
                    CanSaveItems = True
                    Me.MenusSelector.Customizer.Visible = False
                Case UI.ControlMode.Edit
                    CanSaveItems = False
                    Navigator.btnVoid.Visible = True
                    Navigator.btnVoid.Enabled = True
                    Navigator.btnSettleNew.Visible = CanSaveItems
                    Navigator.btnSettle.Visible = CanSaveItems
                    Navigator.btnPrint.Visible = CanSaveItems


            End Select
            JHeader1.Mode = value 'hide the from number
            Navigator.btnNew.Visible = (CanSaveItems)

        End Set
    End Property
    ''' <summary>
    ''' The catalog control serves as the menus selector, so MenusSelector.Customizer is the
    ''' catalog's customizer.
    ''' </summary>
    Public Overrides ReadOnly Property MenusSelector() As POSTabSelectorScroller
        Get
            Return MenuCatalog
        End Get
    End Property
    Public ReadOnly Property NavigatorBar() As ITableNavigator Implements ITableHolder.NavigatorBar
        Get
            Return Navigator
        End Get
    End Property
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ItemsBLK() As ITableItems Implements ITableHolder.ItemsBLK
        Get
            Return ItemsList
        End Get
    End Property
    ''' <summary>
    ''' Returns this holder typed as ITableHolder, giving access to interface members such as TempCS
    ''' and ItemsBLK.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property This() As ITableHolder
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Each read also turns on the keypad Enter key and the void button before returning the sign
    ''' slip block.
    ''' </summary>
    ReadOnly Property WaitSignBlock() As CCSignSlipBlock Implements ITableHolder.WaitSignBlock
        Get
            CcSignSlipBLK2.KPSign.ShowEnter = True
            CcSignSlipBLK2.btnVoid.Visible = True
            Return CcSignSlipBLK2

        End Get
    End Property
    ''' <summary>
    ''' Saves the current order and, when asked, sends the pending lines afterwards. If a save is
    ''' already running, it rolls back the order's item changes, refreshes the list and hides the
    ''' parent form instead.
    ''' </summary>
    Sub UpdateCase(ByVal SendItems As Boolean) Implements ITableHolder.UpdateCase
        If m_isbusy Then
            GAMsgBox.ShowMsgbox("System is busy ", MsgBoxStyle.Critical, 5)
            CurrentJob.Items.RollBack()
            ItemsBLK.RefreshItems()
            Me.ParentForm.Hide()

        Else
            Try
                m_isbusy = True
                If SendItems Then
                    ' The flag is cleared only after sending succeeds. If Save or sending throws,
                    ' it stays set, and the next successful UpdateCase sends pending lines even
                    ' when SendItems is False.
                    m_PreformSndingAfterSaving = True
                End If
                CurrentJob.Save()
                If m_PreformSndingAfterSaving Then
                    SendTempItems(True, False)
                    m_PreformSndingAfterSaving = False
                End If

            Catch ex As Exception
                ' After a failure, the order is reloaded from the data source by its ID and re-set
                ' with the current table name.
                GAMsgBox.ShowMsgbox(ex)
                'should reload the current case
                SetJobBlk(POSOrderDataSource.Load(CurrentJob.ID, Nothing), Me.TableName)

            Finally
                ' Cleared in Finally so that an exception cannot leave the holder busy.
                m_isbusy = False
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Set only while UpdateCase is saving; IsBusy exposes it.
    ''' </summary>
    Private m_isbusy As Boolean = False
    Public ReadOnly Property IsBusy() As Boolean Implements ITableHolder.IsBusy
        Get
            Return m_isbusy
        End Get
    End Property
    Dim m_PreformSndingAfterSaving As Boolean = False


    Private Sub ResetTimer()


    End Sub
    Private Sub ItemsList_ModeChanged(ByVal sender As Object, ByVal NewMode As UI.ControlMode) Handles ItemsList.ModeChanged
        ResetTimer()
        ' The holder's Mode follows the items list, so the navigator buttons track the list's
        ' mode.
        Mode = NewMode
    End Sub

    ''' <summary>
    ''' Dispatches item-list actions. Void adds the pending lines with (True, False), Save sends and
    ''' then adds them, Print adds them with (True, True), and Fire fires the given item.
    ''' </summary>
    Private Sub ItemsPnl_ActionHappened(ByVal sender As Object, ByVal Action As Dramelio.ActionType, ByVal SpecificItem As Dramelio.Order.OrderItems.CaseItem, ByVal suspendClosing As Boolean) _
   Handles ItemsList.ActionHappened
        Try
            Select Case Action
                Case ActionType.Void
                    AddTempItems(True, False)


                    ' Finally replaces this collection right away, because Void is not Fire.
                    This.TempCS = New CaseItemCollection(Nothing)
                Case ActionType.DatasourceChanged
                    ItemsList.CaseItemsBindingSource.DataSource = CurrentJob.Items
                    ItemsList.CaseItemsBindingSource.ResetBindings(False)


                Case ActionType.Save
                    SendTempItems(False, suspendClosing)
                    AddTempItems(True, False)

                Case ActionType.Print
                    AddTempItems(True, True)


                Case ActionType.Fire
                    FireItems(SpecificItem)
            End Select
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Except for Fire, every action, even a failed one, ends with a fresh pending
            ' collection for the current order and the list back in Browse; Fire keeps the pending
            ' lines and the list mode.
            If Action <> ActionType.Fire Then
                This.TempCS = New CaseItemCollection(CurrentJob)
                ItemsList.Mode = UI.ControlMode.Browse
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Opens the table layout in selection mode, with each selection passed to MergeTable. After
    ''' ShowInForm returns, the layout is disposed, totals are refreshed and the tables are told to
    ''' reload.
    ''' </summary>
    Private Sub MergeTSP_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetTimer()
        Dim aTablelayout As New TableLayout()
        aTablelayout.Mode = LayoutMode.Selection
        AddHandler aTablelayout.SelectionChanged, AddressOf MergeTable
        aTablelayout.ShowInForm()
        aTablelayout.Dispose()
        ItemsList.RefreshTotals()
        RaiseReloadTables(sender, e)
    End Sub
    Private Sub SplitTSP_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetTimer()
        Split()
    End Sub

    Private Sub MenuList_DuplicateItem_Clicked(ByVal sender As Object) Handles MenuCatalog.DuplicateItem_Clicked
        ResetTimer()
        ItemsBLK.DuplicateSelected()
    End Sub
    Private Sub MenuList_AddSpecialItem_Clicked(ByVal sender As Object) Handles MenuCatalog.AddSpecialItem_Clicked
        Try
            ResetTimer()
            ItemsBLK.AddOpenItem()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try


    End Sub
    ''' <summary>
    ''' Same flow as merging, but each selection goes to ChangeCurrentTableID, and both the list
    ''' info and the totals are refreshed.
    ''' </summary>
    Private Sub MoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetTimer()
        Dim aTablelayout As New TableLayout()
        aTablelayout.Mode = LayoutMode.Selection
        AddHandler aTablelayout.SelectionChanged, AddressOf ChangeCurrentTableID
        aTablelayout.ShowInForm()
        aTablelayout.Dispose()
        ItemsList.RefreshInfo()
        RefreshTotals()
        RaiseReloadTables(sender, e)
    End Sub


    Private Sub CardReader1_CardSwiped(ByVal source As String, ByVal e As Dramelio.Controls.CardReaderEventArgs) Handles CardReader1.CardSwiped
        ' A swipe on the payment screen is its own reader's, which may have closed the check already.
        If MultiPMTControl.Visible OrElse CurrentJob.Status <> CaseStatus.Opened Then Return
        Try
            ' The control is disabled during processing, and DoEvents lets the wait text paint;
            ' Finally re-enables it and clears CC whether or not payment went through.
            Enabled = False
            lblError.Text = "Processing Please Wait "
            Dim cards As String() = source.Split(";"c)
            Application.DoEvents()
            CC = New CreditCard
            cc.CCno = e.CreditCardNumber
            cc.ExpDate = e.ExpirationDate
            ' A swipe without an expiry date asks for one. If the prompt is cancelled, ExpDate
            ' stays the default date.
            If cc.ExpDate = Nothing Then cc.ExpDate = PromptExpirationDate()
            cc.Type = e.CreditCardType
            cc.CardBillingInfo.FirstName = e.FirstName
            cc.CardBillingInfo.MiddleName = e.MiddleName
            cc.CardBillingInfo.LastName = e.LastName
            cc.CardBillingInfo.Notes = e.Notes
            cc.CardBillingInfo.Nationality = e.Nationality


            Dim confirmText As String = Nothing
            If cc IsNot Nothing Then
                ' The confirmation shows the name, number, type and expiry, then the net total.
                ' Yes pays the full net total as a credit payment through KP_EnterClicked.
                confirmText = cc.CardBillingInfo.FullName & vbNewLine & cc.CCno & " " & cc.Type.ToString() & " " & cc.ExpDate.ToShortDateString()

            End If

            confirmText &= vbNewLine & "Amount "
            confirmText &= CurrentJob.NetTotal
            If GAMsgBox.ShowMsgbox(confirmText, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                KP_EnterClicked(CurrentJob.NetTotal, 0)

            End If

            lblError.Text = ""

        Catch ex As Exception
            Dim msg As String = "Unable to read the credit card "
            ' Exception details are added to the message only in master debug mode.
            If GAApplicationSettings.IsMasterDebug Then msg &= ex.Message
            lblError.Text = msg

        Finally
            Enabled = True
            cc = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Bills the order and records a payment of Value as credit. The card path passes the net
    ''' total, so credit equals NetTotal, and payment goes ahead only if cash plus credit reaches
    ''' the calculator's GTotal.
    ''' </summary>
    Private Sub KP_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer)
        Try


            payItem = New PaymentCalculator(CurrentJob.NetTotal, CType(Value, PaymentOptionType), True)
            Dim previousValue = CurrentJob.NetTotal
            payItem.CreditPayment = Value
            If (payItem.CashPayment + payItem.CreditPayment) < payItem.GTotal Then
                GAMsgBox.ShowMsgbox("Not enough funds to pay the bill", MsgBoxStyle.Critical)
                Return
            End If
            ' If billing returns Nothing, the order is closed and the screen hidden without saving
            ' a payment.
            If CurrentJob.BillCase() Is Nothing Then
                'Tis shouldnt happen but we cant cover reality so we will try to solve that 
                CurrentJob.SetStatus(CaseStatus.Closed, "", Nothing)
                Me.ParentForm.Hide()
                Return

            End If


            ' The payment is saved against the first invoice, which BillCase has just produced.
            payItem.Save(CurrentJob.ID, CurrentJob.Invoices(0).ID, CurrentJob, CC, ePTransactionType.Sale)

            ' With a card, a receipt is printed and the order is settled; without one, the order
            ' is only closed.
            If CC IsNot Nothing Then

                POSPrinter.PrintCCReciept(CC, thisMachineSettings.RecieptStation, payItem.CreditPayment, CurrentJob, CurrentJob.Invoices(0).ID, Nothing)

            End If
            If CC IsNot Nothing Then
                CurrentJob.SetStatus(CaseStatus.Settled, "", Nothing)
            Else
                CurrentJob.SetStatus(CaseStatus.Closed, "", Nothing)
            End If
            ' The screen goes back to the tables with OK before the drawer opens and the change
            ' screen appears.
            Me.ParentForm.DialogResult = DialogResult.OK
            GoBack()


            ' The drawer opens for any cash or credit payment, but the change screen appears only
            ' when cash was paid, and it is built from the cash amount.
            If payItem.CashPayment > 0 Or payItem.CreditPayment > 0 Then
                thisMachineSettings.RecieptStation.OpenDrawer()
                If payItem.CashPayment > 0 Then

                    Dim change As New PaymentCompleteBlk(payItem.CashPayment)
                    change.ShowInform()

                End If

            End If
        Catch ex As Exception
            ' Payment errors show on the status label instead of a message box.
            lblError.Text = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' Status label used by the swipe and payment paths.
    ''' </summary>
    Private WithEvents lblError As New Label
    ''' <summary>
    ''' Holds the swiped card only during CardReader1_CardSwiped; KP_EnterClicked chooses settle or
    ''' close by whether it is set.
    ''' </summary>
    Private CC As CreditCard
    Private payItem As PaymentCalculator
    Private CreationTime As DateTime
    Private Sub JHeader1_GuestNumberChanged(ByVal NewValue As Integer) Handles JHeader1.GuestNumberChanged
        ' A guest number change goes to the selected line only while editing.
        If Mode = UI.ControlMode.Edit Then
            This.ItemsBLK.SelectedItem.GuestNumber = NewValue
            This.ItemsBLK.ResetBindings()
        End If

    End Sub

    ''' <summary>
    ''' Created on first use and then reused; MultiPMTControl, unlike this one, is rebuilt once
    ''' disposed.
    ''' </summary>
    Private m_DiscountControl As JobDiscountBlk
    Public ReadOnly Property DiscountControl() As JobDiscountBlk Implements ITableHolder.DiscountControl
        Get
            If m_DiscountControl Is Nothing Then
                m_DiscountControl = New JobDiscountBlk(Me)
            End If
            Return m_DiscountControl
        End Get
    End Property
    Public ReadOnly Property Header() As JHeader Implements ITableHolder.Header
        Get
            Return JHeader1

        End Get
    End Property

    Private m_MultiPMTControl As MultiPaymentsBlock
    Public ReadOnly Property MultiPMTControl() As MultiPaymentsBlock Implements ITableHolder.MultiPMTControl
        Get
            If m_MultiPMTControl Is Nothing OrElse m_MultiPMTControl.IsDisposed Then m_MultiPMTControl = New MultiPaymentsBlock(Me)
            Return m_MultiPMTControl
        End Get
    End Property
    Private Sub CcSignSlipBLK2_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CcSignSlipBLK2.VisibleChanged
        ' The sign slip is brought above the other panels each time it becomes visible.
        If CcSignSlipBLK2.Visible Then CcSignSlipBLK2.BringToFront()
    End Sub


    ''' <summary>
    ''' Builds the first day of the chosen month from the year and month boxes' selected text, for
    ''' example month "7" gives day 1 of month 7. If the entry is cancelled, it returns Nothing,
    ''' which is the default Date.
    ''' </summary>
    Private Function PromptExpirationDate() As Date
        Dim dblk As New CreditCardDataEntry
        If dblk.ShowControlInForm() = DialogResult.OK Then
            Dim currentYr = CInt(dblk.cboYear.SelectedText)
            Dim mo = CInt(dblk.cboMonth.SelectedText)
            Return New DateTime(currentYr, mo, 1)
        End If
        Return Nothing
    End Function

    Private Sub CardReader1_NeedData(ByVal sender As Object, ByVal e As Dramelio.Controls.CardReaderDataNeededEventArgs) Handles CardReader1.NeedData
        ' When the payment control is showing, the reader's request is left to it. If the entry is
        ' cancelled, e is left unchanged.
        If MultiPMTControl.Visible Then Return
        Dim dblk As New CreditCardDataEntry
        If dblk.ShowControlInForm() = DialogResult.OK Then
            Dim currentYr = CInt(dblk.cboYear.SelectedText)
            Dim mo = CInt(dblk.cboMonth.SelectedText)
            e.ExpirationDate = New DateTime(currentYr, mo, 1)

        End If
    End Sub
End Class
