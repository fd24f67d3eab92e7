Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

'Comisiones por Empleados
Public Class GlobalComissionBLK
    Inherits BaseAdminControl

    Dim m_GlobalComission As Model.Employees.Commissions.GlobalComission
    Private Sub preload()
        ' Without a connection string nothing is loaded and both grids stay empty.
        If Dramelio.Common.Services.ConnectionString = "" Then Exit Sub
        'Carga las comisiones 
        ' The employee grid follows the selected plan (see EmployeeComissionBindingSource_CurrentChanged).
        EmployeeComissionBindingSource.DataSource = Dramelio.Model.Employees.Commissions.GlobalComissionCollection.GetComissions(False)
        EmployeeComissionBindingSource.ResetBindings(False)

        'Despliega los empleados
        EmployeesBindingSource.ResetBindings(False)

        gvCommissions.AlternatingRowsDefaultCellStyle = Nothing
        gvEmps.AlternatingRowsDefaultCellStyle = Nothing
    End Sub
    Public Sub RefreshReports()
        preload()

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        preload()
    End Sub

    ' The employee list is bound to the selected plan's own Employees, not chained through an
    ' "Employees" member: Mono copies a member that is not an IList, and keeps the last plan's
    ' rows for a plan with none. Its designer type is Employee, so Mono's grid binds its Name
    ' column. It is emptied first: Mono's grid shows a new list at the old position before
    ' moving it into the list ('out of range').
    Private Sub EmployeeComissionBindingSource_CurrentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmployeeComissionBindingSource.CurrentChanged
        Dim GlobalC As Model.Employees.Commissions.GlobalComission = EmployeeComissionBindingSource.Current
        EmployeesBindingSource.DataSource = Nothing
        If GlobalC IsNot Nothing Then EmployeesBindingSource.DataSource = GlobalC.Employees
    End Sub

    Private Sub gvCommissions_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvCommissions.CellClick
        'Selecciono una comisisón?
        Try
            ' Only EditColumn (index 2) opens the editor; header clicks have a row index of -1 and
            ' are ignored.
            If e.ColumnIndex > 1 AndAlso e.RowIndex >= 0 Then
                Dim C As Model.Employees.Commissions.IEmployeeComission = gvCommissions.Rows(e.RowIndex).DataBoundItem
                Dim NewComission As New EmployeeComissionBLK(C) With {.IsModal = True}
                If NewComission.ShowKeyBoardForm Then preload()
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnAddNewCommission_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddNewCommission.Click
        'Agregar una nueva comision 
        Dim C As New Model.Employees.Commissions.EmployeeComission
        C.EmployeeID = 0
        Dim NewComission As New EmployeeComissionBLK(C) With {.IsModal = True}
        ' A failed save is reported, but the list is still reloaded.
        If NewComission.ShowKeyBoardForm = Windows.Forms.DialogResult.OK Then
            Try
                C.Save()
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            End Try
            preload()
        End If

    End Sub

    Private Sub btnAddEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddEmp.Click
        Try
            Dim GlobalC As Model.Employees.Commissions.GlobalComission = EmployeeComissionBindingSource.Current
            Dim Sel As New SelectorBLK With {.AdminMode = True, .Type = UI.SelectionListType.Employee}
            ' Saving and reloading run whether or not an employee was picked. When no plan is
            ' selected, Current is Nothing and the error is shown.
            If Sel.ShowInform(True) = Windows.Forms.DialogResult.OK Then GlobalC.AddEmployee(Sel.ItemID)
            GlobalC.Save()
            preload()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnRemoveEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEmp.Click
        Try
            Dim GlobalC As Model.Employees.Commissions.GlobalComission = EmployeeComissionBindingSource.Current
            Dim Emp As Model.Employees.Employee = EmployeesBindingSource.Current
            GlobalC.RemoveEmployee(Emp.ID)
        Catch ex As Exception
            ' Errors whose message contains "Collection was modified" are not shown; the list is
            ' reloaded either way.
            If ex.Message.IndexOf("Collection was modified") = -1 Then GAMsgBox.ShowMsgbox(ex)
        End Try
        preload()
    End Sub

    Private Sub SaveMe()

    End Sub

    Private Sub GlobalComissionBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.ParentForm.Dispose()
    End Sub

    ''' <summary>
    ''' The grid runs in virtual mode and EditColumn (index 2) has no bound property, so its text is
    ''' supplied here.
    ''' </summary>
    Private Sub gvCommissions_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gvCommissions.CellValueNeeded
        If e.ColumnIndex = 2 Then
            e.Value = "Click here to change"
        End If

    End Sub


End Class
