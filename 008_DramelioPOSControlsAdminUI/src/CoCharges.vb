' Builds and edits the list of charge settings shown in a grid: service charge, sales tax,
' delivery charge, the discount basis, then any other stored expense types. PreLoad reads each
' expense type, formats its factor and basis into one row, and binds the rows to ChargesBs; the
' constructor and Refresh both call it. Clicking the third column of a row opens an editor or
' changes a value according to the row's setting type, and most branches then call PreLoad again
' so the grid shows the stored values.
Imports Dramelio.POS.Reseources
Imports Dramelio.Common
Imports Dramelio.Order.Expenses
Imports Dramelio.Catalog
Imports Dramelio.Inventory
Imports Dramelio.Templates
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.POS.Controls
Imports Dramelio.POS

Public Class CoCharges


    ''' <summary>
    ''' PreLoad must run after InitializeComponent, since it binds to ChargesBs, which the designer
    ''' creates.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.gvCharges.SetDefaultTemplate(POSDataGrid.GaDataGridTemplateType.CleanNoHeader)
        PreLoad()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Declared Overloads rather than Overrides, so a call made through a Control-typed reference
    ''' runs only the base Refresh and does not rebuild the rows.
    ''' </summary>
    Public Overloads Sub Refresh()
        MyBase.Refresh()
        PreLoad()
    End Sub
    Private Sub PreLoad()
        ' The click handler treats a row's theValue3 as the expense type id and a Nothing theValue
        ' as a missing record, so each row must carry the text and id built here.
        Dim lstCharges As New List(Of ItemObject)
        Me.Text = "Charges Settings"
        Dim casex As New CaseExpenseType
        Dim strText As String = Nothing
        Dim expenseTypeID As Integer = 0
        ' The Service Charge row is read from the ServiceCharge expense type. The Sales Tax row
        ' below is read from TaxGroup.
        casex = CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.ServiceCharge)
        If Not casex Is Nothing Then
            ' Example: factor 7.5 with a percentage type gives "7.50 %  From " followed by the
            ' basis enum name, and a fixed value gives "7.50 ". The "##.00" format drops a zero
            ' integer part, so 0.5 shows as ".50".
            strText = casex.Factor.ToString("##.00") & IIf(casex.ExpenseCalcType = CalculationType.percentage, " %  From " & casex.ExpenseCalcFrom.ToString, " ")
            expenseTypeID = casex.CaseExpenseTypeID
        End If
        lstCharges.Add(New ItemObject("Service Charge:", strText, "Click Here To Change ", expenseTypeID, SettingType.ServiceCharge))
        ' Resetting before each lookup keeps a missing type from inheriting the previous row's
        ' text and id; such a row shows no text and carries id 0.
        strText = Nothing
        expenseTypeID = 0
        casex = CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.TaxGroup)
        If Not casex Is Nothing Then
            expenseTypeID = casex.CaseExpenseTypeID
            strText = casex.Factor.ToString("##.00") & IIf(casex.ExpenseCalcType = CalculationType.percentage, " %  From " & casex.ExpenseCalcFrom.ToString, " ")
        End If
        lstCharges.Add(New ItemObject("Sales Tax:", strText, "Click Here To Change ", expenseTypeID, SettingType.SalesTax))
        strText = Nothing
        expenseTypeID = 0
        casex = CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.Delivery)
        If Not casex Is Nothing Then
            expenseTypeID = casex.CaseExpenseTypeID
            strText = casex.Factor.ToString("##.00") & IIf(casex.ExpenseCalcType = CalculationType.percentage, " %  From " & casex.ExpenseCalcFrom.ToString, " ")
        End If
        lstCharges.Add(New ItemObject("Delivery Charge:", strText, "Click Here To Change ", expenseTypeID, SettingType.DeliveryCharge))
        strText = Nothing
        expenseTypeID = 0
        casex = CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.Discount)
        If Not casex Is Nothing Then
            expenseTypeID = casex.CaseExpenseTypeID
            ' The discount row shows only its basis name, because its click toggles the basis
            ' instead of editing a factor.
            strText = casex.ExpenseCalcFrom.ToString
        End If
        lstCharges.Add(New ItemObject("Calc. Discount From:", strText, "Click Here To Toggle ", expenseTypeID, SettingType.Discount))
        ' The other charges (a tax of type Tax, one added as a new charge) follow, each opened by
        ' its id as the Service Charge row opens its own; the check's Sub Total and Net Total
        ' lines are no charges.
        Dim charges As New CaseExpenseTypeCollection
        charges.Load()
        For Each other As CaseExpenseType In charges
            ' Equals compares the boxed theValue3 with the id, so a type already shown in a fixed
            ' row is not listed a second time.
            If other.ItemType = CaseExpenseItemType.SubTotal OrElse other.ItemType = CaseExpenseItemType.NetTotal OrElse lstCharges.Exists(Function(i) Equals(i.theValue3, other.CaseExpenseTypeID)) Then Continue For
            strText = other.Factor.ToString("##.00") & IIf(other.ExpenseCalcType = CalculationType.percentage, " %  From " & other.ExpenseCalcFrom.ToString, " ")
            lstCharges.Add(New ItemObject(other.Title & ":", strText, "Click Here To Change ", other.CaseExpenseTypeID, SettingType.ServiceCharge))
        Next
        ' Assigning a new list each time rebinds the grid, replacing the rows from the previous
        ' PreLoad.
        Me.ChargesBs.DataSource = lstCharges
    End Sub

    ' <summary>
    ' In this call back we will handle the cell click
    ' </summary>
    Private Sub gvGeneralSettings_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvCharges.CellClick
        ' Only clicks in the third column, index 2, act; clicks on other columns are ignored.
        If e.ColumnIndex = 2 Then
            ' The row is read through the late-bound sender, which is the grid raising the event.
            Dim oData As ItemObject = sender.Rows(e.RowIndex).DataBoundItem
            Select Case DirectCast(oData.theType, SettingType)
                Case SettingType.AccountPreference
                    Dim ofd As New OpenFileDialog
                    ofd.Filter = "QuickBooks File|*.QBW"
                    If ofd.ShowDialog = DialogResult.OK Then
                        ' The chosen path is stored for the current company; the grid is not
                        ' rebuilt on this branch.
                        Dramelio.Data.Common.PrefItem.saveValue(Dramelio.Data.Common.PrefItem.PrefItemType.QBWorkPath, ofd.FileName, Common.Services.CurrentCompanyID)

                    End If
                Case SettingType.ServiceCharge
                    Dim vCtl As CaseExpenseTypeBLK
                    ' A Nothing text means PreLoad found no record, so the editor is opened for
                    ' the item type to create one; otherwise it loads the existing record by its
                    ' id.
                    If oData.theValue Is Nothing Then
                        vCtl = New CaseExpenseTypeBLK(CaseExpenseItemType.ServiceCharge)
                    Else
                        vCtl = New CaseExpenseTypeBLK(CInt(oData.theValue3))
                    End If
                    ' Only an OK result rebuilds the list, so a cancelled edit leaves the grid as
                    ' it was.
                    If vCtl.ShowControlInForm("", True) = DialogResult.OK Then
                        PreLoad()
                    End If
                Case SettingType.SalesTax
                    Dim vCtl As CaseExpenseTypeBLK
                    If oData.theValue Is Nothing Then
                        vCtl = New CaseExpenseTypeBLK(CaseExpenseItemType.TaxGroup)
                    Else
                        vCtl = New CaseExpenseTypeBLK(CInt(oData.theValue3))
                    End If
                    If vCtl.ShowControlInForm("", True) = DialogResult.OK Then
                        PreLoad()
                    End If
                Case SettingType.DeliveryCharge
                    Dim vCtl As CaseExpenseTypeBLK
                    If oData.theValue Is Nothing Then
                        vCtl = New CaseExpenseTypeBLK(CaseExpenseItemType.Delivery)
                    Else
                        vCtl = New CaseExpenseTypeBLK(CInt(oData.theValue3))
                    End If
                    If vCtl.ShowControlInForm("", True) = DialogResult.OK Then
                        PreLoad()
                    End If
                Case SettingType.Discount
                    Dim ctl As CaseExpenseType
                    ' The first click with no discount record creates one, based on Total with a
                    ' fixed value, and saves it; later clicks take the toggle branch.
                    If oData.theValue Is Nothing Then
                        ctl = New CaseExpenseType
                        ctl.Title = "Discount"
                        ctl.ExpenseCalcFrom = CalculationFromType.Total
                        ctl.ExpenseCalcType = CalculationType.value
                        ctl.ItemType = CaseExpenseItemType.Discount
                        ctl.TableTypes = -1
                        ctl.Save()
                        PreLoad()
                    Else
                        ctl = New CaseExpenseType(oData.theValue3)
                        ' Toggle example: Total becomes Subtotal, and any other basis, Subtotal
                        ' included, becomes Total.
                        ctl.ExpenseCalcFrom = IIf(ctl.ExpenseCalcFrom = CalculationFromType.Total, CalculationFromType.Subtotal, CalculationFromType.Total)
                        ctl.Save()
                        PreLoad()
                    End If
                Case SettingType.PaymentOptions
                    Dim p As New PaymentOptionBLK(0)


                    If p.ShowControlInForm("", True) = DialogResult.OK Then
                        PreLoad()
                    End If

                Case SettingType.TimeOut
                    ' Time out
                    Dim pauseFrm As New frmNumEntry
                    pauseFrm.Text = "Enter Minutes"
                    pauseFrm.KeyPad1.ShowDot = True
                    ' The keypad allows a decimal point, so the stored timeout can hold fractional
                    ' minutes.
                    If pauseFrm.ShowDialog = MsgBoxResult.Ok Then
                        basePOSPreferences.CloseTableTimeOut = pauseFrm.KeyPad1.Value
                        PreLoad()
                    End If
                Case SettingType.requireAutoEmployeeClockIn
                    ' Each click flips the stored flag, and PreLoad then rebuilds the rows.
                    GAApplicationSettings.AutoClockIn = Not GAApplicationSettings.AutoClockIn
                    PreLoad()
            End Select

        End If

    End Sub

End Class
