Public Class AdminCenterNav
  ''' <summary>
  ''' SetImage must follow InitializeComponent, which creates flowBtns.
  ''' </summary>
  Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.SetImage(flowBtns)
  End Sub
  ''' <summary>
  ''' All linked buttons share this handler; sender identifies the selection.
  ''' </summary>
  Private Sub btnAdboo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPamt.Click, btnEmpList.Click, btnEmpRole.Click, btnTimeSheet.Click, btnNewEmp.Click, PosButton1.Click, PosButton2.Click, PosButton3.Click, PosButton5.Click, GButton1.Click, GButton2.Click, GButton3.Click
    RaiseChangeNavSel(sender, e)
  End Sub
  ''' <summary>
  ''' Sync. QuickBooks offers the three syncs of the QuickBooks handler.
  ''' </summary>
  Private Sub PosButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PosButton3.Click
    Dim mnu As New ContextMenuStrip
    mnu.Items.Add("Items", Nothing, Sub() QbSyncHandler.StartSyncItems())
    mnu.Items.Add("Clients", Nothing, Sub() QbSyncHandler.StartSyncClients())
    mnu.Items.Add("Invoices", Nothing, Sub() QbSyncHandler.StartSyncQBInvoices())
    mnu.Show(PosButton3, New Point(0, PosButton3.Height))
  End Sub
End Class
