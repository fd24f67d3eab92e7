Imports Dramelio.Catalog
Imports Dramelio.Financial.Accounts
Imports Dramelio.POS.Controls
Imports Dramelio.POS.Controls.Admin.UI
Imports Dramelio.POS.UI
Imports Xunit

''' <summary>
''' The admin editors create what they edit: menu categories and items, price lists,
''' a grid editor's first row, accounts and roles, against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminEditorTests

    Private Shared Function Scalar(ByVal sql As String, ByVal value As Object) As Object
        Return Dramelio.Data.Tools.DbTools.ExecuteScaller(sql, New System.Data.IDataParameter() {New System.Data.SqlClient.SqlParameter("p0", value)}, Dramelio.Data.DataCon.ConnectionString)
    End Function

    <Fact>
    Public Sub CategoriesSavedWithNothingOrNoCodeTypedAreStoredApartAndANewItemIsSavedInOne()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' The line-item field the item's save writes besides ForceModifiers (seeded with the schema).
                If CInt(Scalar("Select Count(*) from UDF Where Title=@p0 and ObjectCode='LineItem'", "CheckPrint")) = 0 Then Call New Dramelio.UserDefinedFields.UDF("CheckPrint", "LineItem").Save(Nothing)
                Dim names = {"c" & Guid.NewGuid.ToString("N").Substring(0, 6), "c" & Guid.NewGuid.ToString("N").Substring(0, 6)}
                Dim blanks = Function() CInt(Scalar("Select Count(*) from Categories Where Name=@p0", ""))
                Dim before As Integer = blanks()
                Dim cb As New CategoryBlock
                Using f As Form = ShowOnForm(cb)
                    ' Save And New with nothing typed stores a category with no name; the
                    ' names typed next, the first with no code (as the setup wizard's), are saved in turn.
                    cb.PreformSaveNew(False)
                    For Each n In names
                        For Each box In If(n Is names(0), {"txtCategoryName"}, {"txtCategoryName", "txtCategoryCode"})
                            AdminAccountingTests.Part(Of Control)(cb, box).Text = n
                            AdminAccountingTests.Part(Of Control)(cb, box).DataBindings("Text").WriteValue()
                        Next
                        cb.PreformSaveNew(False)
                    Next
                End Using
                Assert.Equal(before + 1, blanks())
                Assert.Equal("", CStr(Scalar("Select Code from Categories Where Name=@p0", names(0))))
                Dim ids = names.Select(Function(n) CInt(Scalar("Select ID from Categories Where Name=@p0", n))).ToArray()
                Assert.True(ids(0) > 0 AndAlso ids(1) > 0 AndAlso ids(0) <> ids(1))

                ' The item editor is made before it is on a form, as the editor pool makes it.
                Dim ie As New ItemEditBlock
                Dim item = "i" & names(0)
                Using f As Form = ShowOnForm(ie)
                    Named(Of Control)(ie, "txtName").Text = item
                    Dim cbo = Named(Of ComboBox)(ie, "cboCategory")
                    cbo.SelectedIndex = cbo.Items.Cast(Of Category).ToList.FindIndex(Function(c) c.CategoryID = ids(1))
                    ie.PreformSaveClose(False)
                End Using
                Assert.Equal(ids(1), CInt(Scalar("Select CategoryID from LineItems Where Name=@p0", item)))

                ' A colour picked in the preview is a category field (seeded with the schema); one
                ' cleared by Restore Defaults leaves the category button its own look.
                Dim cat As New Category(ids(1))
                cat.Attributes.Add("BackColor", Drawing.Color.Red.ToArgb)
                cat.Attributes.Add("ForeColor", Drawing.Color.Yellow.ToArgb)
                cat.Save()
                cat.Attributes.Add("ForeColor", Nothing)
                cat.Save()
                Dim cats As New CategoriesCollection
                cats.Load()
                Dim btn As New CategoryButton(ids(1), 0, 0, Nothing) With {.ForeColor = Drawing.Color.White}
                ObjectPreview.ApplyUDFStyle(cats.Cast(Of Category).Single(Function(c) c.CategoryID = ids(1)), btn)
                Assert.Equal(Drawing.Color.White, btn.ForeColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheBasePriceTypedForAnItemIsNotWrittenIntoItsPriceListBox()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Call New Category With {.Name = Unique("c"), .Code = Unique("k"), .Type = CategoryType.Symbol}.Save()
                Dim pl As New Dramelio.Pricing.PriceList With {.Name = Unique("to"), .AssignedTo = Dramelio.Pricing.PriceListAssignType.Everyone}
                pl.Save()
                Dim ed = POSTools.ShowItemEditor(0, Nothing, False)
                Using f As Form = ShowOnForm(ed)
                    Dim box = FindAll(Of LabelTextBox)(ed).Single(Function(b) b.Title = pl.Name & ":")
                    Dim basePrice = AdminAccountingTests.Part(Of LabelTextBox)(ed, "txtBasePrice")
                    basePrice.Value = 9D
                    Raise(basePrice, "OnLeave", EventArgs.Empty)
                    Assert.Equal(0D, CDec(box.Text))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AddNewInThePriceManagerMakesAPriceList()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' The program's start makes the handlers of the pickers' add requests.
                Dim tools As New POSAdminTools
                Dim count = Function() CInt(Scalar("Select Count(*) from PriceLists Where Name=@p0", "New Price list"))
                Dim before As Integer = count()
                Dim pm As New PriceManager
                Using f As Form = ShowOnForm(pm)
                    Dim sel = AdminAccountingTests.Part(Of SelectorBLK)(pm, "SelectorBLK1")
                    Raise(FindAll(Of Control)(sel).First(Function(b) b.Text.StartsWith("Add New")), "OnClick", EventArgs.Empty)
                End Using
                Assert.Equal(before + 1, count())
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyGridEditorOffersNewAndSavesItsFirstRowADrawer()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim safe = AdminAccountingTests.NewSysAccount(DefaultAccountType.SafeBox)
                Dim ed As New BaseGridEditor With {.Type = SelectionListType.CashDrawer}
                Dim loads As Integer
                AddHandler ed.Selector.ItemsLoaded, Sub() loads += 1
                Using f As New Form With {.Size = New Size(900, 600), .ShowInTaskbar = False}
                    f.Controls.Add(ed)
                    f.Show()
                    ' Before the list has loaded or a row is picked.
                    Dim btnNew = AdminAccountingTests.Part(Of Control)(ed, "btnNew")
                    Assert.True(btnNew.Visible)
                    Raise(btnNew, "OnClick", EventArgs.Empty)
                    Dim acc = ed.EditControl
                    AdminAccountingTests.Part(Of Control)(acc, "txtAccountName").Text = "dr" & safe.Name
                    AdminAccountingTests.Part(Of Control)(acc, "btnDrawerSafe").Tag = safe.Account.AccountID
                    Raise(AdminAccountingTests.Part(Of Control)(ed, "btnOk"), "OnClick", EventArgs.Empty)
                    ' The list's two loads (on showing and after the save) come back to this thread: the
                    ' form stays until they have, or the next test's screens would run them on a closed grid.
                    AdminReportTests.WaitFor(Function() loads >= 2)
                End Using
                Dim drawer = Accountant.GetSysAccounts(DefaultAccountType.Drawer).Cast(Of Dramelio.Interfaces.ISystemAccount).Single(Function(a) a.Name = "dr" & safe.Name)
                Assert.Equal(safe.Account.AccountID, drawer.OtherAccountID)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheAccountEditorMakesExpenseAccountsAfterTheListsNewAndSaveAndNew()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim shown = AdminAccountingTests.NewSysAccount(DefaultAccountType.Expense)
                Dim blk As New AccountEditBlk(DefaultAccountType.Expense)
                Using f As Form = ShowOnForm(blk)
                    Dim name = AdminAccountingTests.Part(Of Control)(blk, "txtAccountName")
                    ' A row of the list is shown, then the list's New (0): Save And New.
                    blk.ObjectItemID = shown.Account.AccountID
                    blk.ObjectItemID = 0
                    name.Text = shown.Name & "a"
                    blk.PreformSaveNew(False)
                    ' What Save And New leaves (-1): Save.
                    blk.ObjectItemID = -1
                    name.Text = shown.Name & "b"
                    blk.PreformSaveClose(False)
                End Using
                Dim names = Accountant.GetSysAccounts(DefaultAccountType.Expense).Cast(Of Dramelio.Interfaces.ISystemAccount).Select(Function(a) a.Name).ToList()
                Assert.Contains(shown.Name & "a", names)
                Assert.Contains(shown.Name & "b", names)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEditorsCalculatorAndMenuTurnedOnInTheDesignerStayOn()
        ' The designer writes a property only where it differs from its declared default, so a value
        ' it leaves out must be the one a new control starts with.
        OnUiThread(Sub()
                For Each name In {"ShowCalc", "ShowMenu"}
                    Dim edited As New BaseAdminControl
                    Dim prop = System.ComponentModel.TypeDescriptor.GetProperties(edited)(name)
                    prop.SetValue(edited, True)
                    Assert.True(prop.ShouldSerializeValue(edited) OrElse CBool(prop.GetValue(New BaseAdminControl)), name)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub TheRoleListShowsARoleTheRoleEditorSaved()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim role = "r" & Guid.NewGuid.ToString("N").Substring(0, 6)
                Dim ed As New BaseGridEditor With {.Type = SelectionListType.UserRoles}
                Using f As Form = ShowOnForm(ed)
                    Raise(AdminAccountingTests.Part(Of Control)(ed, "btnNew"), "OnClick", EventArgs.Empty)
                    AdminAccountingTests.Part(Of Control)(ed.EditControl, "LabelTextBox1").Text = role
                    Raise(AdminAccountingTests.Part(Of Control)(ed, "btnOk"), "OnClick", EventArgs.Empty)
                    Dim grid = FindAll(Of DataGridView)(ed.Selector).Single()
                    Dim listed = Function() grid.Rows.Cast(Of DataGridViewRow).Any(Function(r) DirectCast(r.DataBoundItem, Dramelio.Security.Role).RoleName = role)
                    AdminReportTests.WaitFor(listed)
                End Using
            End Sub)
    End Sub
End Class

''' <summary>
''' The table map in Admin mode, opened from the header's menu.
''' </summary>
<Collection("pos")>
Public Class AdminTableMapTests

    <Fact>
    Public Sub ATakeOutTableIsAddedOnAnEmptyCellAndRenamed()
        Run(Sub()
                Dim tools As New POSAdminTools
                Dim header = New frmAdminHolder3().Controls.OfType(Of MDISwitcher)().Single()
                Dim name = Unique("to")
                Dim col, row As Integer
                Dim saved As Dramelio.POS.Tables.Table = Nothing
                ' Types the table's name (and type) in the cell's editor and saves it.
                Dim edit = Sub(text As String, type As Object)
                               AdminAccountingTests.WhenShown(Of TableDetail)(
                                   Sub(td)
                                       Dim box = AdminAccountingTests.Part(Of Control)(td, "txtTableName")
                                       box.Text = text
                                       box.DataBindings("Text").WriteValue()
                                       If type IsNot Nothing Then
                                           AdminAccountingTests.Part(Of ComboBox)(td, "cboType").SelectedItem = type
                                           AdminAccountingTests.Part(Of Control)(td, "cboType").DataBindings("Text").WriteValue()
                                       End If
                                       td.PreformSaveClose(False)
                                   End Sub)
                           End Sub
                ' Once the map (the layout in Admin mode) is up: a new table on an empty cell, then renamed.
                Dim tm As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler tm.Tick, Sub()
                                        Dim lyt = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible).SelectMany(Function(f) FindAll(Of TableLayout)(f)).FirstOrDefault(Function(l) l.Mode = LayoutMode.Admin)
                                        If lyt Is Nothing Then Return
                                        tm.Stop()
                                        Try
                                            Dim cell = FindAll(Of TableButton)(lyt).First(Function(b) b.TableID = 0)
                                            col = cell.ColumnIndex
                                            row = cell.RowIndex
                                            edit(name, Dramelio.TableType.TakeOut)
                                            Click(cell)
                                            saved = Dramelio.POS.Tables.Tables.GetTable(col, row, 1)
                                            edit(name & "b", Nothing)
                                            ' A save rebuilds the map: the cell now holds a new button.
                                            Click(FindAll(Of TableButton)(lyt).First(Function(b) b.TableID = saved.TableID))
                                        Finally
                                            lyt.FindForm().DialogResult = DialogResult.Cancel
                                        End Try
                                    End Sub
                tm.Start()
                header.menuMore.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = "Table Layout").PerformClick()
                Assert.True(col >= 0 AndAlso row >= 0)
                Assert.Equal(name, saved.Name)
                Dim renamed As New Dramelio.POS.Tables.Table(saved.TableID)
                Assert.Equal(name & "b", renamed.Name)
                Assert.Equal(Dramelio.TableType.ToGo, renamed.TableType)
            End Sub)
    End Sub
