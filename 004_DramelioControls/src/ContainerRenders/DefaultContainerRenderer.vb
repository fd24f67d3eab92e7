' A container renderer whose background and paint hooks are left empty, so its only visible output
' is the border. DrawBorder reads the border width and theme from parms and the size from
' currentControl, then draws a solid border on each side the theme enables. ToString identifies
' the renderer by a fixed name.
Imports System.Drawing.Drawing2D

Namespace ContainerRenders
    ''' <summary>
    ''' Default Container Render .
    ''' </summary>
Partial Public Class DefaultContainerRenderer
        Inherits ContinaerBaseRender

    ''' <summary>
    ''' Draw the Background .
    ''' </summary>
    Public Overrides Sub DrawBackground(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' When control is paint .
    ''' </summary>
    Public Overrides Sub OnPaint(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' When the control is paint background.
    ''' </summary>
    Public Overrides  Sub OnPaintBackground(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Draw the borders .
    ''' </summary>
    Public Overrides  Sub DrawBorder(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
        '
        ' Draw the border.
        '
        If parms.BorderWidth > 0 Then
            GraphicsMethods.CheckGraphics(e)
            Dim xborderColor As Color = parms.CrTheme.BorderColor

            ' A Transparent or Empty theme colour falls back to white, so an enabled border still
            ' shows.
            If xborderColor = Color.Transparent Or xborderColor = Color.Empty Then
                xborderColor = Color.White
            End If
            ' The rectangle starts at the control's own origin and spans its full size, so the
            ' border sits on the outer edge.
            Dim rectBorder As New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)

            ' Each side gets BorderWidth only when its theme flag is set, otherwise zero, so that
            ' side is not drawn. With BorderWidth 2 and only the top and bottom flags set, the
            ' widths are left 0, top 2, right 0, bottom 2.
            Dim TopBorder As Single = 0.0F
            If parms.CrTheme.DrawTopBorder Then TopBorder = parms.BorderWidth

            Dim BottomBorder As Single = 0.0F
            If parms.CrTheme.DrawBottomBorder Then BottomBorder = parms.BorderWidth

            Dim LeftBorder As Single = 0.0F
            If parms.CrTheme.DrawLeftBorder Then LeftBorder = parms.BorderWidth

            Dim RightBorder As Single = 0.0F
            If parms.CrTheme.DrawRightBorder Then RightBorder = parms.BorderWidth

            ' CInt rounds each width to a whole pixel count, and all four sides share one colour
            ' and the solid style.
            ControlPaint.DrawBorder(e.Graphics, rectBorder, _
           xborderColor, CInt(LeftBorder), ButtonBorderStyle.Solid, _
           xborderColor, CInt(TopBorder), ButtonBorderStyle.Solid, _
           xborderColor, CInt(RightBorder), ButtonBorderStyle.Solid, _
           xborderColor, CInt(BottomBorder), ButtonBorderStyle.Solid)

        End If

    End Sub

    ''' <summary>
    ''' To String.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "Default"
    End Function

End Class
End Namespace
