' Holds one open order at a point-of-sale table screen and implements ITableHolder: it loads the
' order, checks whether the logged-in employee may view or change it, and handles item entry,
' firing to stations, voids, splits, merges, expenses and settlement. Pending items sit in TempCS
' until AddTempItems moves them into CurrentJob or SendTempItems sends them to stations. Assigning
' CurrentJob runs the view check, shows or hides the card-signature wait screen, runs the change
' check and then raises TableChanged, whose handler here resets the mode. Sub-controls are reached
' through [this], the instance typed as ITableHolder, so a derived class that re-implements those
' interface members supplies them. Actions that alter the order return early unless the last
' change check passed, and most of them end with UpdateCase, a refresh, or GoBack to the home
' screen.
Partial Public Class BaseTableLayout
    Implements ITableHolder

    Private m_mylbl As System.Windows.Forms.Label
    ''' <summary>
    ''' Creates the label on first read, parented to this control at x = 200 with auto-size. Every
    ''' read brings it to the front, so it stays above any sibling control added later.
    ''' </summary>
    Private ReadOnly Property mylbl() As System.Windows.Forms.Label
        Get

            If m_mylbl Is Nothing Then
                m_mylbl = New Label
                m_mylbl.Parent = Me
                m_mylbl.Left = 200
                m_mylbl.AutoSize = True
            End If
            m_mylbl.BringToFront()
            Return m_mylbl
        End Get
    End Property

    Public Event ReloadTables(ByVal Sender As Object, ByVal e As EventArgs) Implements ITableHolder.ReloadTables
    ''' <summary>
    ''' Raised at the end of the CurrentJob setter with the new order, which can be Nothing.
    ''' BaseTableLayout_TableChanged below handles it.
    ''' </summary>
    Public Event TableChanged(ByVal sender As Object, ByVal eJob As Dramelio.POS.Tables.POSOrder) Implements ITableHolder.TableChanged

    ''' <summary>
    ''' Items entered but not yet in CurrentJob. It is replaced with a new empty collection after a
    ''' send with clear, in FireItems, and in Duplicate when the list is not in add mode.
    ''' </summary>
    Private m_tempCS As Dramelio.Order.OrderItems.CaseItemCollection

    ''' <summary>
    ''' Adds each pending item to CurrentJob.Items, then puts a clone with ID 0 and the original
    ''' quantity back in its TempCS slot. The objects that were added now belong to the order, and
    ''' TempCS keeps matching unsaved copies. The clear argument is not read. With IsOnHold, each
    ''' item is marked Hold before it is added.
    ''' </summary>
    Public Sub AddTempItems(ByVal clear As Boolean, ByVal IsOnHold As Boolean)

        For i As Integer = 0 To TempCS.Count - 1
            Dim curItem As Dramelio.Order.OrderItems.CaseItem = TempCS(i)
            Dim RetCase As Dramelio.Order.OrderItems.CaseItem
            ' Quantity is captured before the add, so the clone gets the pre-add quantity whatever
            ' Add does to the original.
            Dim tmpQty As Integer = TempCS(i).Qty
            Dim tmpCategoryID As Integer = TempCS(i).CategoryID
            If IsOnHold Then
                TempCS(i).Status = Dramelio.Common.ObjectStatus.Hold
            End If
            ' Station.IsDefaultItem picks the second argument to Items.Add: False for default
            ' items, True for all others.
            If Dramelio.Catalog.Station.IsDefaultItem(TempCS(i).LineItemID) Then
                RetCase = CurrentJob.Items.Add(TempCS(i), False)
            Else
                RetCase = CurrentJob.Items.Add(TempCS(i), True)
            End If

            ' Replacing by index while looping by index works here because the loop bound is fixed
            ' when the loop starts and the count does not change.
            TempCS(i) = TempCS(i).Clone

            ' Zeroing the ID stops the copy left in TempCS from carrying the ID of the item now
            ' held by the order.
            TempCS(i).ID = 0
            TempCS.Item(i).Qty = tmpQty

            TempCS(i).LineItemID = TempCS(i).LineItemID
            If TempCS(i).Status = Dramelio.Common.ObjectStatus.Hold Then
            End If
        Next
        ' Saves once after all items are added, without sending (UpdateCase(False)), then
        ' refreshes the list and the totals.
        [this].UpdateCase(False)
        [this].ItemsBLK.RefreshItems()
        [this].RefreshTotals()
    End Sub

    ''' <summary>
    ''' Moves the current order to another table: sets TableID, saves, takes the new name from
    ''' CurrentJob.Table, refreshes the header and returns home. Setting TableName also raises
    ''' RefrehTableName.
    ''' </summary>
    Public Sub ChangeCurrentTableID(ByVal newTableID As Integer) Implements ITableHolder.ChangeCurrentTableID
        CurrentJob.TableID = newTableID
        [this].UpdateCase(False)
        [this].TableName = [this].CurrentJob.Table.Name
        [this].Header.RefreshInfo()
        Me.GoBack()
    End Sub
    <System.ComponentModel.Browsable(False)> _
    Public Property TempCS() As Dramelio.Order.OrderItems.CaseItemCollection Implements ITableHolder.TempCS
        Get
            Return m_tempCS
        End Get
        Set(ByVal value As Dramelio.Order.OrderItems.CaseItemCollection)
            m_tempCS = value
        End Set
    End Property
#Region "ITABLEHOLDER"
    <System.ComponentModel.Browsable(False)> _
    Public Overridable ReadOnly Property MenusSelector() As Dramelio.POS.Controls.POSTabSelectorScroller Implements ITableHolder.MenusSelector
        Get

        End Get
    End Property
    Public ReadOnly Property ItemsBLK() As ITableItems Implements ITableHolder.ItemsBLK
        Get

        End Get
    End Property
    Public Property Mode() As Dramelio.POS.UI.ControlMode Implements ITableHolder.Mode
        Get

        End Get
        Set(ByVal value As Dramelio.POS.UI.ControlMode)

        End Set
    End Property
    Public Sub UpdateCase(ByVal SendItems As Boolean) Implements ITableHolder.UpdateCase
    End Sub
    Public ReadOnly Property NavigatorBar() As ITableNavigator Implements ITableHolder.NavigatorBar
        Get

        End Get
    End Property

    ''' <summary>
    ''' Result of the last CheckEmpCanChangeOtherChecks. Split, Settle, SettleMulti, MergeTable,
    ''' ChangeExpense and Void return early when it is False. It starts False, so these actions do
    ''' nothing until a job has been assigned.
    ''' </summary>
    Dim m_IsEmployeeCanChangeOtherChecks As Boolean
    ''' <summary>
    ''' Employee ID from the previous change check. When the current user differs from it, the
    ''' user-dependent buttons are rebuilt.
    ''' </summary>
    Private m_prevUserID As Integer
    ''' <summary>
    ''' Allows viewing when the user holds ViewEmployeeOrder on CaseEmployee. Without that right, it
    ''' still allows viewing when there is no job, when the user created the job, or when the user
    ''' is listed in its Employees. Otherwise it throws. Example: user 7 without the right opens a
    ''' job created by user 3 with employees 3 and 5, so the check throws.
    ''' </summary>
    Private Sub CheckEmpCanViewOtherChecks()
        ' The flag is cleared first so that it is False whenever the method throws. The CurrentJob
        ' setter's catch reads it to decide on rollback.
        m_IsEmployeeCanViewOtherChecks = False
        If Not Dramelio.Common.Services.CurrentUser.IsAuthorized(Dramelio.ActionType.ViewEmployeeOrder, GetType(Dramelio.Order.CaseEmployee).Name) Then
            ' A Nothing job counts as allowed, so clearing the order never fails this check.
            If mJob IsNot Nothing AndAlso mJob.CreatorID <> Dramelio.Common.Services.CurrentUser.ID Then
                For Each emp As Dramelio.Order.CaseEmployee In mJob.Employees
                    If emp.UserID = Dramelio.Common.Services.CurrentUser.ID Then
                        m_IsEmployeeCanViewOtherChecks = True
                        Exit For
                    End If
                Next
            Else
                m_IsEmployeeCanViewOtherChecks = True
            End If
        Else
            m_IsEmployeeCanViewOtherChecks = True
        End If
        If Not m_IsEmployeeCanViewOtherChecks Then
            Throw New Exception("You are not authorized to view other employees Tickets")
        End If
    End Sub
    ''' <summary>
    ''' Applies the same ownership rule with the ChangeEmployeeOrder right, but never throws. It
    ''' shows or hides MenusSelector, passes the result to the navigator bar and turns voiding off
    ''' when the check fails.
    ''' </summary>
    Private Sub CheckEmpCanChangeOtherChecks()
        m_IsEmployeeCanChangeOtherChecks = False
        Dim emp As Dramelio.Model.Employees.Employee = Dramelio.Common.Services.CurrentUser
        If Not emp.IsAuthorized(Dramelio.ActionType.ChangeEmployeeOrder, GetType(Dramelio.Order.CaseEmployee).Name) Then
            If mJob IsNot Nothing AndAlso mJob.CreatorID <> emp.ID Then
                For Each emp2 As Dramelio.Order.CaseEmployee In mJob.Employees
                    If emp2.UserID = emp.ID Then
                        m_IsEmployeeCanChangeOtherChecks = True
                        Exit For
                    End If
                Next
            Else
                m_IsEmployeeCanChangeOtherChecks = True
            End If
        Else
            m_IsEmployeeCanChangeOtherChecks = True
        End If
        If m_IsEmployeeCanChangeOtherChecks Then
            [this].MenusSelector.Visible = True
        Else
            [this].MenusSelector.Visible = False
        End If
        [this].NavigatorBar.IsEmployeeCanChangeOtherChecks = m_IsEmployeeCanChangeOtherChecks
        ' This method only ever sets IsVoidable to False; it never turns it back on.
        If Not [this].NavigatorBar.IsEmployeeCanChangeOtherChecks Then
            [this].NavigatorBar.IsVoidable = False
        End If

        ' User functions are rebuilt only when the user differs from the previous check. The same
        ' user opening table after table does not rebuild them each time.
        If Not m_prevUserID = emp.ID Then
            RefreshUserFunctions()
            m_prevUserID = Dramelio.Common.Services.CurrentUser.ID
        End If

    End Sub


    ''' <summary>
    ''' Backing field for CurrentJob. The permission checks read this field directly, so they see
    ''' the job being assigned.
    ''' </summary>
    Dim mJob As Dramelio.POS.Tables.POSOrder


    <System.ComponentModel.Browsable(False)> _
    Public Property CurrentJob() As Dramelio.POS.Tables.POSOrder Implements ITableHolder.CurrentJob
        Get
            Return mJob
        End Get
        Set(ByVal value As Dramelio.POS.Tables.POSOrder)
            ' The previous job is kept for rollback. Layout stays suspended for all the steps
            ' below and is resumed in Finally even when a step throws.
            Dim prevJob As Dramelio.POS.Tables.POSOrder = mJob
            Try
                SuspendLayout()
                mJob = value
                ' mJob is already assigned when this check runs. A denied job is replaced by
                ' the previous one before the exception propagates, and Finally still resumes layout.
                CheckEmpCanViewOtherChecks()
                ' A job waiting on a card signature fills the control with the signature block and
                ' disables items, menus and navigator. Any other status, or Nothing, hides the
                ' block and enables them again.
                If Not value Is Nothing AndAlso value.Status = Dramelio.Order.CaseStatus.CreditCardWait Then
                    [this].WaitSignBlock.ParentHolder = Me
                    [this].WaitSignBlock.Dock = DockStyle.Fill
                    [this].WaitSignBlock.Visible = True
                    [this].ItemsBLK.Enabled = False
                    [this].MenusSelector.Enabled = False
                    [this].NavigatorBar.Enabled = False
                Else
                    [this].MenusSelector.Enabled = True
                    [this].ItemsBLK.Enabled = True
                    [this].WaitSignBlock.Visible = False
                    [this].NavigatorBar.Enabled = True
                End If
                ' Runs after the enable step, so it can hide MenusSelector again for a user
                ' without the change right.
                CheckEmpCanChangeOtherChecks()

                ' Reached only when no earlier step threw, so listeners never see a job that the
                ' view check denied.
                RaiseEvent TableChanged(Me, value)
            Catch ex As Exception
                ' Only a failed view check restores the previous job. If the view check passed and
                ' a later step throws, the new job stays assigned while the exception still
                ' propagates.
                If Not m_IsEmployeeCanViewOtherChecks Then
                    mJob = prevJob
                End If
                Throw
            Finally
                ResumeLayout()
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Returns Me typed as ITableHolder. Calls made through it dispatch via the interface, so a
    ''' derived class that re-implements ITableHolder members receives them, as the DiscountControl
    ''' and MultiPMTControl messages require.
    ''' </summary>
    Private ReadOnly Property [this]() As Dramelio.POS.Controls.ITableHolder
        Get
            Return Me
        End Get
    End Property
    ''' <summary>
    ''' Writes m_TableName directly, so RefrehTableName is not raised here. It then assigns
    ''' CurrentJob, which can throw, and only then refreshes the header. If the assignment throws,
    ''' the name has already changed but the header has not.
    ''' </summary>
    Public Sub SetJobBlk(ByVal JobCase As Dramelio.POS.Tables.POSOrder, ByVal TbName As String) Implements ITableHolder.SetJobBlk
        m_TableName = TbName
        CurrentJob = JobCase
        [this].Header.RefreshInfo()
    End Sub

    ''' <summary>
    ''' Loads the order by ID and leaves the table name and header as they were.
    ''' </summary>
    Public Sub SetJobBlk(ByVal JobID As Integer)
        CurrentJob = Dramelio.POS.Tables.POSOrderDataSource.Load(JobID, Nothing)
    End Sub
    ''' <summary>
    ''' Gives other code a way to raise ReloadTables, because a VB event can only be raised inside
    ''' its declaring class.
    ''' </summary>
    Public Sub RaiseReloadTables(ByVal Sender As Object, ByVal e As EventArgs) Implements ITableHolder.RaiseReloadTables
        RaiseEvent ReloadTables(Sender, e)
    End Sub
    Public Sub RefreshTotals() Implements ITableHolder.RefreshTotals
        [this].ItemsBLK.RefreshTotals()
    End Sub

    Public Event RefrehTableName(ByVal sender As ITableHolder, ByVal eJob As Tables.POSOrder) Implements ITableHolder.RefrehTableName
    ''' <summary>
    ''' Builds a comma list of the line item IDs of Active pending items, resolves their stations
    ''' and sends TempCS to them. Example: Active 12, Active 20, Hold 15 gives "12," then "12,20,";
    ''' the Hold item adds nothing, and the trailing comma is trimmed below.
    ''' </summary>
    Public Sub SendTempItems(ByVal clear As Boolean, ByVal SuspendClosing As Boolean) Implements ITableHolder.SendTempItems
        Dim st As New Dramelio.Catalog.Stations
        Dim lineItemIDs As String = ""
        For i As Integer = 0 To TempCS.Count - 1
            If TempCS(i).Status = Dramelio.Common.ObjectStatus.Active Then
                lineItemIDs &= TempCS(i).LineItemID.ToString
                If i < TempCS.Count - 1 Then
                    lineItemIDs &= ","
                End If
            End If
        Next
        ' With no Active items nothing is sent, TempCS is kept even when clear is True, and the
        ' screen closes only if CloseWindowAfterSend is set. SuspendClosing is not consulted on
        ' this path.
        If lineItemIDs = "" Then
            If UI.basePOSPreferences.CloseWindowAfterSend Then
                GoBack()
            End If
            Return
        End If
        If lineItemIDs.EndsWith(",") Then
            lineItemIDs = lineItemIDs.Substring(0, lineItemIDs.Length - 1)
        End If
        st = Dramelio.Catalog.Stations.GetItemsStations(lineItemIDs.Split(",".ToCharArray))

        st.ExtraPrintFields.Add("table", TableName)
        ' Passes the whole TempCS, including entries that are not Active. The stations, however,
        ' were chosen only from the Active items.
        st.SendToStations(TempCS)
        ' The new collection has Nothing as its owner, unlike the one Duplicate creates with
        ' CurrentJob.
        If clear Then
            TempCS = New Dramelio.Order.OrderItems.CaseItemCollection(Nothing)
        End If
        ' SuspendClosing keeps the screen open even when the preference would close it; totals are
        ' refreshed instead.
        If UI.basePOSPreferences.CloseWindowAfterSend AndAlso Not SuspendClosing Then
            GoBack()
        Else
            [this].RefreshTotals()
        End If
    End Sub

    ''' <summary>
    ''' Opens a JobsHandler with the current job as Job1 and a new empty order as Job2. It raises
    ''' ReloadTables after the dialog whatever the dialog returned. An error is shown in a message
    ''' box and skips the reload.
    ''' </summary>
    Public Sub Split() Implements ITableHolder.Split
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Try
            Dim fSpliter As New JobsHandler
            fSpliter.Job1 = CurrentJob
            fSpliter.Job2 = New Dramelio.POS.Tables.POSOrder()
            fSpliter.ShowInForm()

            RaiseReloadTables(Me, New EventArgs)
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the embedded payment control saves. It goes home unless a new table follows, and
    ''' prints the check when the net total is positive and PrintAfterSettlement is on. cancel is
    ''' left unchanged, so the close goes ahead.
    ''' </summary>
    Private Sub MultiPMT_SaveClose(ByVal sender As Object, ByRef cancel As Boolean)
        Try
            Dim id As Integer = CurrentJob.TableID
            If Not [this].MultiPMTControl.CreateNew Then
                Me.GoBack()
            End If
            Dim st As Dramelio.Catalog.Station = Dramelio.Common.thisMachineSettings.RecieptStation
            If CurrentJob.NetTotal > 0 AndAlso UI.basePOSPreferences.PrintAfterSettlement Then
                POSPrinter.PrintCheck(CurrentJob, Nothing)
                If UI.basePOSPreferences.PrintCopy Then
                    Dim o As New Dictionary(Of String, Object)
                    ' The copy is the same check printed a second time with one extra entry passed
                    ' to PrintCheck; the first print passes Nothing.
                    o.Add(":::::::::::", " Customer Copy ::::::::::")
                    POSPrinter.PrintCheck(CurrentJob, o)
                End If
            End If


            ' CreateNew was stored on the control by ArrangeMultiPMT, so this reads the choice
            ' made when settlement was opened.
            If [this].MultiPMTControl.CreateNew Then
                [this].NavigatorBar.NewTable(Me, New EventArgs)
            End If
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Fills this control with the payment control, adding it to Controls only once. It then calls
    ''' PreShowing, shows it on top and enables the card reader with the gift-card preference.
    ''' CreateNew is stored first so that MultiPMT_SaveClose can read it later.
    ''' </summary>
    Private Sub ArrangeMultiPMT(ByVal CreateNew As Boolean)
        [this].MultiPMTControl.Dock = DockStyle.Fill

        [this].MultiPMTControl.CreateNew = CreateNew
        ' Removing before adding keeps a single handler, however often settlement is opened.
        RemoveHandler [this].MultiPMTControl.SaveClose, AddressOf MultiPMT_SaveClose
        AddHandler [this].MultiPMTControl.SaveClose, AddressOf MultiPMT_SaveClose
        If Not Me.Controls.Contains([this].MultiPMTControl) Then
            Me.Controls.Add([this].MultiPMTControl)
        End If
        [this].MultiPMTControl.PreShowing()

        [this].MultiPMTControl.Visible = True
        [this].MultiPMTControl.BringToFront()
        [this].MultiPMTControl.CardReader.Enabled = True
        [this].MultiPMTControl.CardReader.AcceptGiftCreditCard = UI.basePOSPreferences.AcceptGiftCreditCard
    End Sub
    ''' <summary>
    ''' Set to True in the constructor. It chooses between the embedded payment control in
    ''' SettleMulti and GoBack and the dialog. The DefaultValue attribute affects only the designer.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Private Property UseMultiPMTControl() As Boolean Implements ITableHolder.UseMultiPMTControl
    ''' <summary>
    ''' Resets the payment control and opens its payment list. Cash and CreditCard switch to the
    ''' keypad with that pay type; GiftCard stays on the list here, unlike in Settle. In embedded
    ''' mode the method returns at once and MultiPMT_SaveClose finishes the work. Otherwise it
    ''' follows the same dialog path as Settle.
    ''' </summary>
    Public Sub SettleMulti(ByVal CreateNew As Boolean, ByVal PayType As Payments.PaymentOptionType) Implements ITableHolder.SettleMulti
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Try
            [this].MultiPMTControl.ReInit()
            [this].MultiPMTControl.PnlPagesControl1.SelectedPanel = [this].MultiPMTControl.PaymentListPanel1
            If PayType = Dramelio.Payments.PaymentOptionType.Cash Or PayType = Dramelio.Payments.PaymentOptionType.CreditCard Then
                [this].MultiPMTControl.PayType = PayType
                If Not [this].MultiPMTControl.PnlPagesControl1.SelectedPanel Is [this].MultiPMTControl.TblLytKeyPad Then
                    [this].MultiPMTControl.PnlPagesControl1.SelectedPanel = [this].MultiPMTControl.TblLytKeyPad
                End If
            End If
            [this].MultiPMTControl.kp.Focus()
            If UseMultiPMTControl Then
                ArrangeMultiPMT(CreateNew)

            ElseIf [this].MultiPMTControl.ShowInForm(Me) = MsgBoxResult.Ok Then
                Dim id As Integer = CurrentJob.TableID
                If Not CreateNew Then
                    Me.GoBack()
                End If
                Dim st As Dramelio.Catalog.Station = Dramelio.Common.thisMachineSettings.RecieptStation
                If CurrentJob.NetTotal > 0 AndAlso UI.basePOSPreferences.PrintAfterSettlement Then
                    POSPrinter.PrintCheck(CurrentJob, Nothing)
                    If UI.basePOSPreferences.PrintCopy Then
                        Dim o As New Dictionary(Of String, Object)
                        o.Add(":::::::::::", " Customer Copy ::::::::::")
                        POSPrinter.PrintCheck(CurrentJob, o)
                    End If
                End If


                If CreateNew Then
                    NavigatorBar.NewTable(Me, New EventArgs)
                End If
            End If
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Always uses the modal dialog, whatever UseMultiPMTControl says. Cash, CreditCard and
    ''' GiftCard go straight to the keypad; other types keep the panel that ReInit leaves. A result
    ''' other than OK does nothing more.
    ''' </summary>
    Public Sub Settle(ByVal CreateNew As Boolean, ByVal PayType As Dramelio.Payments.PaymentOptionType) Implements ITableHolder.Settle
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Try
            [this].MultiPMTControl.ReInit()
            If PayType = Dramelio.Payments.PaymentOptionType.Cash Or PayType = Dramelio.Payments.PaymentOptionType.CreditCard Or PayType = Dramelio.Payments.PaymentOptionType.GiftCard Then
                [this].MultiPMTControl.PayType = PayType
                [this].MultiPMTControl.PnlPagesControl1.SelectedPanel = [this].MultiPMTControl.TblLytKeyPad
                [this].MultiPMTControl.kp.Focus()
            End If
            If [this].MultiPMTControl.ShowInForm(Me) = MsgBoxResult.Ok Then
                Dim id As Integer = CurrentJob.TableID
                ' Going home comes before printing; CurrentJob still refers to the settled order,
                ' so the print uses it.
                If Not CreateNew Then
                    Me.GoBack()
                End If
                Dim st As Dramelio.Catalog.Station = Dramelio.Common.thisMachineSettings.RecieptStation
                If CurrentJob.NetTotal > 0 AndAlso UI.basePOSPreferences.PrintAfterSettlement Then
                    POSPrinter.PrintCheck(CurrentJob, Nothing)
                    If UI.basePOSPreferences.PrintCopy Then
                        Dim o As New Dictionary(Of String, Object)
                        o.Add(":::::::::::", " Customer Copy ::::::::::")
                        POSPrinter.PrintCheck(CurrentJob, o)

                    End If
                End If


                If CreateNew Then
                    NavigatorBar.NewTable(Me, New EventArgs)
                End If
            End If
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Merges another open check on the given table into the current one. No open checks throws,
    ''' and this method does not catch it. One check is merged directly. Several open a selection
    ''' dialog with its New button hidden; example: three checks where the user picks the third
    ''' merge Tables(2). Cancelling the dialog changes nothing.
    ''' </summary>
    Public Sub MergeTable(ByVal NewTableID As Integer) Implements ITableHolder.MergeTable
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Dim tb As New Dramelio.POS.Tables.Table(NewTableID)
        Dim Tables As Dramelio.POS.Tables.POSOrders = Dramelio.POS.Tables.Table.GetCurrentJobs(tb.TableID)
        If Tables.Count = 0 Then
            Throw New Dramelio.Exceptions.TORVARAExecption("There is no Open checks on this Table")
        End If
        Dim second As Dramelio.POS.Tables.POSOrder = Tables(0)
        If Tables.Count > 1 Then
            Dim fjHandler As New frmSelectCase
            fjHandler.Tables = Tables
            fjHandler.btnNew.Visible = False
            fjHandler.IsSelectionMode = True
            If fjHandler.ShowDialog() = MsgBoxResult.Ok Then
                second = Tables(fjHandler.SelectedIndex)
            Else
                Exit Sub
            End If
        End If
        ' Tables are reloaded and the screen returns home only after a merge.
        JobsHandler.MergeCases(CurrentJob, second)
        RaiseReloadTables(Me, New EventArgs)
        Me.GoBack()
    End Sub

    ''' <summary>
    ''' Host form created by ValidateMyForm. Its events are wired to the handlers near the end of
    ''' the class.
    ''' </summary>
    Public WithEvents myForm As UI.Forms.frmMasterChild
    Private WithEvents myForm2 As UI.Forms.frmMaster

    ''' <summary>
    ''' Creates a new host child form when none exists or the old one is disposed, and puts this
    ''' control inside it. The form is then attached to the global MDI parent when it differs from
    ''' that parent.
    ''' </summary>
    Public Sub ValidateMyForm() Implements ITableHolder.ValidateMyForm
        If myForm Is Nothing OrElse myForm.IsDisposed Then
            myForm = New UI.Forms.frmMasterChild
            myForm.Name = "frmTableHolder"
            myForm.Controls.Add(Me)
        End If
        If myForm.MdiParent Is UI.Forms.POSForms.m_GlobalMDIParent = False Then
            myForm.MdiParent = UI.Forms.POSForms.m_GlobalMDIParent
        End If
    End Sub
    Private Sub myformsizechange(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Dim chked As Boolean
    Public xStart As DateTime
    Public xEnd As DateTime
    ''' <summary>
    ''' Table button passed to ShowInForm. GoBack uses it to resume background processing on its
    ''' layout and to raise its after-click event.
    ''' </summary>
    Dim tblBtn As Dramelio.POS.Controls.TableButton
    ''' <summary>
    ''' Makes sure a host form exists and records the button. Without a global MDI parent it shows a
    ''' modal dialog and returns its result, or shows modelessly. With an MDI parent it always shows
    ''' modelessly. Modeless paths and errors return DialogResult.None; Dispose is not read.
    ''' </summary>
    Public Function ShowInForm(Optional ByVal modal As Boolean = True, Optional ByVal Dispose As Boolean = True, Optional ByVal tblBtn As Dramelio.POS.Controls.TableButton = Nothing) As System.Windows.Forms.DialogResult Implements ITableHolder.ShowInForm

        ' An existing form keeps its current MDI parent, because ValidateMyForm is called only
        ' when the form is missing or disposed.
        If myForm Is Nothing OrElse myForm.IsDisposed Then
            ValidateMyForm()
        End If
        Try
            ' Omitting the button stores Nothing, which drops any earlier button.
            Me.tblBtn = tblBtn
            If UI.Forms.POSForms.m_GlobalMDIParent Is Nothing Then
                If modal Then
                    Return myForm.ShowDialog()
                Else
                    myForm.Show()
                End If
            Else
                myForm.Show()
                [this].MenusSelector.ExtraModePanel.SendToBack()
            End If
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try

    End Function
    Private m_TextKeyEntry As Dramelio.POS.UI.Forms.TextKeyboardEntry
    ''' <summary>
    ''' Created on first read as a hidden guest-name keyboard inside MenusSelector.ExtraModePanel,
    ''' sent to the back, with its Enter, Escape, toggle, caps and shift keys hidden. The first read
    ''' needs MenusSelector to return a control.
    ''' </summary>
    Public ReadOnly Property TextKeyEntry() As Dramelio.POS.UI.Forms.TextKeyboardEntry
        Get
            If m_TextKeyEntry Is Nothing Then
                m_TextKeyEntry = Dramelio.POS.Controls.TextKeyBoradButton.GetKeyboardControl("Guest Name", "", "", False)
                m_TextKeyEntry.Dock = DockStyle.Fill
                MenusSelector.ExtraModePanel.Controls.Add(m_TextKeyEntry)
                m_TextKeyEntry.SendToBack()
                m_TextKeyEntry.Visible = False
                m_TextKeyEntry.KP.ShowEnter = False
                m_TextKeyEntry.KP.ShowEscape = False
                m_TextKeyEntry.KP.ShowToggle = False
                m_TextKeyEntry.KP.ShowCaps = False
                m_TextKeyEntry.KP.ShowShift = False


            End If
            Return m_TextKeyEntry
        End Get
    End Property

    ''' <summary>
    ''' Created on first read in the same panel as TextKeyEntry, docked to fill and sent back, but
    ''' left visible.
    ''' </summary>
    Public ReadOnly Property OpenItemEntry() As Dramelio.POS.UI.Forms.TextKeyboardEntry
        Get
            If m_OpenItemEntry Is Nothing Then
                m_OpenItemEntry = Dramelio.POS.Controls.TextKeyBoradButton.GetKeyboardStationControl("Open Item", "")
                MenusSelector.ExtraModePanel.Controls.Add(m_OpenItemEntry)
                m_OpenItemEntry.Dock = DockStyle.Fill
                m_OpenItemEntry.SendToBack()
            End If
            Return m_OpenItemEntry
        End Get
    End Property

    Dim m_TableName As String = ""
    ''' <summary>
    ''' The setter raises RefrehTableName with the current job on every assignment, even when the
    ''' value is the same.
    ''' </summary>
    Public Property TableName() As String Implements ITableHolder.TableName
        Get
            Return m_TableName
        End Get
        Set(ByVal value As String)
            m_TableName = value
            RaiseEvent RefrehTableName(Me, CurrentJob)
        End Set
    End Property


    Private m_OpenItemEntry As Dramelio.POS.UI.Forms.TextKeyboardEntry


    ''' <summary>
    ''' Disables the control while it spreads the tip over the applied card payments. When CloseCase
    ''' is set it saves and closes the order. Any exception is rethrown after cleanup.
    ''' </summary>
    Public Sub CCSignatureRecieved(ByVal CreditCardTipsAmount As Decimal, ByVal CloseCase As Boolean) Implements ITableHolder.CCSignatureRecieved
        Try
            Me.Enabled = False
            UI.basePOSPreferences.ShowProgress("Adjusting ...")
            CurrentJob.AppliedPayments.AdjustCCTips(CreditCardTipsAmount)

            If CloseCase Then
                UpdateCase(False)
                CurrentJob.SetStatus(Order.CaseStatus.Closed, "", Nothing)
            End If
        Catch ex As Exception
            ' The message must match this text exactly, including the configured title, for the
            ' order to return to Active.
            If ex.Message = "There is no credit card payments applied for this " & Dramelio.Common.GAApplicationSettings.PrintCaseTitle & "" Then
                CurrentJob.SetStatus(Order.CaseStatus.Active, "", Nothing)
            End If
            Throw
        Finally
            ' Runs on success and failure alike, so the progress display is hidden and the control
            ' is enabled again.
            POSPreferences.HideProgress()
            Me.Enabled = True
        End Try
    End Sub

    Public ReadOnly Property IsBusy() As Boolean Implements ITableHolder.IsBusy
        Get

        End Get
    End Property

    ''' <summary>
    ''' With no item, clones every Hold item into a new TempCS as Active and sends it. It then marks
    ''' every order item Active, saves and refreshes; with no Hold items nothing happens. With an
    ''' item, it sends an Active clone whatever the item's status and then activates the original.
    ''' If CloseWindowAfterSend is on, the send returns home before the statuses here are saved.
    ''' </summary>
    Public Sub FireItems(ByVal SpecificItem As Order.OrderItems.CaseItem) Implements ITableHolder.FireItems
        TempCS = New Dramelio.Order.OrderItems.CaseItemCollection(Nothing)

        If SpecificItem Is Nothing Then
            For Each it As Dramelio.Order.OrderItems.CaseItem In CurrentJob.Items
                If it.Status = Dramelio.Common.ObjectStatus.Hold Then
                    TempCS.Add(it.Clone)
                    TempCS(TempCS.Count - 1).Status = Dramelio.Common.ObjectStatus.Active
                End If
            Next
            If TempCS.Count > 0 Then
                [this].SendTempItems(True, False)
                For Each it As Dramelio.Order.OrderItems.CaseItem In CurrentJob.Items
                    it.Status = Dramelio.Common.ObjectStatus.Active
                Next
                [this].UpdateCase(False)
                [this].ItemsBLK.RefreshItems()
            End If
        Else
            TempCS = New Dramelio.Order.OrderItems.CaseItemCollection(Nothing)
            TempCS.Add(SpecificItem.Clone)
            TempCS(TempCS.Count - 1).Status = Dramelio.Common.ObjectStatus.Active
            [this].SendTempItems(True, False)
            SpecificItem.Status = Dramelio.Common.ObjectStatus.Active
            [this].UpdateCase(False)
            [this].ItemsBLK.RefreshItems()

        End If
    End Sub

    Public Property ItemsAlignment() As System.Windows.Forms.HorizontalAlignment Implements ITableHolder.ItemsAlignment
        Get

        End Get
        Set(ByVal value As System.Windows.Forms.HorizontalAlignment)

        End Set
    End Property

    ''' <summary>
    ''' Toggles a charge on or off for Discount, Dollar and Percentage types. For Comp it opens the
    ''' discount control. Other types change nothing but still refresh the list bindings and the
    ''' totals.
    ''' </summary>
    Public Sub ChangeExpense(ByVal Ca As Dramelio.Order.Expenses.CaseExpense) Implements ITableHolder.ChangeExpense
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Select Case Ca.ItemType
            Case Dramelio.Catalog.CaseExpenseItemType.Discount, Dramelio.Catalog.CaseExpenseItemType.Dollar, Dramelio.Catalog.CaseExpenseItemType.Percentage
                For Each r As Dramelio.Security.RoleAttribute In Dramelio.Common.Services.CurrentUser.RolesAttributes
                    ' In this branch ItemType is one of the three listed types. The toggle
                    ' therefore happens at the first valid CaseExpense attribute whose action is
                    ' not ChangeTip, and Exit For makes it happen once. Example: attributes
                    ' ChangeTip then another action, both valid on CaseExpense; the first is
                    ' skipped and the second toggles.
                    If (Ca.ItemType = Dramelio.Catalog.CaseExpenseItemType.Tip OrElse r.Action <> Dramelio.ActionType.ChangeTip) AndAlso r.ObjectCode = GetType(Dramelio.Order.Expenses.CaseExpense).Name AndAlso r.Valid Then
                        If CurrentJob.Expenses.IsCharge(Ca.ItemType) Then
                            CurrentJob.Expenses.Discharge(Ca.ItemType)
                        Else
                            CurrentJob.Expenses.Charge(Ca.ItemType)
                        End If
                        [this].UpdateCase(False)
                        Exit For
                    ElseIf Ca.ItemType = Dramelio.Catalog.CaseExpenseItemType.Tip AndAlso r.Action = Dramelio.ActionType.ChangeTip AndAlso r.ObjectCode = GetType(Dramelio.Order.Expenses.CaseExpense).Name AndAlso r.Valid Then
                        If CurrentJob.Expenses.IsCharge(Ca.ItemType) Then
                            CurrentJob.Expenses.Discharge(Ca.ItemType)
                        Else
                            CurrentJob.Expenses.Charge(Ca.ItemType)
                        End If
                        [this].UpdateCase(False)
                        Exit For
                    End If
                Next
            Case Dramelio.Catalog.CaseExpenseItemType.Comp
                For Each r As Dramelio.Security.RoleAttribute In Dramelio.Common.Services.CurrentUser.RolesAttributes
                    ' The first valid CompOrder attribute on POSOrder opens the discount dialog;
                    ' its result is not acted on.
                    If r.Action = Dramelio.ActionType.CompOrder And GetType(Dramelio.POS.Tables.POSOrder).Name = r.ObjectCode And r.Valid Then
                        If [this].DiscountControl.ShowInForm(Me) = MsgBoxResult.Ok Then
                        End If
                        Exit For
                    End If
                Next
        End Select
        [this].ItemsBLK.ResetBindings()
        [this].ItemsBLK.RefreshTotals()
    End Sub

    ''' <summary>
    ''' Every use in this class goes through [this], so a derived class must re-implement this
    ''' interface member for those calls to succeed.
    ''' </summary>
    Public ReadOnly Property DiscountControl() As Dramelio.POS.Controls.JobDiscountBlk Implements ITableHolder.DiscountControl
        Get
            Throw New System.NotImplementedException("You cannot call the base DiscountControl  , convert it to ITableHolder Interface in order to retrieve it")
        End Get
    End Property

    Public ReadOnly Property MultiPMTControl() As Dramelio.POS.Controls.MultiPaymentsBlock Implements ITableHolder.MultiPMTControl
        Get
            Throw New System.NotImplementedException("You cannot call the base PMTControl   , convert it to ITableHolder Interface in order to retrieve it")
        End Get
    End Property

    Public ReadOnly Property Header() As Dramelio.POS.Controls.JHeader Implements ITableHolder.Header
        Get

        End Get
    End Property
    ''' <summary>
    ''' Created once and kept; Split builds its own JobsHandler rather than using this one.
    ''' </summary>
    Private m_SplierHandler As JobsHandler
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property SpliterHandler() As JobsHandler Implements ITableHolder.SpliterHandler
        Get
            If m_SplierHandler Is Nothing Then
                m_SplierHandler = New JobsHandler()
            End If
            Return m_SplierHandler
        End Get
    End Property
    Private m_VoidHandler As CancelObjectBlk
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property VoidHandler() As CancelObjectBlk Implements ITableHolder.VoidHandler
        Get
            If m_VoidHandler Is Nothing OrElse m_VoidHandler.IsDisposed Then
                m_VoidHandler = New CancelObjectBlk
                AddHandler m_VoidHandler.ItemVoided, AddressOf VoidHandler_itemVoided
            End If
            Return m_VoidHandler
        End Get
    End Property

    ''' <summary>
    ''' Uses the list's selected index as the position in CurrentJob.Items, so the list must show
    ''' those items in the same order. Quantity 3 becomes 2; quantity 1 removes the row. It saves
    ''' only in View mode and cancels the list action when nothing is left selected.
    ''' </summary>
    Private Sub VoidHandler_itemVoided(ByVal sender As Object, ByVal cancelReasonId As Integer)
        Dim ind As Integer = [this].ItemsBLK.SelectedIndex
        If VoidHandler.CaseItem.Qty <= 1 Then
            CurrentJob.Items.RemoveAt(ind)
        Else
            VoidHandler.CaseItem.Qty -= 1
        End If
        [this].ItemsBLK.CurrentItems = [this].CurrentJob.Items
        ' After removing the last row, the index is past the end, so the selection moves.
        If ind > [this].ItemsBLK.CurrentItems.Count - 1 Then
            [this].ItemsBLK.MoveDown()
        End If
        If [this].Mode = UI.ControlMode.View Then
            [this].UpdateCase(False)

        End If
        [this].RefreshTotals()
        If [this].ItemsBLK.SelectedIndex = -1 Or [this].ItemsBLK.CurrentItems.Count = 0 Then
            [this].ItemsBLK.CancelAction()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Nothing selected or an empty list just cancels the list action. In add mode the selected
    ''' pending row is removed at once without a reason dialog. For saved items the void dialog
    ''' opens, and VoidHandler_itemVoided does the removal.
    ''' </summary>
    Public Sub Void(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableHolder.Void
        If Not IsEmployeeCanChangeOtherChecks Then
            Return
        End If

        If [this].ItemsBLK.SelectedIndex = -1 Or [this].ItemsBLK.CurrentItems.Count = 0 Then
            [this].ItemsBLK.CancelAction()
        Else
            Dim itms As Dramelio.Order.OrderItems.CaseItemCollection = [this].ItemsBLK.CurrentItems
            If [this].ItemsBLK.Mode = UI.ControlMode.Addmode Then

                Dim indx As Integer = [this].ItemsBLK.SelectedIndex
                [this].ItemsBLK.CurrentItems.RemoveAt([this].ItemsBLK.SelectedIndex)
                [this].RefreshTotals()
                ' Example: three rows with index 2 selected; after removal the count equals 2, so
                ' MoveDown runs. Removing index 1 exits with the selection left where it is. Only
                ' an emptied list goes on to the steps below.
                If indx = itms.Count And Not itms.Count = 0 Then
                    [this].ItemsBLK.MoveDown()
                    Exit Sub
                ElseIf Not itms.Count = 0 Then
                    Exit Sub
                End If

                [this].RefreshTotals()
                If [this].Mode = UI.ControlMode.View Then
                    [this].UpdateCase(False)
                    [this].RefreshTotals()
                End If
                If [this].ItemsBLK.SelectedIndex = -1 Or [this].ItemsBLK.CurrentItems.Count = 0 Then
                    [this].ItemsBLK.CancelAction()
                Else
                End If
            Else
                Dim ind As Integer = [this].ItemsBLK.SelectedIndex
                If [this].CurrentJob.Items.Count() = 0 Then
                    Exit Sub
                End If
                Dim it As Dramelio.Order.OrderItems.CaseItem = [this].CurrentJob.Items(ind)
                VoidHandler.CaseItem = it

                Dim e2 As New UI.CommonEvntArgs(ind)

                VoidHandler.ShowInForm()


            End If
        End If
    End Sub


    ''' <summary>
    ''' Reads this control's own DialogResult, not the sender's. On OK from the void handler it
    ''' removes or decrements the item at e.ItemID, the same way VoidHandler_itemVoided does.
    ''' </summary>
    Private Sub BaseTableLayout_DialogResultChanged(ByVal sender As System.Object, ByVal e As UI.CommonEvntArgs) Handles Me.DialogResultChanged
        If DialogResult = DialogResult.OK Then
            ' The comparison goes through the VoidHandler getter, which makes a fresh handler when
            ' the old one is disposed, so a disposed sender never matches.
            If sender Is VoidHandler Then

                Dim it As Dramelio.Order.OrderItems.CaseItem = VoidHandler.CaseItem


                If it.Qty <= 1 Then
                    [this].CurrentJob.Items.RemoveAt(e.ItemID)
                Else
                    it.Qty -= 1
                End If
                [this].ItemsBLK.CurrentItems = [this].CurrentJob.Items
                If e.ItemID > [this].ItemsBLK.CurrentItems.Count - 1 Then
                    [this].ItemsBLK.MoveDown()
                End If
            End If

        ElseIf DialogResult = DialogResult.Cancel Then
            If sender Is VoidHandler Then


            End If
        End If
    End Sub


    ''' <summary>
    ''' Set by the view check. The CurrentJob setter's catch reads it to decide whether to restore
    ''' the previous job.
    ''' </summary>
    Private m_IsEmployeeCanViewOtherChecks As Boolean

    ''' <summary>
    ''' Returns the cached value from the last job assignment. A user change does not alter it until
    ''' the next assignment.
    ''' </summary>
    Public ReadOnly Property IsEmployeeCanChangeOtherChecks() As Boolean Implements ITableHolder.IsEmployeeCanChangeOtherChecks
        Get
            Return m_IsEmployeeCanChangeOtherChecks
        End Get

    End Property

    Public ReadOnly Property IsEmployeeCanViewOtherChecks() As Boolean
        Get
            Return m_IsEmployeeCanViewOtherChecks
        End Get

    End Property
    Public ReadOnly Property WaitSignBlock() As Dramelio.POS.Controls.CCSignSlipBlock Implements ITableHolder.WaitSignBlock
        Get

        End Get
    End Property


#Region "Payment Complete"
    ''' <summary>
    ''' Sizes and fills this control with the payment-complete block, adding it to Controls only
    ''' once.
    ''' </summary>
    Private Sub ArrangePaymentComplete()
        PaymentComplete.Size = Me.Size
        PaymentComplete.Dock = DockStyle.Fill
        If Not Me.Controls.Contains(PaymentComplete) Then
            Me.Controls.Add(PaymentComplete)

        End If

    End Sub
    ''' <summary>
    ''' Only for a positive net total paid by Cash or Check: it opens the receipt station drawer. It
    ''' shows a change window when the employee setting UseChangeWindow is "1", which is also the
    ''' default. The window is a new block, not the PaymentComplete instance.
    ''' </summary>
    Public Sub ShowPaymentComplete() Implements ITableHolder.ShowPaymentComplete
        If CurrentJob.NetTotal > 0 AndAlso ([this].MultiPMTControl.PayType = Dramelio.Payments.PaymentOptionType.Cash Or [this].MultiPMTControl.PayType = Dramelio.Payments.PaymentOptionType.Check) Then
            Dramelio.Common.thisMachineSettings.RecieptStation.OpenDrawer()
            If Dramelio.Common.Services.CurrentUser.EmployeeSettings.GetValue("UseChangeWindow", "1") = "1" Then
                ' Shows the cash payments total even when the type is Check; the screen goes home
                ' once the cashier closes it.
                Call New PaymentCompleteBlk(CurrentJob.AppliedPayments.GetPMTTotal(Dramelio.Payments.PaymentOptionType.Cash)).ShowInform()

            End If
        End If

    End Sub
    Private m_paymentComplete As PaymentCompleteBlk
    ''' <summary>
    ''' Created once and not recreated after disposal, unlike VoidHandler.
    ''' </summary>
    Public ReadOnly Property PaymentComplete() As PaymentCompleteBlk Implements ITableHolder.PaymentComplete
        Get
            If m_paymentComplete Is Nothing Then
                m_paymentComplete = New PaymentCompleteBlk
            End If
            Return m_paymentComplete
        End Get
    End Property


#End Region

    ''' <summary>
    ''' In embedded mode it sends the payment control and the payment-complete block behind, then
    ''' returns home and resets the timer. tblBtn is not cleared, so each later GoBack raises its
    ''' after-click event again.
    ''' </summary>
    Public Sub GoBack() Implements ITableHolder.GoBack
        If Me.UseMultiPMTControl Then
            [this].MultiPMTControl.SendToBack()
            PaymentComplete.SendToBack()
        End If
        UI.Forms.POSForms.GoBackToHome()
        UI.basePOSPreferences.ResetTimer()
        If Not tblBtn Is Nothing AndAlso Not tblBtn.ParentLYT Is Nothing Then
            tblBtn.ParentLYT.SuspendBKProcess = False
            tblBtn.RaiseAfterClickEvent()
        End If
    End Sub

    ''' <summary>
    ''' Adds one copy of the item to TempCS with quantity 1 and the header's current guest number;
    ''' qty is not read, so qty 3 still adds one copy. Outside add mode, or with no TempCS, it
    ''' starts a new collection owned by CurrentJob and drops any pending entries.
    ''' </summary>
    Public Sub Duplicate(ByVal sender As System.Object, ByVal qty As Integer, ByVal Item As Dramelio.Order.OrderItems.CaseItem) Implements ITableHolder.Duplicate
        If Item Is Nothing Then
            Return
        End If
        With [this]
            If Not .ItemsBLK.Mode = UI.ControlMode.Addmode Or TempCS Is Nothing Then
                TempCS = New Dramelio.Order.OrderItems.CaseItemCollection(CurrentJob)
            ElseIf .ItemsBLK.Mode = UI.ControlMode.Addmode Then
            End If
            Item = Item.Clone()
            Item.Qty = 1
            Dim r As Dramelio.Order.OrderItems.CaseItem = TempCS.Add(Item)
            Dim lineItem As Dramelio.Catalog.LineItem = Item.LineLineItem
            r.GuestNumber = .Header.CurrentGuestNumber
            If Not lineItem Is Nothing Then
                Dim Attribute As Dramelio.UserDefinedFields.UDFItem = lineItem.Attributes("ForceModifiers")
                ' The value must be exactly "True". Only then does the customizer open over the
                ' parent form for the new copy.
                If Not Attribute Is Nothing AndAlso Attribute.Value = "True" Then
                    Me.MenusSelector.Customizer.Parent = Me.ParentForm
                    Me.MenusSelector.Customizer.Dock = DockStyle.Fill
                    Me.MenusSelector.Customize(r)
                End If
                ' Runs only when the item has a line item. Without one the copy is added to TempCS
                ' but the list does not switch to add mode.
                .ItemsBLK.Mode = UI.ControlMode.Addmode
                .ItemsBLK.RefreshTempItems()
            End If
        End With

    End Sub
#End Region

    Private Sub myForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles myForm.Activated
    End Sub


    Private Sub myForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles myForm.SizeChanged
    End Sub

    Private Sub myForm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles myForm.VisibleChanged
    End Sub


    Public Overridable ReadOnly Property IsMainFormParent() As Boolean Implements ITableHolder.IsMainFormParent

        Get

        End Get
    End Property


    ''' <summary>
    ''' Pairs a description with a TimeSpan; values of this type are collected in debugList.
    ''' </summary>
    Public Structure DebugInfoItem
        Public desc As String
        Public time As TimeSpan
        Public Sub New(ByVal desc As String, ByVal tim As TimeSpan)
            Me.desc = desc
            Me.time = tim
        End Sub
    End Structure
    Public debugList As New List(Of DebugInfoItem)
    Dim icnt As Integer
    ''' <summary>
    ''' EmployeeChanged skips its work when the logged-in employee's ID equals this value.
    ''' </summary>
    Protected Friend crUserID As Integer
    ''' <summary>
    ''' Fills the parent, follows employee logins to apply item alignment, and makes settlement use
    ''' the embedded payment control.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Dock = DockStyle.Fill
        AddHandler Dramelio.Common.Services.UserLoggedIn, AddressOf EmployeeChanged
        UseMultiPMTControl = True
    End Sub
    ''' <summary>
    ''' Does nothing for the same employee, without a connection string, or when nobody is logged
    ''' in. The ItemsAlign setting "0", which is also the default, gives Left alignment; any other
    ''' value, for example "1", gives Right.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal EmpID As Integer)
        If Me.crUserID = EmpID Then
            Return
        End If
        If Dramelio.Common.Services.ConnectionString = "" OrElse Not Dramelio.Common.Services.IsEmployeeLoggedIn(False) Then
            Return
        End If
        If Dramelio.Common.Services.CurrentUser.EmployeeSettings.GetValue("ItemsAlign", 0) = "0" Then
            [this].ItemsAlignment = HorizontalAlignment.Left
        Else
            [this].ItemsAlignment = HorizontalAlignment.Right
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the navigator bar first, then reads its card and cash settle flags to set the
    ''' signature keypad's Enter key and void button. It finishes by refreshing the function buttons
    ''' and guest visibility.
    ''' </summary>
    Private Sub RefreshUserFunctions()
        With [this]
            .NavigatorBar.BuildInterface()
            .WaitSignBlock.KPSign.ShowEnter = .NavigatorBar.IsSettelableCC

            .WaitSignBlock.btnVoid.Visible = .NavigatorBar.IsSettelableCash
            .ItemsBLK.FunctionButtons.RefreshInterface()
            .Header.SetGuestsVisibility()
        End With
    End Sub
    ''' <summary>
    ''' For a non-null job it switches to View mode and hides the discount control, with waitLoading
    ''' set meanwhile. Exceptions are swallowed, so this handler never makes the CurrentJob setter
    ''' fail, and waitLoading always ends False.
    ''' </summary>
    Private Sub BaseTableLayout_TableChanged(ByVal sender As Object, ByVal eJob As Dramelio.POS.Tables.POSOrder) Handles Me.TableChanged
        Try
            Me.SuspendLayout()
            If Not eJob Is Nothing Then
                Me.waitLoading = True
                [this].Mode = UI.ControlMode.View
                [this].DiscountControl.Hide()
            End If
        Catch ex As Exception

        Finally
            Me.waitLoading = False

            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' True only while BaseTableLayout_TableChanged is applying a new job.
    ''' </summary>
    Protected waitLoading As Boolean = False


End Class