End Class

''' <summary>
''' A modifier made in Menu Catalog's item editor, ordered with its item.
''' </summary>
<Collection("pos")>
Public Class AdminItemModifierTests

    <Fact>
    Public Sub AModifierAddedInTheItemEditorIsAttachedAndPricedOnAnOrder()
        Run(Sub()
                Dim name = Unique("x")
                ' Add New Modifiers opens the modifier's editor in its own window: name, price, Save And Close.
                AdminAccountingTests.WhenShown(Of ChildItemEditor)(Sub(ce)
                                                                       Named(Of Control)(ce, "txtName").Text = name
                                                                       ce.CurrentLineLineItem.BasePrice = 1.5D
                                                                       Raise(Named(Of Control)(ce.ParentForm, "btnOk"), "OnClick", EventArgs.Empty)
                                                                   End Sub)
                ' A new item, made in the item editor with its modifier.
                Dim ie = POSTools.ShowItemEditor(0, MenuItem.CategoryID, 0, Nothing, False)
                Using f As Form = ShowOnForm(ie)
                    Named(Of Control)(ie, "txtName").Text = Unique("c")
                    ie.CurrentLineLineItem.BasePrice = 3
                    Raise(Named(Of Control)(ie, "btnAddSubItem"), "OnClick", EventArgs.Empty)
                    ' The editor lists it among the item's modifiers.
                    Assert.Equal(name, CStr(Named(Of DataGridView)(ie, "gvChildrens").Rows(0).Cells(0).Value))
                    ie.PreformSaveClose(False)
                End Using
                Dim item = New LineItem(ie.CurrentLineLineItem.ID, True)
                Assert.Equal(MenuItem.CategoryID, item.CategoryID)
                Dim modifier = item.Children.Single()
                Assert.Equal(name, modifier.Name)

                ' Without a restart, the item's line on a check offers it, and it is priced with the item.
                WhenOpen(Of Dramelio.POS.UI.Forms.frmNumEntry)(Sub(ne)
                                                                   KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "1").PerformClick()
                                                                   Raise(KeyOf(Of Dramelio.Controls.gKeyboardButton)(ne.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                                                               End Sub)
                Click(ButtonOf(NewTable(Dramelio.TableType.DinnerInHouse, 6)))
                Dim th = Holder()
                Click(FindAll(Of CategoryButton)(th).Single(Function(c) c.CategoryID = item.CategoryID))
                Click(FindAll(Of ItemButton)(th).Single(Function(b) b.ItemID = item.ID))
                Raise(Named(Of DataGridView)(th, "gvItems"), "OnCellClick", New DataGridViewCellEventArgs(2, 0))
                Click(FindAll(Of Dramelio.POS.UI.SubItemButton)(th.ParentForm).Single(Function(b) b.ItemID = modifier.ID))
                Named(Of Button)(th.ParentForm, "btnOK").PerformClick()
                Click(Named(Of Button)(th, "btnSend"))
                Dim check = Dramelio.POS.Tables.POSOrderDataSource.Load(th.CurrentJob.ID)
                Assert.Equal(modifier.ID, check.Items.Single().Children.Single().LineItemID)
                Assert.Equal(4.5D, check.NetTotal)
                Assert.Empty(Messages)
            End Sub)
    End Sub
End Class
