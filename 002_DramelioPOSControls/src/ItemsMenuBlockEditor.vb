' Hosts a menu catalog and an inventory catalog on separate tabs and sends the toolbar buttons to
' whichever catalog's tab is selected. Tab 0 goes to MenuItems and any other tab goes to
' InventoryItems. The constructor sets up both catalogs, then loads the category-height counter
' from preferences. Only after that does it set init, so later counter edits are saved back and
' refresh the menu catalog.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Public Class ItemsMenuBlockEditor
    Inherits BaseAdminControl

    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        InventoryItems.CategoryType = Catalog.CategoryType.InventoryItems
        InventoryItems.Visible = True
        MenuItems.HideNumbers = True
        InventoryItems.HideNumbers = True
        Counter1.Value = CStr(basePOSPreferences.CategoryHeight)
        ' init is set after Counter1.Value is loaded, so the TextChanged handler skips that first
        ' assignment instead of writing the same height back.
        init = True
        MenuItems.BackColor = System.Drawing.Color.FromArgb(61, 73, 133)
        InventoryItems.BackColor = System.Drawing.Color.FromArgb(73, 85, 122)
    End Sub

    Public Sub RefreshReports()
    End Sub


    ''' <summary>
    ''' Stays False until the constructor has finished seeding the counter.
    ''' </summary>
    Dim init As Boolean
    Private Sub admincnt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Counter1.TextChanged
        If init = False Then
            Exit Sub
        End If
        ' Val reads the leading number in the text and gives 0 for non-numeric text. Only the menu
        ' catalog is refreshed here, not InventoryItems.
        basePOSPreferences.CategoryHeight = CInt(Val(Counter1.Value))
        MenuItems.catalog.Refresh()
    End Sub

    Private Sub btnAddMenuCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddMenuCategory.Click
        ' Any index other than 0 is treated as the inventory tab.
        If FlatTabControl1.SelectedIndex = 0 Then
            MenuItems.RaiseAddnewCategory()
        Else
            InventoryItems.RaiseAddnewCategory()
        End If
    End Sub

    Private Sub ItemsMenuBlockEditor_FormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormActivated
        MenuItems.SetCatsImage()
    End Sub

    Private Sub btnEditMenuCategory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditMenuCategory.Click
        If FlatTabControl1.SelectedIndex = 0 Then
            MenuItems.EditCrCategory(Nothing)
        Else
            InventoryItems.EditCrCategory(Nothing)
        End If
    End Sub

    Private Sub btnAddItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        If FlatTabControl1.SelectedIndex = 0 Then
            MenuItems.RaiseNewItemEvent(sender, e)
        Else
            InventoryItems.RaiseNewItemEvent(sender, e)
        End If
    End Sub

    Private Sub ItemsMenuBlockEditor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        btnAddMenuCategory.Width = 100
        btnEditMenuCategory.Width = btnAddMenuCategory.Width
        btnAddItem.Width = btnAddMenuCategory.Width
        ' The buttons are right-aligned from the control's width. With a width of 800, Add
        ' Category sits at 700, Edit at 600 touching it, and Add Item at 496 after a 4-pixel gap.
        btnAddMenuCategory.Left = Me.Width - btnAddMenuCategory.Width
        btnEditMenuCategory.Left = Me.Width - btnEditMenuCategory.Width - btnAddMenuCategory.Width
        btnAddItem.Left = btnEditMenuCategory.Left - btnAddItem.Width - 4
        btnEditMenuCategory.BringToFront()
        btnAddItem.BringToFront()
    End Sub

    Private Sub FlatTabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlatTabControl1.SelectedIndexChanged
        If FlatTabControl1.SelectedIndex = 0 Then
            btnAddMenuCategory.Text = "Add Menu Category"
            btnAddMenuCategory.Visible = True
        ElseIf FlatTabControl1.SelectedIndex = 1 Then
            btnAddMenuCategory.Text = "Add Inventory Category"
            btnAddMenuCategory.Visible = True
        ElseIf FlatTabControl1.SelectedIndex = 3 Then
        Else
            btnAddMenuCategory.Visible = False
        End If
    End Sub
End Class
