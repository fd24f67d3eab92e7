' Lets the user set or clear a discount on the current order. The control docks itself either over
' the main form's menu area or inside a frmMasterChild window. It reads an amount from the KP
' keypad and passes it to the order's Expenses.ChangeDiscount, with the flag False from btnExact
' and True from btnPrec. After every change, Done asks the parent controller to update the case
' and refresh the item totals. The constructor must be given the parent controller, since
' CurrentJob and Done both read it.
Imports Dramelio.Order
Imports Dramelio.Catalog
Imports System.Windows.Forms
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Controls
Imports Dramelio.Data.Tables

Public Class JobDiscountBlk
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    Private ParentController As ITableHolder
    Private m_Myform As frmMasterChild
    Private m_CurrentJob As POSOrder ' JobCase


#Region "UI Setup for non MDI child"
    ''' <summary>
    ''' Only the modal-dialog path returns a value; the main-form and MDI paths end without Return
    ''' and give the default MsgBoxResult.
    ''' </summary>
    Public Function ShowInForm(ByVal ParentHolder As ITableHolder) As MsgBoxResult
        Dim p As Control
        If ParentHolder.IsMainFormParent = True Then
            p = ParentHolder
            Me.Parent = ParentHolder.MenusSelector.Parent
            Me.Dock = DockStyle.Fill
            Me.Show()
            Me.BringToFront()
            p.FindForm.KeyPreview = True
        Else
            MyForm.Controls.Add(Me)
            Me.Dock = DockStyle.Fill
            MyForm.KeyPreview = True
            ' The keypad is emptied and set to money format each time the separate form is shown,
            ' so no earlier entry carries over.
            KP.Text = ""
            KP.Format = Dramelio.Controls.StringFormatType.MoneyFormat
            KP.Focus()
            p = ParentHolder
            If p.FindForm.IsMdiChild = True Then
                MyForm.MdiParent = p.FindForm.MdiParent
                MyForm.Show()
            Else
                ' if not child of mdi parent
                Return MyForm.ShowDialog()
            End If

        End If

    End Function

    Private ReadOnly Property MyForm() As frmMasterChild
        Get
            ' A closed form is disposed, so a new one is built and the Activated handler is
            ' attached once to that new instance.
            If Me.m_Myform Is Nothing OrElse Me.m_Myform.IsDisposed = True Then
                Me.m_Myform = New frmMasterChild()
                AddHandler Me.m_Myform.Activated, AddressOf Form_Activated

            End If
            Return m_Myform
        End Get
    End Property

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs)
        If CurrentJob Is Nothing = False Then
            ' The label is refreshed on every activation, so it shows the order's current discount
            ' total even after outside changes.
            lblDiscount.Text = CurrentJob.Expenses.GetTotalByType(LineItemType.Discount)
        End If
        KP.Focus()

    End Sub
#End Region

#Region "Helper Methods"

    Public ReadOnly Property CurrentJob() As POSOrder
        Get
            Return ParentController.CurrentJob
        End Get
    End Property

    Private Sub Done()
        ParentController.UpdateCase(False)
        ParentController.ItemsBLK.RefreshTotals()
        ' Setting DialogResult closes a modal ShowDialog, so ShowInForm then returns OK.
        If ParentController.IsMainFormParent = False AndAlso MyForm.Modal = True Then
            MyForm.DialogResult = System.Windows.Forms.DialogResult.OK
        End If

    End Sub
    Private Sub Cancel()
        If ParentController.IsMainFormParent = True Then
            ' Cancel hides instead of closing, which lets MyForm reuse the same window next time.
            Me.Hide()
        Else
            MyForm.Hide()
        End If
    End Sub

#End Region

    Private Sub btnExact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExact.Click

        CurrentJob.Expenses.ChangeDiscount(KP.Value, False)
        Done()

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        CurrentJob.Expenses.ChangeDiscount(0, False)
        Done()

    End Sub

    Private Sub btnPrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrec.Click
        CurrentJob.Expenses.ChangeDiscount(KP.Value, True)
        Done()

    End Sub

    Public Sub New(ByVal Parent As ITableHolder)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ParentController = Parent
        lblWaitingSignTitle.TextAlign = ContentAlignment.MiddleCenter

    End Sub

    Private Sub JobDicount_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancel()
    End Sub

End Class
