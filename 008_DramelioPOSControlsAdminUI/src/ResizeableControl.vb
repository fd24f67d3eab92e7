''' <summary>
''' Lets the user resize a control with the mouse by dragging its right or bottom edge. The
''' control's own mouse events keep this object alive as long as the control.
''' </summary>
Public Class ResizeableControl
    Private WithEvents ctl As Control
    Private dragRight, dragBottom As Boolean
    Private Const Edge As Integer = 6

    Public Sub New(ByVal Control As Control)
        ctl = Control
    End Sub

    Private Sub ctl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctl.MouseDown
        dragRight = e.X >= ctl.Width - Edge
        dragBottom = e.Y >= ctl.Height - Edge
    End Sub

    Private Sub ctl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctl.MouseUp
        dragRight = False
        dragBottom = False
    End Sub

    Private Sub ctl_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctl.MouseMove
        If dragRight Then ctl.Width = Math.Max(e.X, Edge * 2)
        If dragBottom Then ctl.Height = Math.Max(e.Y, Edge * 2)
        Dim onRight As Boolean = dragRight OrElse e.X >= ctl.Width - Edge
        Dim onBottom As Boolean = dragBottom OrElse e.Y >= ctl.Height - Edge
        If onRight AndAlso onBottom Then
            ctl.Cursor = Cursors.SizeNWSE
        ElseIf onRight Then
            ctl.Cursor = Cursors.SizeWE
        ElseIf onBottom Then
            ctl.Cursor = Cursors.SizeNS
        Else
            ctl.Cursor = Cursors.Default
        End If
    End Sub
End Class
