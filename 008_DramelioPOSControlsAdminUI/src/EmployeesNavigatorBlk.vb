' Wires the buttons of an employee navigation panel. The list-style buttons and the edit button
' forward their clicks to RaiseChangeNavSel so the host can switch views. Each "new" button builds
' a fresh editor control, marks it modal and opens it through ShowKeyBoardForm. Exceptions from
' opening an editor are shown with GAMsgBox rather than propagated.
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI.Forms
Public Class EmployeesNavigatorBlk

    ''' <summary>
    ''' One handler serves five buttons, and sender tells RaiseChangeNavSel which one was clicked.
    ''' </summary>
    Private Sub btnEmpList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpList.Click, btnActionLog.Click, btnEmpRole.Click, btnTimeSheet.Click, btnEmpGlobalcom.Click
        RaiseChangeNavSel(sender, e)
    End Sub
    Private Sub btnNewEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEmp.Click
        Try
            Dim ctrl As New EmployeeBlock
            ' The modal flag is set before ShowKeyBoardForm, so it is already in place when the
            ' form opens.
            ctrl.IsModal() = True
            ctrl.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub
    Private Sub btnNewRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRole.Click
        Try
            Dim ctrl As New EmployeeRole
            ctrl.IsModal() = True
            ctrl.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub btnNewGlobalCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGlobalCom.Click
        Try
            Dim ctrl As New EmployeeComissionBLK
            ctrl.IsModal() = True
            ctrl.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' SetImage must run after InitializeComponent, because flowBtns does not exist until the
        ' designer code creates it.
        Me.SetImage(Me.flowBtns)
    End Sub

    Private Sub PosButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton1.Click
        Try
            ' Payment entry is delegated to a shared BasePOSTools call, so no editor control is
            ' built here.
            Dramelio.POS.Controls.BasePOSTools.AddEmployeepayment()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    ''' <summary>
    ''' This button has its own handler but forwards to RaiseChangeNavSel the same way the
    ''' navigation buttons do.
    ''' </summary>
    Private Sub btnEditEmployee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditEmployee.Click
        RaiseChangeNavSel(sender, e)
    End Sub
End Class
