' Connects a table's item list to the order screen by turning each user action (insert, send,
' cancel, hold, fire) into an ActionHappened event for the parent holder's handlers to carry out,
' and then refreshing totals. The parent holder is the shared state: the current job, the guest
' header, the navigator bar, the items block and the temporary item collection all come from it,
' so it must be set before most members are used. Open items go through a kept entry form.
' AddOpenItem shows that form, and its OkPressed handler builds the item, stores it with the
' temporary items and switches the screen to Split mode.
Imports System.ComponentModel
Imports Dramelio.Order
Imports Dramelio.Order.OrderItems
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Public Class BaseTableItems
    Implements ITableItems
    Public Event ActionHappened As ITableItems.ActionHappenedEventHandler Implements ITableItems.ActionHappened
    ''' <summary>
    ''' Visual Basic lets only the declaring class raise an event, so derived controls call this
    ''' helper to raise ActionHappened with their own action and item.
    ''' </summary>
    Protected Sub RaiseActionHappen(sender As Object, Action As Dramelio.ActionType, SpecificItem As CaseItem, SuspendClosing As Boolean)
        RaiseEvent ActionHappened(sender, Action, SpecificItem, SuspendClosing)
    End Sub
    Public Event ModeChanged As ITableItems.ModeChangedEventHandler Implements ITableItems.ModeChanged
    ''' <summary>
    ''' Declared WithEvents and Protected so that derived classes can handle the holder's events
    ''' with Handles clauses.
    ''' </summary>
    Protected WithEvents m_parentHolder As ITableHolder

    Public Property ParentHolder As ITableHolder Implements ITableItems.ParentHolder
        Get
            Return m_parentHolder
        End Get
        Friend Set(value As ITableHolder)
            m_parentHolder = value
        End Set
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Job As Tables.POSOrder Implements ITableItems.Job
        Get
            ' Reads through the parent holder, so the holder must be assigned before Job is used.
            Return ParentHolder.CurrentJob
        End Get
    End Property
    Public Sub AddItems() Implements ITableItems.AddItems
        ' Any exception from a handler is shown to the user instead of being passed up, and the
        ' Finally block refreshes totals even when a handler fails.
        Try
            RaiseEvent ActionHappened(Me, Dramelio.ActionType.InsertItems, Nothing, False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            RefreshTotals()
        End Try
    End Sub

    ''' <summary>
    ''' The SuspendClosing flag is passed unchanged to the handlers. The overload with no arguments
    ''' below passes False.
    ''' </summary>
    Public Sub SendItems(SuspsendClosing As Boolean) Implements ITableItems.SendItems
        ' Unlike AddItems, this has no Try, so an exception from a handler reaches the caller and
        ' the RefreshTotals call is skipped.
        RaiseEvent ActionHappened(Me, Dramelio.ActionType.Send, Nothing, SuspsendClosing)
        RefreshTotals()
    End Sub
    Public Sub SendItems() Implements ITableItems.SendItems
        RaiseEvent ActionHappened(Me, Dramelio.ActionType.Send, Nothing, False)
        RefreshTotals()
    End Sub
    Public Sub CancelAction() Implements Dramelio.POS.UI.ITableItems.CancelAction
        ' Cancelling is reported to handlers as the CloseDrawer action.
        RaiseEvent ActionHappened(Me, Dramelio.ActionType.CloseDrawer, Nothing, False)
        RefreshTotals()
    End Sub
    Private m_Mode As ControlMode = ControlMode.Regular
    Public Property Mode As ControlMode Implements ITableItems.Mode
        Get
            Return m_Mode
        End Get
        Friend Set(value As ControlMode)
            ' Without a current job the new mode is dropped silently, and no event is raised.
            If Job Is Nothing Then Return
            ' A repeated value is ignored only when a parent holder exists. Without one, setting
            ' the same mode again still raises ModeChanged and refreshes.
            If value = m_Mode And m_parentHolder IsNot Nothing Then Exit Property
            m_Mode = value
            RaiseEvent ModeChanged(Me, value)
            If m_parentHolder IsNot Nothing Then ParentHolder.NavigatorBar.Mode = value
            ' The call goes through the interface to the overridable RefreshItems, so a derived
            ' class's override runs.
            CType(Me, ITableItems).RefreshItems()
        End Set
    End Property

    ''' <summary>
    ''' The base does nothing here. Every action method calls this afterwards, so derived classes
    ''' put their total display in their override.
    ''' </summary>
    Public Overridable Sub RefreshTotals() Implements ITableItems.RefreshTotals

    End Sub
    Public Overridable Sub RefreshItems() Implements ITableItems.RefreshItems
        End Sub

    Public Sub HoldItems() Implements ITableItems.HoldItems
        Try

            RaiseEvent ActionHappened(Me, Dramelio.ActionType.Hold, Nothing, False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            RefreshTotals()
        End Try
    End Sub
    Public Sub FireItems(ByVal SpecificItem As CaseItem) Implements ITableItems.FireItems
        Try
            RaiseEvent ActionHappened(Me, ActionType.Fire, SpecificItem, False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            RefreshTotals()
        End Try
    End Sub
    Public Property SelectedItem As Dramelio.Order.OrderItems.CaseItem Implements Dramelio.POS.UI.ITableItems.SelectedItem
        Get
            Return Nothing
        End Get
        Set(value As Dramelio.Order.OrderItems.CaseItem)

        End Set
    End Property
    <Browsable(False)> _
    Public Shadows Property Enabled As [Boolean] Implements ITableItems.Enabled
        Get
            ' Passes through to the base class's Enabled. Browsable(False) keeps this Shadows
            ' version out of the property grid.
            Return MyBase.Enabled
        End Get
        Set(value As [Boolean])
            MyBase.Enabled = value
        End Set
    End Property
    Public Property CurrentItems As OrderItems.CaseItemCollection Implements Dramelio.POS.UI.ITableItems.CurrentItems
        Get
            Return Nothing
        End Get
        Friend Set(value As OrderItems.CaseItemCollection)

        End Set
    End Property

    Public Property CurrentExpense As Expenses.CaseExpenseCollection Implements Dramelio.POS.UI.ITableItems.CurrentExpense
        Get
            Return Nothing
        End Get
        Friend Set(value As Expenses.CaseExpenseCollection)
        End Set
    End Property

    Public Sub MoveDown() Implements Dramelio.POS.UI.ITableItems.MoveDown

    End Sub

    Public Sub MoveUp() Implements Dramelio.POS.UI.ITableItems.MoveUp

    End Sub

    Public Property SelectedIndex As Integer Implements Dramelio.POS.UI.ITableItems.SelectedIndex
        Get
            Return Nothing
        End Get
        Set(value As Integer)

        End Set
    End Property

    Public Sub ResetBindings() Implements Dramelio.POS.UI.ITableItems.ResetBindings

    End Sub

    <Browsable(False)> _
    Public Property ItemsAlignment As HorizontalAlignment Implements ITableItems.ItemsAlignment
        Get
            Return Nothing
        End Get
        Set(value As HorizontalAlignment)
        End Set
    End Property

    Public Overridable Sub RefreshTempItems() Implements ITableItems.RefreshTempItems

    End Sub

    Public Sub DuplicateSelected() Implements Dramelio.POS.UI.ITableItems.DuplicateSelected
        ' Asks the holder to duplicate one copy of the item read through the interface's
        ' SelectedItem.
        ParentHolder.Duplicate(Me, 1, CType(Me, ITableItems).SelectedItem)
    End Sub

    ''' <summary>
    ''' Runs when OK is pressed on SpecialEntryForm. The Handles clause follows the field, so it
    ''' also fires for a form created again in AddOpenItem.
    ''' </summary>
    Private Sub addingopenitem(ByVal sender As Object, ByVal e As System.EventArgs) Handles SpecialEntryForm.OkPressed
        Try
            Dim openItem As New OrderItems.CaseItem(Job)
            Dim entryForm As UI.Forms.SpecialEntryBlock
            ' The sender is assigned to the typed variable without an explicit cast, which relies
            ' on late binding.
            entryForm = sender
            openItem.LineItemID = entryForm.LineItemID
            openItem.Qty = CDec(entryForm.Quantity)
            openItem.DisplayName = entryForm.itemDesc
            openItem.ExtendedPrice = entryForm.Price
            ' The current guest, as for items from the menu; the kitchen ticket ends a line after
            ' its guest number.
            openItem.GuestNumber = ParentHolder.Header.CurrentGuestNumber
            ' A new collection is started when there is none or when it belongs to another job.
            ' For example, TempCS with CaseID 5 while Job.ID is 7 is replaced, so leftover items
            ' from that job are not mixed in.
            If ParentHolder.TempCS Is Nothing OrElse ParentHolder.TempCS.CaseID <> Job.ID Then ParentHolder.TempCS = New OrderItems.CaseItemCollection(Job)
            ParentHolder.TempCS.Add(openItem)
            ' Only the first open item switches to Split. Setting Mode raises ModeChanged, syncs
            ' the navigator bar and refreshes items, and then the items block follows. Later items
            ' only get the totals refresh below.
            If Mode <> ControlMode.Split Then
                Mode = ControlMode.Split
                ParentHolder.ItemsBLK.Mode = ControlMode.Split
                ParentHolder.ItemsBLK.RefreshTempItems()
            End If
            RefreshTotals()
            ' Reached only on success. After an exception the form stays in its current mode.
            entryForm.Mode = UI.Forms.SpecialEntryBlock.SpecialEntryMode.AddingStop
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Created with the control and kept between open items. WithEvents ties it to the OkPressed
    ''' handler above.
    ''' </summary>
    Private WithEvents SpecialEntryForm As UI.Forms.SpecialEntryBlock = New UI.Forms.SpecialEntryBlock(UI.Forms.SpecialEntryBlock.SpecialEntryMode.NewJob)
#Region "NAVIGATION"
    Public Sub AddOpenItem() Implements ITableItems.AddOpenItem
        Try
            ' A closed form is disposed, so a new one is built. Assigning to the WithEvents field
            ' keeps the handler attached.
            If SpecialEntryForm Is Nothing OrElse SpecialEntryForm.IsDisposed Then
                SpecialEntryForm = New Forms.SpecialEntryBlock(Forms.SpecialEntryBlock.SpecialEntryMode.NewJob)
            End If
            ' The form kept from the last open item was left in AddingStop; each open item starts
            ' again with the quantity and the stations.
            SpecialEntryForm.Mode = Forms.SpecialEntryBlock.SpecialEntryMode.NewJob
            ' The form is shown and control returns. Adding the item happens later in the
            ' OkPressed handler, not here.
            SpecialEntryForm.ShowInMDIMaster(False)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
#End Region

    Public ReadOnly Property FunctionButtons As TableItemsButtons Implements ITableItems.FunctionButtons
        Get
            Return Nothing
        End Get
    End Property

End Class
