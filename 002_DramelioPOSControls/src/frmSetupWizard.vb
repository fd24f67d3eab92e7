' Builds a setup wizard whose pages are only the setup steps that SetupChecker reports as not yet
' installed, added in a fixed order. The constructor hooks the Items page's category click and
' runs PreLoad to pick the pages and fill the selectors. It then blanks the tab captions and,
' outside the tester switch, shrinks the tab strip so only Next and Back move between pages. Each
' page change resets the button captions, and the "Finish" caption is what makes Next return OK
' instead of advancing.
Imports Dramelio.UI.Forms
Imports Dramelio.POS.UI.Forms
Imports System.Drawing
Public Class frmSetupWizard
    Dim Checker As SetupChecker
    Private Sub frmSetupWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' The Checker flags are read before Checker.Install() runs, so the page list reflects what was
    ''' missing when the wizard opened. Clearing the pages first keeps a repeated call from adding
    ''' duplicates, and an existing Checker is reused.
    ''' </summary>
    Sub PreLoad()
        tbWz.TabPages.Clear()
        If Checker Is Nothing Then
            Checker = New SetupChecker
        End If

        ' Pages are appended in this order, which is the order Next walks through them.
        If Checker.EmployeesInstalled = False Then
            tbWz.TabPages.Add(tbEmps)
        End If
        If Checker.SafeBoxesInstalled = False Then
            tbWz.TabPages.Add(tbSafeBoxes)
        End If
        If Checker.DrawersInstalled = False Then
            tbWz.TabPages.Add(tbDrawers)
        End If
        If Checker.BankAccountsInstalled = False Then
            tbWz.TabPages.Add(tbBankAccount)
        End If
        If Checker.TablesInstalled = False Then
            tbWz.TabPages.Add(tbTables)
        End If
        If Checker.VendorsInstalled = False Then
            tbWz.TabPages.Add(tbVendors)
        End If
        If Checker.WareHouseInstalled = False Then
            tbWz.TabPages.Add(tbWarehouses)
        End If
        If Checker.ItemsInstalled = False Then
            tbWz.TabPages.Add(tbItems)
        End If
        If Checker.StationsInstalled = False Then
            tbWz.TabPages.Add(tbStationss)
        End If
        If Checker.MachineInstalled = False Then
            tbWz.TabPages.Add(tbMachine)
        End If


        POSPreferences.HideProgress()


        Checker.Install()
        ' Sets the first button state here, because the list was rebuilt and no
        ' SelectedIndexChanged may have fired for it.
        SetbtnNext()

        selDrawers.LoadControls()
        selEmps.LoadControls()
        selEmps.LoadControls()
        selSafeBoxes.LoadControls()
        selVendors.LoadControls()
        selBankAccs.LoadControls()
        selWarehouses.LoadControls()
        SelectorBLK1.LoadControls()
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddHandler ItemsMenuBlock1.Catalog.CategoryClicked, AddressOf ItemsCategory_Clicked

        PreLoad()


        ' Captions are blanked so that no page titles show in the strip.
        For i As Integer = 0 To tbWz.TabPages.Count - 1
            tbWz.TabPages(i).Text = ""

        Next
        ' Command() is the raw command line. Unless it contains "debugingbytester" in any letter
        ' case, the tab headers are sized down to nothing, so the user cannot click straight to
        ' another page.
        If Command().ToLower.Trim.IndexOf("debugingbytester") = -1 Then
            tbWz.ItemSize = New Size(1, 1)
            tbWz.ItemSize = New Size(0, 1)
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The caption set in SetbtnNext marks the last page, so renaming "Finish" there stops the
        ' form from closing. The OK result ends the dialog (disposing the form inside its own
        ' ShowDialog left that call waiting under Mono).
        If btnNext.Text = "Finish" Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If
        ' Changing SelectedIndex raises SelectedIndexChanged, which refreshes the buttons through
        ' SetbtnNext.
        tbWz.SelectedIndex += 1
    End Sub


    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ' Back is hidden on the first page, so this button does not move below index 0.
        tbWz.SelectedIndex -= 1

    End Sub

    Private Sub SetbtnNext()
        ' With 3 pages, index 2 gives "Finish" and index 0 gives "Next" with Back hidden. With no
        ' pages, TabCount-1 and SelectedIndex are both -1, so "Finish" shows at once.
        If tbWz.TabCount - 1 = tbWz.SelectedIndex Then
            btnNext.Text = "Finish"
        Else
            If tbWz.TabCount = 1 Then
                btnNext.Text = "Finish"
                btnBack.Visible = False
            Else
                btnNext.Text = "Next"
                btnBack.Visible = True
            End If

        End If
        ' This check runs after either branch, so it hides Back even when the last page is also
        ' the first.
        If tbWz.TabCount = 1 Or tbWz.SelectedIndex = 0 Then
            btnBack.Visible = False
        End If
    End Sub

    Private Sub tbWz_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWz.SelectedIndexChanged
        SetbtnNext()
    End Sub

    Private Sub selDrawers_ItemAdded(ByVal sender As Object, ByVal ItemID As Integer) Handles selDrawers.ItemAdded
        ' Both 0 and -1 count as no drawer account, so the first drawer added becomes the machine
        ' default and later ones leave it alone.
        If Common.thisMachineSettings.DrawerAccountID = 0 Or Common.thisMachineSettings.DrawerAccountID = -1 Then
            Common.thisMachineSettings.DrawerAccountID = ItemID
        End If
    End Sub

    Private Sub ItemsMenuBlock1_AddSpecialItem_Clicked(ByVal sender As Object) Handles ItemsMenuBlock1.AddSpecialItem_Clicked
        ' The Items page's special-item button is its Add Category.
        ItemsMenuBlock1.RaiseAddnewCategory()
    End Sub

    Private Sub ItemsCategory_Clicked(ByVal sender As Control, ByVal CategoryID As Integer)
        ' A category picked on the Items page takes a new item, as the menu editor's Add Item does.
        Dim frmLi As New ItemEditBlock
        frmLi.SetCategory(CategoryID)
        ' A new item made from the wizard starts out printable.
        frmLi.chkPrintAble.Checked = True
        frmLi.ShowKeyBoardForm()
    End Sub

    Private Sub selSafeBoxes_ItemAdded(ByVal sender As Object, ByVal ItemID As Integer) Handles selSafeBoxes.ItemAdded
        ' This follows the drawer rule: the first safe box added fills an unset SafeAccountID of 0
        ' or -1.
        If Common.thisMachineSettings.SafeAccountID = 0 Or Common.thisMachineSettings.SafeAccountID = -1 Then
            Common.thisMachineSettings.SafeAccountID = ItemID
        End If
    End Sub

End Class
