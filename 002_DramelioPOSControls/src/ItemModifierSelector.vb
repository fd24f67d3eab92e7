' A user control that shows one toggle button per sub-item of a catalog line item and reports
' which sub-item is chosen. Setting ItemID rebuilds the buttons from the cached catalog. Setting
' CaseItem stores it and a clone, then checks the button for the sub-item already recorded for
' that line. Checking a button raises SelectionChanged with ItemID, the button's Tag and the case
' item's quantity. ItemID should be set before CaseItem, because every lookup compares button Tags
' in tbl.pnl.Controls against sub-item IDs.
Imports Dramelio.Common.Caching
Imports Dramelio.Controls
Imports Dramelio.POS.UI
Public Class ItemModifierSelector

    Private m_CaseItem As Dramelio.Order.OrderItems.CaseItem

    Public Event SelectionChanged(ByVal ItemID As Integer, ByVal SelectedSubiTemID As Integer, ByVal qty As Integer)
    Private m_ItemID As Integer = 0
    ''' <summary>
    ''' Clone taken in the CaseItem setter; Btn_SelectionChanged edits the clone's Children, so the
    ''' object assigned to CaseItem is left unchanged.
    ''' </summary>
    Private m_CaseItemCopy As Dramelio.Order.OrderItems.CaseItem

    Property CaseItem() As Dramelio.Order.OrderItems.CaseItem
        Get
            Return m_CaseItem
        End Get
        Set(ByVal value As Dramelio.Order.OrderItems.CaseItem)
            m_CaseItem = value
            m_CaseItemCopy = value.Clone
            If ItemID = 0 Then
                BuildButtons()
            End If

            ' The recorded sub-item comes from the case item itself when its line matches.
            ' Otherwise every child on that line has its sub-item checked in turn.
            If CaseItem.LineItemID = ItemID Then
                selectOption(CaseItem.SubItemID)
            Else
                For Each itm As Dramelio.Order.OrderItems.CaseItem In CaseItem.Children
                    If itm.LineItemID = ItemID Then
                        selectOption(itm.SubItemID)
                    End If
                Next
            End If
        End Set
    End Property

    Private Sub Rd_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' CheckedChanged fires for the button being cleared as well as the one being checked. The
        ' late-bound sender.checked test keeps only the newly checked button, so one event is
        ' raised per change.
        If GetSelectedID() > 0 AndAlso sender.checked Then
            RaiseEvent SelectionChanged(ItemID, GetSelectedID, CaseItem.Qty)
        End If
    End Sub
    ''' <summary>
    ''' Returns the Tag of the first checked control. If none is checked, the loop ends and the
    ''' function returns 0. Every control in the panel is cast to RadioButton.
    ''' </summary>
    Function GetSelectedID() As Integer
        Dim r As RadioButton
        For Each i As Object In tbl.pnl.Controls
            r = i
            If r.Checked Then
                Return r.Tag
            End If
        Next

    End Function

    Friend Sub selectOption(ByVal SubItID As Integer)
        ' Zero means no sub-item is recorded, so the current selection is kept.
        If SubItID = 0 Then
            Exit Sub
        End If
        Dim r As RadioButton
        For Each i As Object In tbl.pnl.Controls
            r = i
            ' Only the first button with a matching Tag is checked. With no match, nothing
            ' changes.
            If r.Tag = SubItID Then
                r.Checked = True
                Exit Sub
            End If
        Next

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private iSelected As Integer = 0
    Private iClnWid As Integer = 60
    Private MxWidth As Integer
    Private MinLeft As Integer
    Private Sub BuildButtons()
        Dim c As Color = Color.LightSlateGray
        Dim c2 As Color = c

        ' The line item is looked up in the cached categories. If it is not cached, it is
        ' constructed directly from the ID.
        Dim LineI As Catalog.LineItem = CacheStorage.GetItem(Of Catalog.CategoriesCollection)(CacheItemStatusType.WhenStart).GetItemByID(ItemID)

        If LineI Is Nothing Then
            LineI = New Catalog.LineItem(ItemID, True)
        End If


        lblOptionName.Text = "Select " & LineI.Name
        Dim col As Integer = LineI.SItems.Count + 1

        iClnWid = 100
        Me.ForeColor = Color.White
        Try

            tbl.SuspendLayout()

            ' Disposing a control removes it from its parent's Controls, so index 0 always holds
            ' the next remaining button until the panel is empty.
            Do While tbl.pnl.Controls.Count > 0
                tbl.pnl.Controls(0).Dispose()
            Loop

            lblOptionName.Parameters.Colors.BackColors = New Color() {basePOSPreferences.DefaultLighterBackColor, basePOSPreferences.DefaultLighterBackColor}
            lblOptionName.Parameters.Colors.ForeColor = Color.White
            lblOptionName.TextAlign = ContentAlignment.MiddleCenter
            tbl.NavigationButtonSize = 50
            Dim Btn As gRadioButton
            For Each subItm As Catalog.SubItem In LineI.SItems
                Btn = New gRadioButton()
                ' Names longer than 10 characters are split onto several lines at spaces.
                Btn.Text = wrapText(subItm.Name, 10)
                Btn.Font = New Font("Arial", 9, FontStyle.Bold)
                Btn.Dock = DockStyle.Fill
                Btn.BackColor = Color.Navy
                Btn.Parameters.UnCheckedColors.BackColors = New Color() {Color.FromArgb(0, 57, 105)}
                Btn.Parameters.UnCheckedColors.BackColors = New Color() {c, c2}
                Btn.Parameters.UnCheckedColors.ForeColor = Color.White
                Btn.Parameters.BorderWidth = 1
                Btn.Parameters.CheckedColors.BackColors = New Color() {Color.Yellow, Color.DarkGoldenrod}
                Btn.Parameters.CheckedColors.ForeColor = Color.Navy
                Btn.Parameters.UnCheckedColors.BorderColor = Color.WhiteSmoke
                Btn.Parameters.CheckedColors.BorderColor = Color.WhiteSmoke
                Btn.RenderType = SelectionBoxRenderType.XPStyle
                Btn.Appearance = Appearance.Button
                Btn.TextAlign = ContentAlignment.MiddleCenter
                Btn.AutoSize = True

                Btn.Width = 60
                Btn.ForeColor = Color.White

                Btn.Margin = New Padding(1, 0, 1, 0)
                ' The sub-item ID stored in Tag is the key used by GetSelectedID and selectOption.
                Btn.Tag = subItm.ID

                AddHandler Btn.CheckedChanged, AddressOf Rd_SelectionChanged


                tbl.AddControl(Btn)
            Next
        Catch ex As Exception
            Throw
        Finally
            ' Runs in Finally, so layout resumes even when building a button throws.
            tbl.ResumeLayout()
            tbl.Refresh()
        End Try
        tbl.UseOneScrollButton = True
        tbl.Invalidate()
        lblOptionName.BackColor = c
        lblOptionName.Parameters.Colors.BackColors = New Color() {c, basePOSPreferences.DefaultBackColor}

        ' The control, table, panel and panel parent all take the label's colour so they blend
        ' together.
        Me.BackColor = c
        tbl.BackColor = lblOptionName.BackColor
        tbl.pnl.BackColor = lblOptionName.BackColor
        tbl.pnl.Parent.BackColor = lblOptionName.BackColor

    End Sub
    ''' <summary>
    ''' Copies characters one by one. Once more than length+1 characters follow the last break, the
    ''' text is split at its last space after that break. For example, "Grilled Chicken Breast" with
    ''' length 10 becomes "Grilled", "Chicken" and "Breast" on three lines. Text with no such space
    ''' is never split.
    ''' </summary>
    Private Function wrapText(ByVal input As String, ByVal length As Integer)
        If String.IsNullOrEmpty(input) Then
            Return input
        End If
        If input.Length <= length Then
            Return input
        End If

        Dim s As String = input
        Dim output As String = ""
        Dim x As Integer
        Do While s <> ""
            If x < s.Length Then
                output &= s.Chars(x)
            Else
                s = ""
            End If

            If x > length Then
                Dim r As Integer = output.LastIndexOf(" ")
                If r <> -1 AndAlso r > output.LastIndexOf(vbLf) Then
                    output = output.Substring(0, r).Trim & vbCrLf & output.Substring(r).Trim
                    If s.Length > x Then
                        ' Drops the characters already copied. x restarts at 1 because index 0 of
                        ' the new s was already copied.
                        s = s.Substring(x)
                    End If
                    x = 0
                End If
            End If
            x += 1
        Loop
        Return output
    End Function
  
    Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
        Set(ByVal Value As Integer)
            m_ItemID = Value
            ' Every assignment rebuilds the buttons, which clears any checked selection.
            BuildButtons()
        End Set
    End Property
    Private Sub Btn_SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer, ByVal Status As SubItemButton.ButtonStatus)
        ' Selecting a line absent from the clone adds a child for it. A NotSelected status removes
        ' the child found for that line.
        Dim l As Dramelio.Order.OrderItems.CaseItem = m_CaseItemCopy.Children.GetItemByLineID(ItemID)
        If l Is Nothing And Status = SubItemButton.ButtonStatus.Selected Then
            m_CaseItemCopy.Children.Add(ItemID, 0, 1, True, 0)
        ElseIf Status = SubItemButton.ButtonStatus.NotSelected Then
            m_CaseItemCopy.Children.Remove(l)
        End If
    End Sub

    ''' <summary>
    ''' Adds plain buttons without clearing the panel or attaching Rd_SelectionChanged, so these
    ''' buttons raise no SelectionChanged.
    ''' </summary>
    Sub SetInterface()
        Dim subItms As Catalog.SubItemCollection = Catalog.SubItem.GetSumbItems(ItemID)
        Dim _Btn As gRadioButton
        For Each c As Catalog.SubItem In subItms
            _Btn = New gRadioButton
            _Btn.Text = c.Name
            _Btn.Tag = c.ID
            tbl.AddControl(_Btn)
        Next
    End Sub
    Private _mLineItem As Catalog.LineItem

    Public ReadOnly Property LineItem() As Catalog.LineItem
        Get
            ' Built once from the ItemID current at first access and then cached, so later ItemID
            ' changes do not refresh it.
            If _mLineItem Is Nothing Then
                _mLineItem = New Catalog.LineItem(ItemID, True)
            End If
            Return _mLineItem
        End Get
    End Property

End Class
