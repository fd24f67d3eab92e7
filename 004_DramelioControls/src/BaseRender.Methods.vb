' Draws a one-pixel drop shadow for control text, once through GDI+ with Graphics.DrawString and
' once through GDI with TextRenderer.DrawText, so a caller can match whichever path draws its main
' text. Both skip drawing when the shared DisableTextShadow switch is on or ShadowOpacity is 0,
' and both pick the shadow color the same way.
Partial Public MustInherit Class BaseRender

    Shared Property DisableTextShadow As Boolean
    Protected Friend Sub DrawShadowText(e As PaintEventArgs, drawTxt As String, MainTxtBounds As RectangleF, UseCompatTxtRendring As Boolean, fnt As Font, forecolor As Color, format As StringFormat)
        If DisableTextShadow Then Return
        If crGCtl.Parameters.TextTheme.ShadowOpacity = 0 Or drawTxt = "" Then Return
        Dim currentGraphics As Graphics = e.Graphics

        Dim shawdow As Color
        ' With AutoShadowColor the opposite of the theme forecolor is used exactly as returned, so
        ' ShadowOpacity does not apply; otherwise ShadowOpacity becomes the alpha of
        ' ShadowForeColor.
        If crGCtl.Parameters.TextTheme.AutoShadowColor Then
            shawdow = Painter.GetOppositeColor(crGCtl.Parameters.CrTheme.ForeColor)
        Else
            shawdow = Color.FromArgb(crGCtl.Parameters.TextTheme.ShadowOpacity, crGCtl.Parameters.TextTheme.ShadowForeColor)
        End If
            ' The bounds arrive by value, so this one-pixel shift down and right leaves the
            ' caller's rectangle unchanged.
            MainTxtBounds.Offset(1, 1)
            Using shadowBrush As New SolidBrush(shawdow)
                currentGraphics.DrawString(drawTxt, fnt, shadowBrush, MainTxtBounds, format)
            End Using
    End Sub
    Protected Friend Sub DrawShadowTextNoCompatibale(e As PaintEventArgs, drawTxt As String, MainTxtBounds As Rectangle, UseCompatTxtRendring As Boolean, fnt As Font, forecolor As Color, flags As TextFormatFlags)
        If DisableTextShadow Then Return
        
        If crGCtl.Parameters.TextTheme.ShadowOpacity = 0 Then Return
            Dim shawdow As Color
            If crGCtl.Parameters.TextTheme.AutoShadowColor Then
                shawdow = Painter.GetOppositeColor(crGCtl.Parameters.CrTheme.ForeColor)
            Else
                shawdow = Color.FromArgb(crGCtl.Parameters.TextTheme.ShadowOpacity, crGCtl.Parameters.TextTheme.ShadowForeColor)
            End If
            MainTxtBounds.Offset(1, 1)
        TextRenderer.DrawText(e.Graphics, drawTxt, fnt, MainTxtBounds, shawdow, flags)
    End Sub
End Class
