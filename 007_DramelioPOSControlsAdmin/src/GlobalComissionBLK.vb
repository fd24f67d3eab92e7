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
        Dim gcc As Model.Employees.Commissions.GlobalComissionCollection
        gcc = Dramelio.Model.Employees.Commissions.GlobalComissionCollection.GetComissions(False)
        ' EmployeesBindingSource is chained to this source through its "Employees" member, so the
        ' employee grid follows the selected plan. It is chained again once the plans are in: under
        ' Mono it would read the current plan while the plan list is replaced. Mono's grid binds
        ' its Name column to the list it finds when bound, so it is bound again to the plan's
        ' employees.
        EmployeesBindingSource.DataSource = Nothing
        gvEmps.DataSource = Nothing
        EmployeeComissionBindingSource.DataSource = gcc
        EmployeesBindingSource.DataMember = "Employees"
        EmployeesBindingSource.DataSource = EmployeeComissionBindingSource
        gvEmps.DataSource = EmployeesBindingSource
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
