''' <summary>
''' Names the mouse states a control is painted in: Hover, Down and Up, numbered from 1, so a zero
''' default matches none of them. The file also defines the renderer contract a control forwards its
''' events to, each call receiving the control as sender: mouse up, down, enter and leave; text,
''' size and visibility changes; the separate Draw steps; and OnPaint and OnPaintBackground. Mstatus
''' exposes the renderer's current mouse state.
''' </summary>
Public Enum MouseStatusType
    Hover = 1
    Down = 2
    Up = 3
End Enum

Public Interface IPaintRender

    Overloads Function ToString() As String
    Sub OnMouseUp(ByVal sender As Control, ByVal e As MouseEventArgs)
    Sub OnMouseEnter(ByVal sender As Control, ByVal e As EventArgs)
    Sub OnMouseLeave(ByVal sender As Control, ByVal e As EventArgs)
    Sub OnMouseDown(ByVal sender As Control, ByVal e As MouseEventArgs)
    Sub OnTextChanged(ByVal sender As Control, ByVal e As EventArgs)
    Sub OnSizeChanged(ByVal sender As Control, ByVal e As EventArgs)
    Sub OnVisibleChanged(ByVal sender As Control, ByVal e As EventArgs)
    Sub DrawImage(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub DrawBorder(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub DrawText(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub DrawWaterMark(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub DrawBackground(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    ReadOnly Property Mstatus As MouseStatusType
    Sub OnPaint(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
    Sub OnPaintBackground(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
End Interface
