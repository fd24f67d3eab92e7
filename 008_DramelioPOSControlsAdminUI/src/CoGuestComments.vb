Imports Dramelio.Common

Public Class CoGuestComments
    Public Sub SaveME()
        GAApplicationSettings.PrintGuestCommentOnCheck = chkPrintGuestComment.Checked
        GAApplicationSettings.GuestCommentTitle = txtCommentTitle.Text


    End Sub
    ''' <summary>
    ''' Shadows, not Overrides: the selector reloads only when Refresh is called through a
    ''' CoGuestComments reference.
    ''' </summary>
    Public Shadows Sub Refresh()
        MyBase.Refresh()
        SelectorBLK1.LoadControls()

    End Sub
    
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This must follow InitializeComponent, which sets AdminMode to False.
        SelectorBLK1.AdminMode = True
        SelectorBLK1.ForeColor = Color.Black
        chkPrintGuestComment.Checked = GAApplicationSettings.PrintGuestCommentOnCheck
        txtCommentTitle.Text = GAApplicationSettings.GuestCommentTitle
        Me.ForeColor = Color.White
        Me.Text = "Guest Comment "

        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
