' Serves as a settings navigation panel whose buttons fall into two groups. Ten buttons share one
' handler that passes the click on to RaiseChangeNavSel. The other buttons each build a new editor
' control and show it through ShowControlInForm, with any exception reported in a message box. The
' constructor builds the designer controls before calling SetImage on flowBtns.
Imports Dramelio.POS.Controls
Public Class SettingsNavigatorCenter

    ''' <summary>
    ''' The sender and event args go to RaiseChangeNavSel unchanged, so it gets whichever of the ten
    ''' buttons was clicked.
    ''' </summary>
    Private Sub btnAdboo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdboo.Click, _
    btnEmpGlobalcom.Click, btnEmpList.Click, btnEmpRole.Click, btngf.Click, btnpl.Click, btnPamt.Click, _
     btnReminder.Click, btnstat.Click, btnTimeSheet.Click
        RaiseChangeNavSel(sender, e)
    End Sub

    Private Sub btnNewEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEmp.Click

        Try

            ' Each click creates a new instance, and failures in either step are caught below
            ' rather than leaving the click event.
            Dim dlg As New Dramelio.POS.Controls.StationEditBlock
            dlg.ShowControlInForm()

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    Private Sub btnNewRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRole.Click
        Try

            Dim dlg As New Dramelio.POS.Controls.TableDetail
            dlg.ShowControlInForm()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton2.Click
        Try
            Dim dlg As New Dramelio.POS.Controls.CaseExpenseTypeBLK
            dlg.ShowControlInForm()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton4.Click
        Try
            Dim dlg As New Dramelio.POS.Controls.Admin.PaymentOptionBLK
            dlg.ShowControlInForm()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnNewGlobalCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGlobalCom.Click
        Try
            Dim dlg As New GuestCommentBLK
            dlg.ShowControlInForm()

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Sub New()

        ' This must run first, because it creates flowBtns before SetImage uses it.
        Me.InitializeComponent()

        SetImage(flowBtns)
    End Sub
End Class
