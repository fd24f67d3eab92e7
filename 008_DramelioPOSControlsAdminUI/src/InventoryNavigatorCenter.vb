' Routes the clicks of an inventory navigation panel. Eight buttons share one handler that passes
' the click on to RaiseChangeNavSel. The other buttons each open an editor or selector block,
' mostly shown modally through ShowKeyBoardForm. Every handler catches any exception and reports
' it through GAMsgBox.ShowMsgbox, so an error shows a message instead of ending the click.
Imports Dramelio.POS.Controls
Imports Dramelio.POS
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class InventoryNavigatorCenter

    ''' <summary>
    ''' Each of the eight buttons passes its own sender and event args unchanged, so which button
    ''' fired travels with the sender.
    ''' </summary>
    Private Sub btnEmpList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmpList.Click, PosButton5.Click, BtnAdj.Click, btnv.Click, btnEmpRole.Click, btnEmpGlobalcom.Click, PosButton1.Click, btnTimeSheet.Click
        Try
            RaiseChangeNavSel(sender, e)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnNewEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewEmp.Click
        Try
            Dim bk As New CategoryBlock
            bk.IsModal = True
            bk.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnNewRole_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRole.Click
        Try
            Dim bk As New SelectorBLK
            bk.Type = SelectionListType.Vendors
            ' Receiving opens only when the selector closes with OK, using the selected ItemID and
            ' the current time from Now; any other result does nothing.
            If bk.ShowDialog() = DialogResult.OK Then
                POSTools.ShowRecieveItem(bk.ItemID, Now)
            End If
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton4.Click
        Try
            Dim bk As New UnitMeasureBLK
            bk.IsModal = True
            bk.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton2.Click
        Try
            ' ShowItemEditor is called with zero ids, Nothing and False, and the block it returns
            ' is then shown modally.
            Dim bk As ItemEditBlock = POSTools.ShowItemEditor(0, 0, 0, Nothing, False)
            bk.IsModal = True
            bk.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub PosButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton3.Click
        Try
            Dim bk As New WareHouseEditBlk
            bk.IsModal = True
            bk.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnNewGlobalCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewGlobalCom.Click
        Try
            ' IsModal is left at the block's own default here before showing.
            Dim bk As New VendorEditBlk
            bk.ShowKeyBoardForm()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        SetImage(flowBtns)
    End Sub

End Class
