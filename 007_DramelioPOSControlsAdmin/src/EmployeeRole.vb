' Edits one employee role in the admin center: its name, a grid of permission checkboxes, and the
' employees who hold the role. Each checkbox stands for a RoleAttribute keyed by an action and an
' object code. The code is usually the short type name of the guarded class, or a fixed string
' such as "Admin" or "Expenses". Loading runs from ObjectItemIDChanged into the Role setter, which
' clears every box and then ticks the boxes that have a valid static grant. Saving runs from the
' base control's save events through SaveRole, which writes the role and then one attribute per
' box. A box's action and code must match in ShowRoleAtts and in SaveRole, or a saved permission
' will not show when the role is reloaded.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS
Imports Dramelio.Data
Imports Dramelio.Invoices
Imports Dramelio.Order
Imports Dramelio.Order.Expenses
Imports Dramelio.POS.Tables
Imports Dramelio.Order.OrderItems
Imports Dramelio.Security
Imports Dramelio.Model.Employees
Imports Dramelio.Inventory
Imports Dramelio.POS.Financial

Public Class EmployeeRole
    Inherits BaseAdminEditControl

 

    ''' <summary>
    ''' Title reads and writes the name text box directly. SaveRole copies LabelTextBox1.Text into
    ''' RoleName, so whatever the box holds at save time becomes the role's name.
    ''' </summary>
    Public Property Title() As String
        Get
            Return LabelTextBox1.Text
        End Get
        Set(ByVal value As String)
            LabelTextBox1.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Backing store for Role; it stays Nothing until a role is assigned or the getter first runs.
    ''' </summary>
    Private m_Role As Role
    Public Property Role() As Role
        Get
            ' Lazily creating a blank Role means the getter never returns Nothing, so saving an
            ' editor that was never loaded works on a new role instead of failing.
            If m_Role Is Nothing Then m_Role = New Role()
            Return m_Role
        End Get
        Set(ByVal value As Role)
            ' Assigning Nothing is ignored, leaving the current role and the shown checkboxes as
            ' they were.
            If value Is Nothing Then Exit Property
            m_Role = value
            ' m_Role must be set before this call, because ShowRoleAtts reads m_Role.Attributes
            ' and binds the role's employees.
            ShowRoleAtts()
            Title = m_Role.RoleName
            ' Keeps the base control's item ID equal to the loaded role's ID.
            Me.ObjectItemID = value.RoleID
        End Set
    End Property
    ''' <summary>
    ''' Only ever ticks the box, never clears it, which is why ShowRoleAtts resets every box first.
    ''' All three tests must pass: the attribute is Valid, has the same action, and has the same
    ''' object code. For example, Valid=True, Action=Save, ObjectCode "POSPreferences" ticks only
    ''' OPChangePref.
    ''' </summary>
    Private Sub SetChkBox(ByVal chkBOX As CheckBox, ByVal Action As ActionType, ByVal ObjCode As String, ByVal r As RoleAttribute)
        If r.Valid And r.Action = Action And r.ObjectCode = ObjCode Then
            chkBOX.Checked = True
        End If
    End Sub
    Private Sub ShowRoleAtts()
        ' Every box is reset so nothing stays ticked from a previously shown role. An attribute
        ' that is absent or not Valid then reads as unchecked.
        chkAddItems.Checked = False
        chkCloseTablesCash.Checked = False
        chkCloseTablesCC.Checked = False
        OPExitProgram.Checked = False
        chkOpenDrawer.Checked = False
        OPEnterExpense.Checked = False
        OPAdminCenter.Checked = False
        ChkReopenTables.Checked = False
        ChkTaxes.Checked = False
        ChkDiscount.Checked = False
        chkVoidItems.Checked = False
        ChkCreateNewCheck.Checked = False
        chkSplitMerge.Checked = False
        chkAssignEmployee.Checked = False
        chkSaveCheck.Checked = False
        chkViewTables.Checked = False
        chkPrintCheck.Checked = False
        EMEmpsRoles.Checked = False
        EMViewCenter.Checked = False
        INVViewCenter.Checked = False
        OPViewAccCenter.Checked = False
        ChkEmpViewOtherChecks.Checked = False
        chkEditOtherEmployeeChecks.Checked = False
        chkCCVoidTxn.Checked = False
        ChkServiceCharge.Checked = False
        OPViewArchivedReports.Checked = False
        OPViewTodayReports.Checked = False
        OPCloseDays.Checked = False
        OPChangeSettings.Checked = False
        OPChangePref.Checked = False
        OPEditExpenses.Checked = False
        EMPAdjustBalance.Checked = False
        EMPChangeEmployeeSettings.Checked = False
        EMPViewReports.Checked = False
        INVAdjInvItems.Checked = False
        INVRecieveItems.Checked = False
        VENChangeSettings.Checked = False
        chkCCChargeManualy.Checked = False
        VENShowVendorsCenter.Checked = False
        ' Each attribute is tested against each box, so one attribute can tick every box whose key
        ' it matches, and any one valid match is enough to tick a box.
        For Each att As RoleAttribute In m_Role.Attributes
            ' Only static grants drive the boxes; attributes of any other check type are skipped
            ' here.
            If att.CheckType <> RoleCheckType.StaticGrant Then Continue For
            ' Object codes come from GetType(...).Name, which has no namespace. For example,
            ' GetType(Reports.Reporter).Name gives "Reporter".
            SetChkBox(chkAddItems, ActionType.Add, GetType(CaseItem).Name, att)
            SetChkBox(chkCloseTablesCash, ActionType.CloseTable, GetType(POSOrder).Name, att)
            SetChkBox(chkCloseTablesCC, ActionType.CloseTableCC, GetType(POSOrder).Name, att)
            SetChkBox(chkPrintCheck, ActionType.Print, GetType(POSOrder).Name, att)
            SetChkBox(ChkCreateNewCheck, ActionType.Add, GetType(POSOrder).Name, att)
            SetChkBox(chkSaveCheck, ActionType.Save, GetType(POSOrder).Name, att)
            SetChkBox(chkViewTables, ActionType.View, GetType(POSOrder).Name, att)
            SetChkBox(ChkCreateNewCheck, ActionType.Add, GetType(POSOrder).Name, att)
            SetChkBox(chkVoidItems, ActionType.delete, GetType(CaseItem).Name, att)
            SetChkBox(ChkDiscount, ActionType.AddDiscount, GetType(POSOrder).Name, att)
            SetChkBox(ChkTaxes, ActionType.ChangeTaxes, GetType(CaseExpense).Name, att)
            SetChkBox(ChkServiceCharge, ActionType.ChangeService, GetType(CaseExpense).Name, att)
            ' The reopen-tables box reflects only the delete-Invoice attribute, though SaveRole
            ' writes both that one and ReopenTable on POSOrder from this box.
            SetChkBox(ChkReopenTables, ActionType.delete, GetType(Invoice).Name, att)
            SetChkBox(chkOpenDrawer, ActionType.PrintCommand, "PrinterFunctions", att)
            SetChkBox(chkSplitMerge, ActionType.SplitMerge, GetType(POSOrder).Name, att)
            SetChkBox(chkAssignEmployee, ActionType.AssignEmployee, GetType(CaseEmployee).Name, att)
            SetChkBox(chkEditOtherEmployeeChecks, ActionType.EditOtherEmployeeChecks, GetType(CaseEmployee).Name, att)
            SetChkBox(ChkEmpViewOtherChecks, ActionType.ViewOtherEmployeeChecks, GetType(CaseEmployee).Name, att)
            SetChkBox(OPViewArchivedReports, ActionType.View, GetType(Reports.Reporter).Name, att)
            SetChkBox(OPViewTodayReports, ActionType.View, GetType(Reports.ReportCollection).Name, att)
            SetChkBox(OPAdminCenter, ActionType.View, "Admin", att)
            SetChkBox(OPEnterExpense, ActionType.Add, "Expenses", att)
            SetChkBox(OPExitProgram, ActionType.Exit, "Admin", att)
            SetChkBox(OPCloseDays, ActionType.Exit, GetType(Dramelio.Financial.Archives).Name, att)
            SetChkBox(OPChangeSettings, ActionType.Save, GetType(Table).Name, att)
            SetChkBox(OPChangePref, ActionType.Save, GetType(POSPreferences).Name, att)
            SetChkBox(OPEditExpenses, ActionType.Edit, "Expenses", att)
            SetChkBox(OPViewAccCenter, ActionType.View, GetType(Dramelio.Financial.Accounts.Account).Name, att)
            SetChkBox(EMEmpsRoles, ActionType.Save, GetType(Role).Name, att)
            SetChkBox(EMViewCenter, ActionType.View, GetType(EmployeeCollection).Name, att)
            SetChkBox(EMPAdjustBalance, ActionType.Edit, GetType(EmployeeCollection).Name, att)
            SetChkBox(EMPChangeEmployeeSettings, ActionType.Save, GetType(EmployeeCollection).Name, att)
            SetChkBox(EMPViewReports, ActionType.View, GetType(POS.Reporting.EmployeeComissionReport).Name, att)
            SetChkBox(INVViewCenter, ActionType.View, GetType(InventoryTransfer).Name, att)
            SetChkBox(INVAdjInvItems, ActionType.Edit, GetType(InventoryTransfer).Name, att)
            SetChkBox(INVRecieveItems, ActionType.Add, GetType(Bill).Name, att)
            SetChkBox(VENChangeSettings, ActionType.Save, GetType(Vendor).Name, att)
            SetChkBox(chkCCVoidTxn, ActionType.delete, GetType(CreditCards.ePaymentLog).Name, att)
            SetChkBox(chkCCChargeManualy, ActionType.ChargeManualy, GetType(CreditCards.ePaymentLog).Name, att)
            SetChkBox(VENShowVendorsCenter, ActionType.View, GetType(Vendor).Name, att)
        Next
        ' Points the employee grid's binding at this role's RoleEmployees, so the grid lists who
        ' holds the role.
        RoleObjectBindingSource.DataSource = Role.RoleEmployees
    End Sub
    ''' <summary>
    ''' Overload that derives the object code from the runtime type name of Obj.
    ''' </summary>
    Private Sub UpdateAttribute(ByVal action As ActionType, ByVal Obj As Object, ByVal Status As Boolean)
        UpdateAttribute(action, Obj.GetType().Name, Status)
    End Sub

    ''' <summary>
    ''' Finds the first attribute with this action and object code, of any check type, or else
    ''' creates a static grant for this role. It then sets Valid to the box state and saves that
    ''' attribute at once. Clearing a box keeps the attribute with Valid False instead of removing
    ''' it.
    ''' </summary>
    Private Sub UpdateAttribute(ByVal action As ActionType, ByVal ObjectCode As String, ByVal Status As Boolean)
        Dim AttToUpdate As RoleAttribute = Nothing
        For Each att As RoleAttribute In Role.Attributes
            If att.Action = action And att.ObjectCode = ObjectCode Then
                AttToUpdate = att : Exit For
            End If
        Next
        ' A newly created attribute copies Role.RoleID here, so the role needs its ID before this
        ' runs.
        If AttToUpdate Is Nothing Then
            AttToUpdate = New RoleAttribute
            AttToUpdate.ObjectCode = ObjectCode
            AttToUpdate.Action = action
            AttToUpdate.CheckType = RoleCheckType.StaticGrant
            AttToUpdate.RoleID = Role.RoleID
            Role.Attributes.Add(AttToUpdate)
        End If
        AttToUpdate.Valid = Status
        AttToUpdate.Save()
    End Sub

    ''' <summary>
    ''' The role is saved before any UpdateAttribute call, so new attributes copy the ID of the
    ''' stored role. RoleType is set to Custom on every save, even for a role that was loaded with
    ''' another type.
    ''' </summary>
    Private Sub SaveRole()
        Role.RoleName = LabelTextBox1.Text
        Role.RoleType = RoleType.Custom
        Role.Save()
        'save attributes
        UpdateAttribute(ActionType.Add, GetType(CaseItem).Name, chkAddItems.Checked)
        UpdateAttribute(ActionType.CloseTable, GetType(POSOrder).Name, chkCloseTablesCash.Checked)
        UpdateAttribute(ActionType.CloseTableCC, GetType(POSOrder).Name, chkCloseTablesCC.Checked)
        UpdateAttribute(ActionType.Print, GetType(POSOrder).Name, chkPrintCheck.Checked)
        UpdateAttribute(ActionType.Add, GetType(POSOrder).Name, ChkCreateNewCheck.Checked)
        UpdateAttribute(ActionType.Save, GetType(POSOrder).Name, chkSaveCheck.Checked)
        UpdateAttribute(ActionType.View, GetType(POSOrder).Name, chkViewTables.Checked)
        UpdateAttribute(ActionType.delete, GetType(CaseItem).Name, chkVoidItems.Checked)
        UpdateAttribute(ActionType.AddDiscount, GetType(POSOrder).Name, ChkDiscount.Checked)
        UpdateAttribute(ActionType.ChangeService, GetType(CaseExpense).Name, ChkServiceCharge.Checked)
        UpdateAttribute(ActionType.PrintCommand, "PrinterFunctions", chkOpenDrawer.Checked)
        UpdateAttribute(ActionType.SplitMerge, GetType(POSOrder).Name, chkSplitMerge.Checked)
        UpdateAttribute(ActionType.EditOtherEmployeeChecks, GetType(CaseEmployee).Name, chkEditOtherEmployeeChecks.Checked)
        UpdateAttribute(ActionType.AssignEmployee, GetType(CaseEmployee).Name, chkAssignEmployee.Checked)
        UpdateAttribute(ActionType.ViewOtherEmployeeChecks, GetType(CaseEmployee).Name, ChkEmpViewOtherChecks.Checked)
        UpdateAttribute(ActionType.ChangeTaxes, GetType(CaseExpense).Name, ChkTaxes.Checked)
        UpdateAttribute(ActionType.delete, GetType(Invoice).Name, ChkReopenTables.Checked)
        ' Second attribute fed by ChkReopenTables, for ReopenTable on POSOrder, with the same
        ' checked state.
        UpdateAttribute(ActionType.ReopenTable, GetType(POSOrder).Name, ChkReopenTables.Checked)
        UpdateAttribute(ActionType.View, GetType(Reports.Reporter).Name, OPViewArchivedReports.Checked)
        UpdateAttribute(ActionType.View, GetType(Reports.ReportCollection).Name, OPViewTodayReports.Checked)
        UpdateAttribute(ActionType.View, "Admin", OPAdminCenter.Checked)
        UpdateAttribute(ActionType.Add, "Expenses", OPEnterExpense.Checked)
        UpdateAttribute(ActionType.Edit, "Expenses", OPEditExpenses.Checked)
        UpdateAttribute(ActionType.Exit, "Admin", OPExitProgram.Checked)
        UpdateAttribute(ActionType.View, GetType(Dramelio.Financial.Accounts.Account).Name, OPViewAccCenter.Checked)
        UpdateAttribute(ActionType.Exit, GetType(Dramelio.Financial.Archives).Name, OPCloseDays.Checked)
        UpdateAttribute(ActionType.Save, GetType(Table).Name, OPChangeSettings.Checked)
        UpdateAttribute(ActionType.Save, GetType(POSPreferences).Name, OPChangePref.Checked)
        UpdateAttribute(ActionType.Save, GetType(Role).Name, EMEmpsRoles.Checked)
        UpdateAttribute(ActionType.View, GetType(EmployeeCollection).Name, EMViewCenter.Checked)
        UpdateAttribute(ActionType.Edit, GetType(EmployeeCollection).Name, EMPAdjustBalance.Checked)
        UpdateAttribute(ActionType.Save, GetType(EmployeeCollection).Name, EMPChangeEmployeeSettings.Checked)
        UpdateAttribute(ActionType.View, GetType(POS.Reporting.EmployeeComissionReport).Name, EMPViewReports.Checked)
        UpdateAttribute(ActionType.View, GetType(Inventory.InventoryTransfer).Name, INVViewCenter.Checked)
        UpdateAttribute(ActionType.Edit, GetType(Inventory.InventoryTransfer).Name, INVAdjInvItems.Checked)
        UpdateAttribute(ActionType.Add, GetType(Bill).Name, INVRecieveItems.Checked)
        UpdateAttribute(ActionType.Save, GetType(Vendor).Name, VENChangeSettings.Checked)
        UpdateAttribute(ActionType.View, GetType(Vendor).Name, VENShowVendorsCenter.Checked)
        UpdateAttribute(ActionType.delete, GetType(CreditCards.ePaymentLog).Name, chkCCVoidTxn.Checked)
        UpdateAttribute(ActionType.ChargeManualy, GetType(CreditCards.ePaymentLog).Name, chkCCChargeManualy.Checked)
    End Sub

    ''' <summary>
    ''' Closes the hosting form with DialogResult Cancel. Attributes are written only during a save,
    ''' so checkbox changes made since the last save are dropped.
    ''' </summary>
    Private Sub EmployeeRole_CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        Me.ParentForm.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ParentForm.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves Cancel unchanged, so this control does not block a delete.
    ''' </summary>
    Private Sub EmployeeRole_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem

    End Sub

    ''' <summary>
    ''' Public entry point that runs SaveRole and saves the role again after its attributes. Any
    ''' exception is shown in a message box and swallowed, so callers get no sign of failure.
    ''' </summary>
    Public Sub Save()
        Try
            SaveRole()
            Role.Save()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the role for the new ID. Through the Role setter this refreshes the boxes, the title
    ''' and the employee list.
    ''' </summary>
    Private Sub EmployeeRole_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        Role = New Role(Me.ObjectItemID)
    End Sub

    ''' <summary>
    ''' Gives the role to an employee picked from the list (Assigned Employees); Save stores it.
    ''' </summary>
    Private Sub btnAssignEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssignEmployee.Click
        Dim sel As New SelectorBLK With {.AdminMode = True, .Type = UI.SelectionListType.EmployeeList}
        If sel.ShowInform(True) = Windows.Forms.DialogResult.OK Then
            ' Adds the chosen employee to the in-memory list only; it is stored when a save runs.
            ' ResetBindings(False) makes the bound grid re-read the list, with False meaning its
            ' columns are unchanged.
            Role.RoleEmployees.Add(Role.NewRoleObject(sel.ItemID, 0))
            RoleObjectBindingSource.ResetBindings(False)
        End If
    End Sub

    Private Sub EmployeeRole_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        ' If saving throws, the message is shown and Cancel is set, so the editor stays open.
        Try
            SaveRole()
            Role.Save()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Cancel = True
        End Try
    End Sub

    ''' <summary>
    ''' Saves, closes this editor and opens a blank one for another role. If saving throws, the
    ''' message is shown and Cancel stays unset. The current form stays open, because the dispose is
    ''' never reached.
    ''' </summary>
    Private Sub EmployeeRole_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveRole()
            Role.Save()
            Me.ParentForm.Dispose()
            ' The new editor is never given a role, so its Role getter creates a blank one.
            Dim NewE As New EmployeeRole
            NewE.ShowControlInForm("New Employees Role ", True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so no event in this file reaches it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Ticking the box only changes the control; the matching attribute is written when a save runs
    ''' SaveRole.
    ''' </summary>
    Private Sub chkCloseTablesCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCloseTablesCash.CheckedChanged

    End Sub
End Class
