''' <summary>
''' The MDI child window the received-items browser is shown in.
''' </summary>
Public Class frmBrowser
    Inherits Dramelio.POS.UI.Forms.frmMasterChild
End Class
