' Lets the user edit a case item's child selections and comment, and shows the resulting price.
' SetValue stores the item and a clone, then LoadSubItems builds one control per catalog child: an
' ItemModifierSelector in FlowOptions for children that have SItems, or a toggle SubItemButton in
' flowSUbItems for those that do not. Selection events from those controls add, update or remove
' entries in CaseItem.Children, and each one re-shows the price. When Attached is true, the OK and
' exit buttons hide the control instead of setting the parent form's DialogResult.
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Order

Public Class CaseItemOptions
    Inherits POSBaseControl

    Public Enum CaseItemOptionLayoutMode
        SubItems
        Entry
    End Enum
#Region "Fields"
    ''' <summary>
    ''' The selection handlers change this live item.
    ''' </summary>
    Private m_CaseItem As Order.OrderItems.CaseItem
    Private m_Mode As CaseItemOptionLayoutMode = CaseItemOptionLayoutMode.SubItems
    ''' <summary>
    ''' Zero means no item has been loaded, so LoadSubItems clears its panels and stops there.
    ''' </summary>
    Private m_ItemID As Integer = 0
    ''' <summary>
    ''' Clone taken in SetValue. In SubItems mode, Ok writes the comment into this clone and makes
    ''' it the current item.
    ''' </summary>
    Private m_CaseItemCopy As Order.OrderItems.CaseItem
