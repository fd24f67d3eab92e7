''' <summary>
''' Base of the modal dialogs: a frmMaster that is never maximized and opens centred on its
''' parent at its own size.
''' </summary>
Public Class frmMasterDialog
    Inherits frmMaster

    Public Sub New()
        MyBase.New()
        ' frmMaster's constructor may already have maximized the form; a dialog keeps its size.
        Me.NoMax = True
        Me.WindowState = FormWindowState.Normal
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub
End Class
