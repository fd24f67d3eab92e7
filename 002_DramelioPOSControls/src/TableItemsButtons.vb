' A table's item list uses this button strip to hold, send, add, cancel and settle its items. It
' also shows the stock balance of the selected item. ParentItems must be set before most members
' run, because they reach the holder, its NavigatorBar and its current job through it. The balance
' label shares crItemId with a worker thread that passes the id to the label. ModeChanged resizes
' the close-button row by table type, and GetHt reports the matching height.
Imports System.Threading
Imports Dramelio.POS.UI

Public Class TableItemsButtons
    Friend lblbalance As Admin.ItemBalanceLabel
    Friend m_canShowBalance As Boolean
    Private crItemId As Integer
    Private thItemStock As Thread

#Region "Controls Events"
#Region "Open Close Modes"

    Private WithEvents m_ParentItems As ITableItems
    Private WithEvents m_ParentHG As ITableHolder
    ''' <summary>
    ''' Points to ITableItems object
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property ParentItems() As ITableItems
        Get
            Return m_ParentItems
        End Get
        Set(ByVal value As ITableItems)
            ' Setting a non-null list also caches its holder in m_ParentHG so the holder's
            ' TableChanged event gets wired; setting Nothing leaves the old holder in place.
            m_ParentItems = value
            If Not value Is Nothing Then
                m_ParentHG = m_ParentItems.ParentHolder
            End If

        End Set
    End Property

    ''' <summary>
    ''' The item list these buttons serve, for its grid and its cancel without the button click.
    ''' </summary>
    Friend Property ParentControl() As NewtbItems

    Public Sub RefreshInterface()
        ' btnAddClose follows card settlement alone, but the If below overwrites btnSendClose. It
        ' ends up visible only when both cash and card settlement are allowed.
        btnSendClose.Visible = ParentItems.ParentHolder.NavigatorBar.IsSettelableCash
        btnAddClose.Visible = ParentItems.ParentHolder.NavigatorBar.IsSettelableCC

        If ParentItems.ParentHolder.NavigatorBar.IsSettelableCash AndAlso _
              ParentItems.ParentHolder.NavigatorBar.IsSettelableCC Then
            btnSendClose.Visible = True
        Else
            btnSendClose.Visible = False
        End If


        Me.BackColor = Color.Transparent


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        btnHold.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 200
        ' The cancel work itself lives on the item list, which ParentControl must already point
        ' to.
        ParentControl.BaseCancelAction()


    End Sub
    Private Sub btnHold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHold.Click
        ParentItems.HoldItems()
    End Sub
    Private Sub SetItemBalanceLabel()

        ' Returns early once the label exists, so repeat calls never add a second label.
        If Not lblbalance Is Nothing Then Exit Sub

        lblbalance = New Admin.ItemBalanceLabel
        lblbalance.Text = ""
        lblbalance.Prefix = "In Stock: "
        lblbalance.AutoSize = False

        lblbalance.BackColor = Color.Maroon
        lblbalance.ForeColor = Color.White
        lblbalance.Dock = DockStyle.Fill
        lblbalance.TextAlign = ContentAlignment.MiddleCenter
        lblbalance.Font = New Font("tahoma", 8, FontStyle.Bold)

        ' The label takes cell 0,0 and spans four columns of the button table, and tblsendButtons
        ' must already exist, which is why New calls this after InitializeComponent.
        tblsendButtons.Controls.Add(Me.lblbalance, 0, 0)
        tblsendButtons.SetColumnSpan(Me.lblbalance, 4)
        ' At construction crItemId is still 0, so the first stock lookup runs for id 0.
        AsyncSetItem()

    End Sub

    Public Property CanShowBalance() As Boolean
        Get
            Return m_canShowBalance
        End Get
        Set(ByVal value As Boolean)
            m_canShowBalance = value
            If value Then
                ' Turning the balance on shows it right away for the first selected grid row.
                ' LineItemID is read late-bound from the row's DataBoundItem.
                If ParentControl.gvItems.SelectedRows.Count > 0 AndAlso Not ParentControl.gvItems.SelectedRows(0).DataBoundItem Is Nothing Then

                    PosBalanceLbl(0, ParentControl.gvItems.SelectedRows(0).DataBoundItem.LineItemID)
                End If
            End If
        End Set
    End Property


    Friend Sub PosBalanceLbl(ByVal index As Integer, ByVal itemID As Integer)

        ' Nothing happens unless the balance is enabled, the list is in Open mode and this strip
        ' is visible.
        If Not CanShowBalance Then Exit Sub

        If ParentItems.Mode <> ControlMode.Open OrElse Me.Visible = False Then Exit Sub
        Try
            'Set the variable so it can access it
            crItemId = itemID
            AsyncSetItem()
            Exit Sub


        Catch ex As Exception
            Throw
        End Try


    End Sub

    Friend Sub SetColor()

        Dim ctl As Control
        Dim btn As Dramelio.Controls.GAButton
        ' Every Button child of the table is cast to GAButton, so the table must hold only that
        ' button type.
        tblsendButtons.BackColor = Color.Black
        For Each ctl In tblsendButtons.Controls
            If TypeOf ctl Is Button Then
                ctl.BackColor = Color.Black
                btn = ctl
                btn.FadeApperance.IsFaded = False
                btn.FadeApperance.BorderWidth = 1

                DirectCast(ctl, Dramelio.Controls.GAButton).FadeApperance.BorderWidth = 1
                DirectCast(ctl, Dramelio.Controls.GAButton).FadeApperance.MouseHoverColors.BackColorDark = Color.SlateBlue
            End If
        Next
    End Sub

    Private ReadOnly Property ShowCloseButtons() As Boolean
        Get
            Select Case ParentItems.ParentHolder.CurrentJob.Table.TableType
                ' Only cash, end-of-day and void tables get the close row; all other table types
                ' hide it.
                Case TableType.Cash, TableType.EndOfDay, TableType.Void
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property


    Public Function GetHt() As Integer
        ' Anything but Open mode collapses the strip to 0. For example, an Open cash table returns
        ' 160 and an Open table of another type returns 118.
        If ParentItems.Mode <> ControlMode.Open Then
            Return 0
        End If
        If ShowCloseButtons Then
            Return 160
        Else
            Return 118
        End If
    End Function

#End Region


    Private Sub AsyncSetItem()
        ' If an earlier stock thread is still alive, it is interrupted and this call starts no new
        ' thread. Otherwise a fresh named thread runs SetLblItemID.
        If Not thItemStock Is Nothing AndAlso thItemStock.IsAlive Then
            thItemStock.Interrupt()
        Else
            thItemStock = New Thread(AddressOf SetLblItemID)
            thItemStock.Name = "Item Stock Thread"
            thItemStock.Start()
        End If
    End Sub
    ''' <summary>
    ''' Runs on the stock thread: the label loads the balance of crItemId on the UI thread.
    ''' </summary>
    Private Sub SetLblItemID()
        lblbalance.ItemID = crItemId
    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Button images are assigned in code after the designer layout, and then the balance label
        ' is created.
        btnHold.Image = My.Resources.Symbol_Stop_2
        btnSend.Image = My.Resources.Arrow_Right
        btnCancel.Image = My.Resources.Close_32
        btnAdd.Image = My.Resources.Add_32
        btnAddClose.Image = My.Resources.AddAndClose
        btnSendClose.Image = My.Resources.SendAndClose
        SetItemBalanceLabel()

    End Sub
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Try
            ParentItems.SendItems()
        Catch ex As Exception
            ' A failed send drops the list to Empty mode before the exception goes on to the
            ' caller.
            ParentItems.Mode = ControlMode.Empty
            Throw
        End Try
    End Sub
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ParentItems.AddItems()
    End Sub
    Private Sub btnAddCloseCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Passes True to SendItems, then settles the holder as cash rather than through the
        ' NavigatorBar.
        ParentItems.SendItems(True)
        ParentItems.ParentHolder.Settle(False, Dramelio.Payments.PaymentOptionType.Cash)

    End Sub
    Private Sub btnAddClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddClose.Click
        ' Items are added first, so the credit settlement that follows includes them.
        ParentItems.AddItems()
        ParentItems.ParentHolder.NavigatorBar.Settle(False, Dramelio.Payments.PaymentOptionType.Credit)

    End Sub
    Private Sub btnSendClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendClose.Click
        ' Sends with True and then settles by credit through the NavigatorBar. Cash settlement
        ' goes only through btnAddCloseCash_Click.
        ParentItems.SendItems(True)
        ParentItems.ParentHolder.NavigatorBar.Settle(False, Dramelio.Payments.PaymentOptionType.Credit)

    End Sub
#End Region

#Region "Table related"
    Private Sub ParentItems_TableChanged(ByVal sender As Object, ByVal e As Dramelio.POS.Tables.POSOrder) Handles m_ParentHG.TableChanged

    End Sub
#End Region


    Private Sub m_ParentItems_ModeChanged(ByVal sender As Object, ByVal NewMode As ControlMode) Handles m_ParentItems.ModeChanged

        Dim closeRow As Integer
        ' The close row is found by the row that holds TableLayoutPanel1. Its height is 33 for
        ' tables that show close buttons and 0 otherwise, which hides it without removing
        ' controls.
        closeRow = tblsendButtons.GetRow(TableLayoutPanel1)
        If Me.ShowCloseButtons Then
            tblsendButtons.RowStyles(closeRow).Height = 33

        Else
            tblsendButtons.RowStyles(closeRow).Height = 0
        End If

    End Sub

End Class