#End Region
#Region "Properties"
    ''' <summary>
    ''' Built on first read of LineItem from ItemID, then reused.
    ''' </summary>
    Private m_Item As LineItem

    Public Property Comment() As String
        Get
            Dim S As String = Me.txtComment.Text
            ' A box holding only the watermark text reads as an
            ' empty comment.
            If S = txtComment.WaterMarkText Then S = ""
            Return S
        End Get
        Set(ByVal Value As String)
            Me.txtComment.Text = Value
        End Set
    End Property
    Public Property Mode() As CaseItemOptionLayoutMode
        Get
            Return m_Mode
        End Get
        Set(ByVal value As CaseItemOptionLayoutMode)
            ' Entry mode hides the price label, and any mode change moves focus to the comment
            ' box.
            m_Mode = value
            Me.txtComment.Focus()
            If value = CaseItemOptionLayoutMode.Entry Then
                Me.lblPrice.Visible = False
            Else
                Me.lblPrice.Visible = True
            End If
        End Set
    End Property
    Private m_Attached As Boolean
    Public Property Attached() As Boolean
        Get
            Return m_Attached
        End Get
        Set(ByVal value As Boolean)
            m_Attached = value
        End Set
    End Property
    ''' <summary>
    ''' The fields must be set first because LoadSubItems reads CaseItem and m_ItemID. SetInterface
    ''' then marks the buttons built by LoadSubItems, and RefreshPrice shows the price last.
    ''' </summary>
    Public Sub SetValue(ByVal CrCaseItem As Order.OrderItems.CaseItem)

        m_CaseItem = CrCaseItem
        m_CaseItemCopy = CrCaseItem.Clone
        m_ItemID = CrCaseItem.LineItemID
        Me.txtComment.Text = CrCaseItem.ExtraDesc

        Me.LoadSubItems()
        Me.SetInterface()
        Me.RefreshPrice()
    End Sub
    Public ReadOnly Property CaseItem() As Order.OrderItems.CaseItem
        Get
            Return m_CaseItem
        End Get
    End Property
    Public ReadOnly Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
    End Property
#End Region
    Public Sub LoadSubItems()
        Try

            Me.TableLayoutPanel2.Visible = False

            ' With no children, Count - 1 is -1, so the array is empty. Copying first lets the old
            ' controls be disposed after Clear has detached them.
            Dim OldOptions(Me.FlowOptions.Controls.Count - 1) As Control
            Me.FlowOptions.Controls.CopyTo(OldOptions, 0)
            Me.FlowOptions.Controls.Clear()
            For Each Old As Control In OldOptions
                Old.Dispose()
            Next
            Dim OldBtns(Me.flowSUbItems.ControlsPanel.Controls.Count - 1) As Control
            Me.flowSUbItems.ControlsPanel.Controls.CopyTo(OldBtns, 0)
            Me.flowSUbItems.ClearControls()
            For Each Old As Control In OldBtns
                ' Each button received its own Font when it was built, so that font is disposed
                ' along with the button.
                Dim OldFont As Font = Old.Font
                Old.Dispose()
                OldFont.Dispose()
            Next
            If m_ItemID = 0 Then
                Return
            End If
            Dim childItems As Dramelio.Catalog.ItemsCollection = CaseItem.LineLineItem.Children
            Dim Arr As ArrayList = New ArrayList
            For ch As Integer = 0 To childItems.Count - 1
                Dim Li As Dramelio.Catalog.LineItem = childItems(ch)

                ' Children with sub items get a selector that fills its own row. All other
                ' children become toggle buttons that are collected and added in one batch.
                If Li.SItems.Count > 0 Then
                    Dim CBox As ItemModifierSelector = New ItemModifierSelector
                    CBox.ItemID = Li.ID
                    CBox.Left = 0
                    CBox.Top = 0

                    ' Alpha 40 gives a faint tint of the control's own background.
                    CBox.BackColor = Color.FromArgb(40, Me.BackColor)
                    CBox.BorderStyle = BorderStyle.FixedSingle
                    CBox.Margin = New System.Windows.Forms.Padding(1, 0, 0, 0)

                    CBox.AutoSize = False
                    ' Width is the panel width minus twice its right margin, for example 300 - 3 *
                    ' 2 = 294. FlowOptions_SizeChanged applies the same formula on resize.
                    CBox.Width = Me.FlowOptions.Width - Me.FlowOptions.Margin.Right * 2
                    Me.FlowOptions.Controls.Add(CBox)

                    AddHandler CBox.SelectionChanged, AddressOf Me.SubItemsSelectionChanged
                    If Not CaseItem Is Nothing Then
                        CBox.CaseItem = Me.CaseItem
                    End If
                Else
                    Dim Btn As SubItemButton = New SubItemButton(Li.ID, Li.Name)
                    Btn.Font = New Font(Me.Font.FontFamily, 9.0F, FontStyle.Bold)
                    Btn.ForeColor = Color.Black
                    Btn.Parameters.Colors.ForeColor = Color.Black
                    Btn.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Starlight

                    Btn.Checked = False
                    Btn.AutoSize = True
                    Btn.BackColor = Me.BackColor
                    AddHandler Btn.SelectionChanged, AddressOf Btn_SelectionChanged
                    Arr.Add(Btn)
                End If
            Next
            Me.flowSUbItems.AddControl(Arr.ToArray(GetType(System.Windows.Forms.Control)))
            ' An empty side gets width 0, so the other side takes the space. If only buttons
            ' exist, column 0 is 50 and column 1 is 0.
            If Me.FlowOptions.Controls.Count = 0 Then
                Me.TableLayoutPanel2.ColumnStyles(1).Width = 0
            Else

                Me.TableLayoutPanel2.ColumnStyles(1).Width = 50
            End If
            If Me.flowSUbItems.ControlsPanel.Controls.Count = 0 Then
                Me.TableLayoutPanel2.ColumnStyles(0).Width = 0
            Else
                Me.TableLayoutPanel2.ColumnStyles(0).Width = 50
            End If
        Catch ex As Exception
            ' Errors are shown to the user, and the Finally block makes sure the panel is visible
            ' again either way.
            GAMsgBox.ShowMsgbox(ex)
        Finally
            Me.TableLayoutPanel2.Visible = True
        End Try
        Me.tblAll.Invalidate()
        Me.flowSUbItems.ControlsPanel.ResumeLayout()
    End Sub


    ''' <summary>
    ''' A child with the same LineItemID takes the new sub item, its price is recomputed, and the
    ''' method stops at that first match. With no match, a new child is added with the given
    ''' quantity.
    ''' </summary>
    Private Sub SubItemsSelectionChanged(ByVal ItemID As Integer, ByVal subItemID As Integer, ByVal qty As Integer)
        For Each ci As Order.OrderItems.CaseItem In Me.CaseItem.Children
            If ci.LineItemID = ItemID Then
                ci.SubItemID = subItemID
                ci.GetItemPrice(0)
                RefreshPrice()
                Return
            End If
        Next
        CaseItem.Children.Add(ItemID, subItemID, qty, True, 0)
        RefreshPrice()
    End Sub
    ''' <summary>
    ''' Selected with no matching child adds one with sub item 0 and quantity 1. NotSelected removes
    ''' the matching child. Selected with an existing child changes nothing except the price
    ''' display.
    ''' </summary>
    Private Sub Btn_SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer, ByVal Status As SubItemButton.ButtonStatus)
        Dim itm As Order.OrderItems.CaseItem = Me.CaseItem.Children.GetItemByLineID(ItemID)
        If itm Is Nothing And Status = SubItemButton.ButtonStatus.Selected Then
            CaseItem.Children.Add(ItemID, 0, 1, True, 0)
        ElseIf Status = SubItemButton.ButtonStatus.NotSelected Then
            CaseItem.Children.Remove(itm)
        End If
        Me.RefreshPrice()

    End Sub
    Public Sub SetInterface()
        ' Marks as Selected every button whose ItemID matches a child; it never clears a mark. The
        ' loop treats every control in the panel as a SubItemButton, the only kind LoadSubItems
        ' places there.
        For i As Integer = 0 To Me.CaseItem.Children.Count - 1
            Dim li As Order.OrderItems.CaseItem = Me.CaseItem.Children(i)
            For Each Ctrl As SubItemButton In Me.flowSUbItems.ControlsPanel.Controls
                If Ctrl.ItemID = li.LineItemID Then
                    Ctrl.Status = SubItemButton.ButtonStatus.Selected
                End If
            Next

        Next

    End Sub
    Public ReadOnly Property LineItem() As LineItem
        Get
            If m_Item Is Nothing Then
                m_Item = New LineItem(ItemID, True)
            End If
            Return m_Item
        End Get
    End Property
    ''' <summary>
    ''' True only when the item has no children and neither panel holds a selector or a button.
    ''' </summary>
    Public ReadOnly Property IsNotCustomizable() As Boolean
        Get
            If Me.CaseItem.Children.Count = 0 AndAlso Me.FlowOptions.Controls.Count = 0 AndAlso Me.flowSUbItems.ControlsPanel.Controls.Count = 0 Then
                Return True
            Else
                Return False
            End If

        End Get
    End Property
    Private Sub Ok()
        ' In Entry mode the live item is kept as is. Otherwise the clone, with the comment text,
        ' replaces it.
        If Me.Mode = CaseItemOptionLayoutMode.Entry Then
            If Not m_Attached Then
                Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Else
            m_CaseItemCopy.ExtraDesc = Me.txtComment.Text
            m_CaseItem = m_CaseItemCopy
            If Not m_Attached Then
                Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.OK

            End If
        End If
    End Sub
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Ok()

    End Sub
    Sub New()
        InitializeComponent()

    End Sub
    Private Sub RefreshPrice()
        If Not Me.CaseItem Is Nothing Then
            ' The "c" format gives the extended price as currency in the current culture.
            Me.lblPrice.Text = Me.CaseItem.ExtendedPrice.ToString("c")
        End If
    End Sub
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A dialog closes with Cancel, while an attached control just hides itself.
        If Not m_Attached Then
            Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Else
            Me.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unlike Ok, this button handler closes or hides the control without swapping in the clone or
    ''' copying the comment.
    ''' </summary>
    Private Sub btnOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not m_Attached Then
            Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.Visible = False
        End If
    End Sub
    Private Sub KB_UserKeyPressed(ByVal sender As Object, ByVal e As Dramelio.Controls.KeyBoardClickedEventArgs)
    End Sub

    Private Sub CaseItemOptions_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    ''' <summary>
    ''' Repaints both option panels and resumes layout of the table once the control loads.
    ''' </summary>
    Private Sub CaseItemOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.flowSUbItems.Invalidate()
        Me.FlowOptions.Invalidate()
        Me.TableLayoutPanel2.ResumeLayout()
        Me.TableLayoutPanel2.Invalidate()
    End Sub

    Private Sub CaseItemOptions_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged

    End Sub

    Private Sub CaseItemOptions_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

    End Sub

    Private Sub FlowOptions_SizeChanged(sender As Object, e As System.EventArgs) Handles FlowOptions.SizeChanged
        ' Keeps every selector filling the panel width as the panel resizes.
        For Each crl As Control In Me.FlowOptions.Controls
            crl.Width = Me.FlowOptions.Width - Me.FlowOptions.Margin.Right * 2
        Next
    End Sub
End Class
