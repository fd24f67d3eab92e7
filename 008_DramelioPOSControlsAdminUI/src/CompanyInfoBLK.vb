' Lets an administrator edit company preferences from touch input: a PropertyGrid edits one
' BaseCompanyInfo instance, and a binding source shows the company address record taken from that
' same instance. Tapping a grid row opens an on-screen keyboard or number pad and writes the
' result back through the row's property descriptor. Text edits are stored at once through SaveME,
' which saves both records and then resets the company info cache item. A settings-grid click
' handler dispatches on each row's setting type to file, expense-type, payment-option and minutes
' dialogs, or flips a value directly. Save-and-close runs SaveME and disposes the host form.
Imports System.ComponentModel
Imports Dramelio.POS
Imports Dramelio.POS.Controls
Imports Dramelio.POS.Controls.UI
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Common
Imports Dramelio.Templates

Public Class CompanyInfoBLK

#Region "Properties"

    Private m_CompanyInfo As Dramelio.Common.AddressBook
    ''' <summary>
    ''' The company record that the grid's Company Info. fields edit (baseInfo), kept once read.
    ''' </summary>
    Public ReadOnly Property CompanyInfo() As Dramelio.Common.AddressBook
        Get
            ' The record is read once, so the binding source and SaveME use the same instance and
            ' the edits made through the binding are the ones saved.
            If m_CompanyInfo Is Nothing Then
                m_CompanyInfo = baseInfo.CompanyInfo
            End If
            Return m_CompanyInfo
        End Get
    End Property
#End Region

#Region "Private Methods"

    Private baseInfo As New BaseCompanyInfo
    Private m_SelProp As Object

    Private Sub ShowInfo()
    End Sub

    Private Sub SaveME()

        ' Both records are saved before the cache item is reset, so anything that reloads company
        ' info after the reset reads the saved values.
        baseInfo.Save()
        CompanyInfo.Save()

        Dramelio.Common.Caching.CacheStorage.ResetItem(Common.Caching.CacheItemStatusType.CompanyInfo)
    End Sub

    Private Sub CompanyInfoBLK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
#End Region

#Region "Public Methods"

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.TitleText = "Preferences"
        Me.Text = "Company Preferences"
        Me.ShowDelete = False
        Me.ShowSaveNew = False

        ShowInfo()

        ' The baseInfo field is initialized before this constructor body runs, so the lazy
        ' CompanyInfo getter can read from it here.
        CompanyInfoBS.DataSource = CompanyInfo
        PreLoad()
        AddHandler SizeChanged, AddressOf CompanyInfoBLK_SizeChanged

        ' The grid edits baseInfo directly, and the tap handlers below write into the same object.
        pgrid.SelectedObject = baseInfo

        ' The categories start collapsed, so a row's dialog only opens after its category is
        ' expanded and the row is tapped.
        pgrid.CollapseAllGridItems()

    End Sub

    Private Sub gvGeneralSettings_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Only clicks in the third column act; the row's theType, cast to SettingType, chooses the
        ' dialog or toggle.
        If e.ColumnIndex = 2 Then
            Dim aIT = CType(sender.Rows(e.RowIndex).DataBoundItem, ItemObject)

            Select Case CType(aIT.theType, SettingType)

                Case SettingType.QBPath
                    Dim OpenF As New OpenFileDialog()
                    OpenF.Filter = "QuickBooks File|*.QBW"
                    If OpenF.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' The chosen path is stored as a preference of the current company;
                        ' cancelling the dialog stores nothing.
                        Dramelio.Data.Common.PrefItem.saveValue(Data.Common.PrefItem.PrefItemType.QuickBooksPath, OpenF.FileName, _
                                                                Common.Services.CurrentCompanyID)
                    End If

                Case SettingType.InventoryNegativeExpenseType
                    Dim aFrm As CaseExpenseTypeBLK
                    ' With no value yet, the dialog opens on a default item type for a new expense
                    ' type; otherwise theValue3, converted with CInt, is passed in.
                    If aIT.theValue Is Nothing Then
                        aFrm = New CaseExpenseTypeBLK(Dramelio.Catalog.CaseExpenseItemType.SubTotal_Included_Negative)
                    Else
                        aFrm = New CaseExpenseTypeBLK(CInt(aIT.theValue3))
                    End If
                    If aFrm.ShowControlInForm("") = Windows.Forms.DialogResult.OK Then
                        PreLoad()
                    End If

                Case SettingType.InventoryExpenseType
                    Dim aFrm As CaseExpenseTypeBLK
                    If aIT.theValue Is Nothing Then
                        aFrm = New CaseExpenseTypeBLK(Dramelio.Catalog.CaseExpenseItemType.Check_Included)
                    Else
                        aFrm = New CaseExpenseTypeBLK(CInt(aIT.theValue3))
                    End If
                    If aFrm.ShowControlInForm("") = Windows.Forms.DialogResult.OK Then
                        PreLoad()
                    End If

                Case SettingType.NonTaxableInventoryExpenseType
                    Dim aFrm As CaseExpenseTypeBLK
                    If aIT.theValue Is Nothing Then
                        aFrm = New CaseExpenseTypeBLK(Dramelio.Catalog.CaseExpenseItemType.NonTax_Included)
                    Else
                        aFrm = New CaseExpenseTypeBLK(CInt(aIT.theValue3))
                    End If
                    If aFrm.ShowControlInForm("") = Windows.Forms.DialogResult.OK Then
                        PreLoad()
                    End If


                Case SettingType.GratuityExpenseType
                    ' With no value, a dollar-amount line-item type titled "Discount" for all
                    ' tables is created and saved without a dialog; otherwise the existing type's
                    ' base flips, so Check_Connected becomes InventoryProfit and any other value
                    ' becomes Check_Connected.
                    If aIT.theValue Is Nothing Then

                        Dim aExpsType As New Dramelio.Order.Expenses.CaseExpenseType()
                        aExpsType.Title = "Discount"
                        aExpsType.ExpenseCalcFrom = Dramelio.Inventory.CalculationFromType.Check_Connected
                        aExpsType.ExpenseCalcType = Dramelio.Inventory.CalculationType.Dollar_Amount
                        aExpsType.ItemType = Dramelio.Catalog.CaseExpenseItemType.LineItem
                        aExpsType.TableTypes = Dramelio.Order.Expenses.ApplyTableType.All

                        aExpsType.Save()
                        PreLoad()
                    Else
                        Dim aExpsType As New Dramelio.Order.Expenses.CaseExpenseType(aIT.theValue3)
                        aExpsType.ExpenseCalcFrom = IIf(aExpsType.ExpenseCalcFrom = Dramelio.Inventory.CalculationFromType.Check_Connected, Dramelio.Inventory.CalculationFromType.InventoryProfit, Dramelio.Inventory.CalculationFromType.Check_Connected)
                        aExpsType.Save()

                        PreLoad()

                    End If



                Case SettingType.PaymentOption
                    ' After OK, the list is reloaded just as it is after the expense-type dialogs.
                    Dim aFrm As New PaymentOptionBLK(0)
                    If aFrm.ShowControlInForm("") = Windows.Forms.DialogResult.OK Then
                        PreLoad()
                    End If
                Case SettingType.CloseTableTimeOut
                    Dim aFrm As New frmNumEntry()
                    aFrm.Text = "Enter Minutes"

                    ' ShowDot allows fractional minutes, and KeyPad1.Value is stored only on OK.
                    aFrm.KeyPad1.ShowDot = True
                    If aFrm.ShowDialog = MsgBoxResult.Ok Then

                        Dramelio.POS.UI.basePOSPreferences.CloseTableTimeOut = aFrm.KeyPad1.Value
                        PreLoad()
                    End If

                Case SettingType.AutoClockIn
                    ' The first = assigns and the second compares, so this inverts the setting:
                    ' True becomes False and False becomes True.
                    GAApplicationSettings.AutoClockIn = GAApplicationSettings.AutoClockIn = False
                    PreLoad()

            End Select
        End If



    End Sub
    Private Sub PreLoad()


    End Sub

    Private Sub gvGeneralSettings_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs)
        Dim aGrid As POSDataGrid = sender
        Dim aIT = CType(aGrid.Rows(e.RowIndex).DataBoundItem, ItemObject)
        If aIT IsNot Nothing Then
            ' Rows whose theType is -1 or 4 are drawn bold on WhiteSmoke, and their selection
            ' colours match, so selecting one shows no highlight.
            If aIT.theType = -1 Or aIT.theType = 4 Then
                aGrid.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.WhiteSmoke
                aGrid.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Black
                aGrid.Rows(e.RowIndex).DefaultCellStyle.Font = New Font(aGrid.Rows(e.RowIndex).DefaultCellStyle.Font, FontStyle.Bold)
                aGrid.Rows(e.RowIndex).DefaultCellStyle.SelectionForeColor = Color.Black
                aGrid.Rows(e.RowIndex).DefaultCellStyle.SelectionBackColor = Color.WhiteSmoke
            End If

        End If

    End Sub

    Private Sub SelectorBLK1_ItemClick(ByVal sender As Object, ByVal ItemID As Integer)

        Try
            ' Any error from opening the comment block is shown in a message box rather than
            ' raised.
            Dim aF As New GuestCommentBLK(ItemID)
            aF.ShowControlInForm("")
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub XpCaption4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

    Private Sub CompanyInfoBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        SaveME()
        ' The host form is disposed after the save, which closes this block with it.
        ParentForm.Dispose()

    End Sub

    Private Sub CompanyInfoBLK_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        tblall.Height = Height
        ' The first column is held at 160 wide, and the table is stretched to the block's height
        ' on each resize.
        tblall.ColumnStyles(0).Width = 160
        tblall.Invalidate()
    End Sub

    Private Sub pgrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pgrid.Click
        Try
            ' Taps are ignored while the block is not on a visible form, for example during
            ' construction.
            If ParentForm Is Nothing Then
                Exit Sub
            End If
            If ParentForm.Visible = False Then
                Exit Sub
            End If

            If pgrid.SelectedGridItem.GridItemType = GridItemType.Property Then

                ' Only string properties open the keyboard here; other types are handled by the
                ' selection handler below.
                If pgrid.SelectedGridItem.PropertyDescriptor.PropertyType Is GetType(String) Then
                    ' The row tapped is kept: the keyboard's dialog reloads the grid, which then
                    ' selects its first row (Footer 1).
                    Dim aItem As GridItem = pgrid.SelectedGridItem
                    Dim aFrm As New frmKeyboardEntry()
                    If pgrid.SelectedGridItem.Value IsNot Nothing Then
                        aFrm.Value = pgrid.SelectedGridItem.Value.ToString
                    End If

                    If aFrm.ShowDialog = MsgBoxResult.Ok Then
                        aItem.PropertyDescriptor.SetValue(baseInfo, aFrm.Value)
                        ' Stored at once, as the grid's other rows are: the admin center's page
                        ' has no Save.
                        SaveME()
                    End If

                End If
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub pgrid_SelectedGridItemChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles pgrid.SelectedGridItemChanged
        Try
            If ParentForm Is Nothing Then
                Exit Sub
            End If
            If ParentForm.Visible = False Then
                Exit Sub
            End If

            If e.NewSelection.GridItemType = GridItemType.Property Then
                ' Values go to e.NewSelection, the row tapped: under Mono the dialog reloads the
                ' grid (disabling this form refreshes it), which then selects another row.
                If pgrid.SelectedGridItem.PropertyDescriptor.PropertyType Is GetType(String) Then
                    ' String properties with their own converter, such as drop-down values, are
                    ' left to the grid's editor; only plain StringConverter rows open the
                    ' keyboard.
                    If pgrid.SelectedGridItem.PropertyDescriptor.Converter.GetType IsNot GetType(ComponentModel.StringConverter) Then
                        Exit Sub
                    End If
                    Dim aFrm As New frmKeyboardEntry()
                    If pgrid.SelectedGridItem.Value IsNot Nothing Then
                        aFrm.Value = pgrid.SelectedGridItem.Value.ToString
                    End If

                    If aFrm.ShowDialog = MsgBoxResult.Ok Then
                        e.NewSelection.PropertyDescriptor.SetValue(baseInfo, aFrm.Value)
                        SaveME()
                    End If
                ElseIf pgrid.SelectedGridItem.PropertyDescriptor.PropertyType Is GetType(Integer) Then
                    Dim aFrm As New frmNumEntry()
                    If pgrid.SelectedGridItem.Value IsNot Nothing Then
                        ' The keypad text is cleared first so that the current value replaces any
                        ' earlier entry rather than joining it.
                        aFrm.KeyPad1.Text = ""
                        aFrm.KeyPad1.Text = pgrid.SelectedGridItem.Value.ToString

                    End If
                    If aFrm.ShowDialog = MsgBoxResult.Ok Then
                        Dim aValueStr As String
                        aValueStr = aFrm.ResultValue
                        ' Val keeps the leading number, so "12.5kg" gives 12.5; CInt then rounds
                        ' to even, so 12.5 is stored as 12 and 13.5 as 14.
                        aValueStr = Val(aValueStr)

                        ' This writes only to baseInfo; the value reaches storage when SaveME next
                        ' runs, as on save-and-close.
                        e.NewSelection.PropertyDescriptor.SetValue(baseInfo, CInt(aValueStr))
                    End If
                ElseIf pgrid.SelectedGridItem.PropertyDescriptor.PropertyType Is GetType(Decimal) Then
                    Dim aFrm As New frmNumEntry()
                    If pgrid.SelectedGridItem.Value IsNot Nothing Then
                        aFrm.KeyPad1.Text = ""
                        aFrm.KeyPad1.Text = pgrid.SelectedGridItem.Value.ToString

                    End If
                    If aFrm.ShowDialog = MsgBoxResult.Ok Then
                        Dim aValueStr As String
                        aValueStr = aFrm.ResultValue
                        ' As in the integer branch, "7.25x" becomes 7.25, which CDec keeps
                        ' exactly.
                        aValueStr = Val(aValueStr)

                        e.NewSelection.PropertyDescriptor.SetValue(baseInfo, CDec(aValueStr))
                    End If
                End If
                ' The refresh shows the new value in the row before the selection moves to the
                ' parent category.
                pgrid.Refresh()
                ' The reload selected the first row (Footer 1) without this event, so a tap on it
                ' would open nothing: its category is selected instead.
                pgrid.SelectedGridItem = pgrid.SelectedGridItem.Parent
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


End Class
