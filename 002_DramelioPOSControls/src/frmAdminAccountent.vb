''' <summary>
''' The accounting window (header Tasks): the accounts summary and the accounting settings list
''' (drawers, safes, receipt printer, charges, taxes, payment methods and the QuickBooks settings) on two
''' pages.
''' </summary>
Public Class frmAdminAccountent
    Inherits Dramelio.POS.UI.Forms.frmMaster

    Friend AccountingCenter As New Admin.AdminAccountingCenter
    Friend Settings As New GASettings With {.loadMachineSettings = True, .loadCharges = True, .loadPayment = True, .LoadQB = True}

    Public Sub New()
        Dim tabs As New TabControl
        tabs.Dock = DockStyle.Fill
        tabs.TabPages.Add("Accounting")
        tabs.TabPages.Add("Settings")
        AccountingCenter.Dock = DockStyle.Fill
        Settings.Dock = DockStyle.Fill
        tabs.TabPages(0).Controls.Add(AccountingCenter)
        tabs.TabPages(1).Controls.Add(Settings)
        Controls.Add(tabs)
        ' The summary is read again whenever the window or its Accounting page is shown, so the
        ' postings made since (here or elsewhere) are listed.
        AddHandler VisibleChanged, Sub() If Visible Then AccountingCenter.Refresh()
        AddHandler tabs.SelectedIndexChanged, Sub() If tabs.SelectedIndex = 0 Then AccountingCenter.Refresh()
        ' The window's own close: a standalone window refuses the title-bar close.
        Controls.Add(Dramelio.POS.UI.Forms.BaseControl.CloseStrip())
        Text = "Accounting"
        DisposeForm = False
    End Sub
End Class
