''' <summary>
''' A list box that keeps a small hover panel in its top-right corner. Moving the mouse onto that
''' panel gives the ListboxHov popup this box as its source and calls PosMe, which copies the items
''' and shows them near the cursor. Resizing re-anchors the panel, and disposing the box disposes
''' the popup.
''' </summary>
<CLSCompliant(True)> Public Class ListBoxWeltevel

    Private hv As New ListboxHov

    Sub New()
        InitializeComponent()
        Me.Controls.Add(pnlHov)
        pnlHov.Left = Me.Width - pnlHov.Width
        pnlHov.Top = 0
        pnlHov.Width = 10
        pnlHov.Height = 5
    End Sub

    Private Sub pnlHov_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlHov.MouseEnter
        hv.ParentLst = Me
        hv.PosMe()
    End Sub

    Private Sub ListBoxWeltevel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        pnlHov.Left = Me.Width - pnlHov.Width
        pnlHov.Top = 0
    End Sub

    Private Sub ListBoxWeltevel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        hv.Dispose()
    End Sub
End Class
