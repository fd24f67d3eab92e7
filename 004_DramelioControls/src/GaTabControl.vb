' Owner-draws the tab headers. The constructor switches DrawMode to OwnerDrawFixed so OnDrawItem
' runs for each tab. OnDrawItem hands the item to PaintRoundedRectangle, which fills a red edge
' shape and a slanted face coloured by the Selected state flag, then writes a state caption.
' OnPaint and OnPaintBackground each write a fixed caption at the control's top-left after the
' base painting.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Brushes
Public Class GATabControl
    Inherits TabControl

    Private Function PaintRoundedRectangle(ByVal e As DrawItemEventArgs, ByVal Mstatus As MouseStatusType)

        ' Any state that includes the Selected flag counts. Selected combined with other flags such
        ' as Focus is treated as selected.
        Dim GB As Boolean = IIf((e.State And DrawItemState.Selected) = DrawItemState.Selected, True, False)

        Dim Co As Color
        ' Selected tabs get a white face, and all others get a green one.
        If GB Then
            Co = Color.White
        Else
            Co = Color.Green
        End If
        Dim rr As Integer
        rr = 1

        Dim xFaceT As Single = e.Bounds.X
        Dim yFaceT As Single = e.Bounds.Y

        Dim numposition = 1
        Dim shift As Single = 10
        Dim myBrush As Drawing2D.LinearGradientBrush


        ' Face polygon whose left edge slants at 45 degrees, rising from the bottom-left by the
        ' height of the bounds. Bounds with X 2, Y 2, width 80 and height 20 give the points
        ' (2,22), (22,2), (81,2) and (81,22).
        Dim PC As Point() = New Point() { _
                                        New Point(e.Bounds.X, e.Bounds.Bottom), _
                                        New Point(e.Bounds.Height + e.Bounds.X, e.Bounds.Top), _
                                        New Point(e.Bounds.Right - 1, e.Bounds.Top), _
                                        New Point(e.Bounds.Right - 1, e.Bounds.Bottom) _
                                        }
        ' Thin red sliver along the left edge. With the same bounds its points are (2,22), (0,3),
        ' (4,2), (2,2) and back to (2,22). It is filled first, so the face drawn next covers any
        ' overlap.
        Dim PL As Point() = New Point() { _
                                       New Point(e.Bounds.Left, e.Bounds.Bottom), _
                                       New Point(e.Bounds.X - 2, e.Bounds.Y + 1), _
                                       New Point(e.Bounds.X + 2, e.Bounds.Y), _
                                       New Point(e.Bounds.X, e.Bounds.Y), _
                                       New Point(e.Bounds.Left, e.Bounds.Bottom) _
                                      }

        Using redBrush As New SolidBrush(Color.Red)
            e.Graphics.FillPolygon(redBrush, PL)
        End Using
        Using faceBrush As New SolidBrush(Co)
            e.Graphics.FillPolygon(faceBrush, PC)
        End Using

        ' The caption is drawn at the top-left corner of the tab bounds, over the face.
        If GB Then
            e.Graphics.DrawString("Slected", Font, Black, e.Bounds.X, e.Bounds.Y)
        Else
            e.Graphics.DrawString("Not Slected", Font, Black, e.Bounds.X, e.Bounds.Y)
        End If


    End Function
    Private Sub PaintPathGradients(ByVal e As DrawItemEventArgs, ByVal Path As GraphicsPath)
        Dim SelectColor As Color
        Dim GB As Boolean = IIf(e.Index = Me.SelectedIndex, True, False)
        Dim Co As Color
        If (e.Index = Me.SelectedIndex) Then
            Co = Color.White
        Else
            Co = Color.LightGray
        End If
        Dim myBrush As Drawing2D.LinearGradientBrush

        Dim items As ArrayList = New ArrayList
        SelectColor = Color.DarkGray
        If (e.State = DrawItemState.Selected) Then
        Else
        End If
        Dim r = e.Bounds
        If GB Then


            e.Graphics.FillRectangle(New SolidBrush(Color.Aqua), e.Bounds)
            e.Graphics.DrawString("Slected", Font, Black, 0, 0)
        Else
            e.Graphics.FillRectangle(New SolidBrush(Color.Gray), e.Bounds)
            e.Graphics.DrawString("Not Slected", Font, Black, 0, 0)
        End If
        e.Graphics.FillPath(New SolidBrush(Co), Path)


    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' The base call raises DrawItem first, so anything that subscribers draw is painted over.
        ' An exception thrown while drawing a tab is swallowed here and does not propagate.
        MyBase.OnDrawItem(e)
        Try
            PaintRoundedRectangle(e, MouseStatusType.Hover)
        Catch ex As Exception

        End Try
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawString("OnPaint", Font, AliceBlue, 0, 0)
    End Sub
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(pevent)
        pevent.Graphics.DrawString("OnPaintBackground", Font, AliceBlue, 0, 0)
    End Sub
    Public Sub New()
        DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub
End Class
