' Paints a text-box control as a rounded rectangle filled with a multi-colour linear gradient,
' then layers an optional image, the text (masked by a password character when one is set), a
' watermark with a soft shadow, and a per-side border. OnPaint first refreshes the base-class
' state that every draw step reads (crGCtl, currentControl, parms), then runs the draw steps in a
' fixed order so later layers sit on top. OnPaintBackground runs only the background and text
' steps. The RoundSize field is shared state: DrawBackground sets it and DrawText insets the text
' rectangle by it. Text goes either through GDI+ DrawString or through TextRenderer, and in both
' cases the shadow is drawn before the main text.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Collections.Generic
Imports System.Drawing

Namespace TextBoxRenders

''' <summary>
''' Renderer the control hands its painting to; the draw steps read the control and its theme
''' through base-class members, not through the sender argument.
''' </summary>
Public Class TextBoxFadeRoundedRenderer
    Inherits Dramelio.Controls.BaseRender
    ''' <summary>
    ''' Corner arc size and text inset in pixels, declared without a type so it holds an Object. The
    ''' constructor sets 10, but every DrawBackground call that passes its early exits resets it to
    ''' 5, so DrawText sees 10 only while no background has been drawn.
    ''' </summary>
    Dim RoundSize
    Public Sub New()
        RoundSize = 10
    End Sub
    Public Overrides Function ToString() As String
        Return "FaderRender"
    End Function

    ''' <summary>
    ''' Splits the clip area into equal horizontal bands, one per back colour plus one. With 3
    ''' colours and a clip height of 120, colorCount is 4, each band is 30 high and the bands start
    ''' at y = 0, 30, 60 and 90.
    ''' </summary>
    Private Function GetRectangles(ByVal e As PaintEventArgs) As RectangleF()
        Dim colorCount As Integer
        Dim sum As Integer
        Dim rect As RectangleF
        colorCount = crGCtl.Parameters.CrTheme.BackColors.Length
        colorCount += 1
        ' A VB array declared with bound colorCount has colorCount + 1 slots; the loop fills slots
        ' 0 to colorCount - 1, and the final slot stays an empty rectangle.
        Dim areas(colorCount) As RectangleF
        rect = New RectangleF(0, 0, CType(e.ClipRectangle.Width, Single), CType((e.ClipRectangle.Height / colorCount), Single))
        Dim y
        For y = 0 To colorCount - 1
            rect.Location = New Point(0, sum)
            areas.SetValue(rect, y)
            ' The running offset adds the band height converted to Integer, so a height of 100/3
            ' advances sum by 33 each time.
            sum = sum + CType(rect.Height, Integer)
        Next
        Return areas
    End Function

    Public Overrides Sub DrawBackground(ByVal sender As Control, ByVal e As PaintEventArgs)
        ' The guard checks the clip rectangle, but the path below is sized from the control's
        ' client area, so a partial repaint still builds the full shape.
        If e.ClipRectangle.Width = 0 Or e.ClipRectangle.Height = 0 Then Exit Sub
        Dim colors() As Color = crGCtl.Parameters.CrTheme.BackColors
        If colors Is Nothing Then Exit Sub
        ' Overwrites the constructor's 10 on every paint; DrawText later insets the text by this
        ' same value.
        RoundSize = 5

        Dim cornerDiameter As Size = New Size(RoundSize, RoundSize)

        Dim leftArcX As Integer = RoundSize
        Dim rightArcX As Integer = RoundSize
        Dim height As Integer = currentControl.ClientSize.Height
        Dim width As Integer = currentControl.ClientSize.Width

        ' topArcY holds the x of the right-hand corner boxes and bottomArcY the y of the lower
        ' ones. For a 100x30 client with RoundSize 5, topArcY = 100 - (5 + 5) = 90 and bottomArcY
        ' = 30 - 10 = 20.
        Dim topArcY As Integer = Convert.ToInt32(width - (leftArcX + cornerDiameter.Width))
        Dim bottomArcY As Integer = Convert.ToInt32(height - (rightArcX + cornerDiameter.Height))

        Dim topRightHoriz As Integer = Convert.ToInt32(width - topArcY)
        Dim bottomRightHoriz As Integer = Convert.ToInt32(height - bottomArcY)

        Dim angle As Single = 90
        Try
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            ' The four 5x5 corner boxes for the 100x30 example sit at (5,5), (90,5), (5,20) and
            ' (90,20).
            Dim region As Rectangle = New Rectangle(leftArcX, rightArcX, cornerDiameter.Width, cornerDiameter.Height)
            Dim region2 As Rectangle = New Rectangle(topArcY, rightArcX, cornerDiameter.Width, cornerDiameter.Height)
            Dim region3 As Rectangle = New Rectangle(leftArcX, bottomArcY, cornerDiameter.Width, cornerDiameter.Height)
            Dim region4 As Rectangle = New Rectangle(topArcY, bottomArcY, cornerDiameter.Width, cornerDiameter.Height)

            Dim path As GraphicsPath = New GraphicsPath()
            Dim al As ArrayList = New ArrayList()
            al.Add(region)
            al.Add(region2)
            al.Add(region3)
            al.Add(region4)

            ' Top-left arc sweeps 180 to 270 degrees and top-right sweeps 270 to 360; the path
            ' joins them with a straight line along the top edge.
            path.AddArc(region, 180, angle)
            path.AddArc(region2, 270, angle)

            ' The last point is the end of the top-right arc at 0 degrees, (95, 7.5) in the
            ' example, so the rectangle starts at y 7.5 and is 95 - 5 = 90 wide and 20 - 5 = 15
            ' high, reaching y 22.5 where the bottom arcs begin.
            Dim pf As PointF = path.GetLastPoint()
            Dim topLeftRectangle As RectangleF
            topLeftRectangle = New RectangleF(leftArcX, pf.Y, region2.Right - leftArcX, bottomArcY - rightArcX)


            path.AddRectangle(topLeftRectangle)

            ' Bottom-left sweeps 90 to 180 and bottom-right 0 to 90, joined by a line across y
            ' 22.5 in the example.
            path.AddArc(region3, 90, angle)
            path.AddArc(region4, 360, angle)

            ' Closing the figures turns the arc pairs into top and bottom caps, so the filled
            ' shape is three stacked figures forming a rounded rectangle inset by RoundSize from
            ' every client edge.
            path.CloseAllFigures()
            Dim xr As Rectangle
            xr = currentControl.ClientRectangle
            ' The brush bounds extend one pixel past the client area on every side, so the edge
            ' pixels of the path still fall inside the gradient.
            Dim Rec As New Rectangle(xr.X - 1, xr.Y - 1, xr.Width + 2, xr.Height + 2)
            ' The two white end colours are placeholders; InterpolationColors set below replaces
            ' them, and parms.GradiantType sets the gradient direction.
            Dim Gbrush As New LinearGradientBrush(Rec, Color.White, Color.White, parms.GradiantType)
            Dim cb As New ColorBlend()
            cb.Colors = colors
            ' This runs before the single-colour check, so a theme with one back colour gets only
            ' this transparent background and no gradient path fill.
            PaintTransparentBackground(e, e.ClipRectangle, Nothing)
            If colors.Length = 1 Then Gbrush.Dispose() : path.Dispose() : Exit Sub

            ' ColorBlend needs exactly one position per colour, starting at 0 and ending at 1. For
            ' 4 colours the loop adds two interior steps of 1/3, giving 0, 0.333, 0.667, 1, so the
            ' bands are even.
            Dim positions As New List(Of Single)

            positions.Add(0.0F)
            Dim n As Single = 0
            ' With 2 colours the loop runs zero times and the positions are just 0 and 1; each
            ' extra colour adds one interior step of 1 / (count - 1).
            For z = 0 To colors.Length - 3

                n = n + 1 / (colors.Length - 1)
                positions.Add(n)

            Next
            positions.Add(1)
            cb.Positions = positions.ToArray()
            ' InterpolationColors overrides the brush's start and end colours with the full blend
            ' before the path is filled.
            Gbrush.InterpolationColors = cb
            e.Graphics.FillPath(Gbrush, path)
            Gbrush.Dispose()
            path.Dispose()
        Catch ex As Exception
            Throw ex
        Finally
            Try
            Catch ex As Exception

            End Try
        End Try

    End Sub

    Public Overrides Sub DrawBorder(ByVal sender As Control, ByVal e As PaintEventArgs)
        'return if no border should be displayed
        If Not parms.BorderWidth > 0 Then Return
        Dim bColor As Color = parms.CrTheme.BorderColor
        ' A transparent or empty theme border colour falls back to white so the border stays
        ' visible.
        If bColor = Color.Transparent Or bColor = Color.Empty Then
            bColor = Color.White

        End If

        ' The border rectangle starts one pixel down and is one pixel shorter, covering the full
        ' control size rather than the client area.
        Dim rect As Rectangle = New Rectangle(0, 1, currentControl.Size.Width, currentControl.Size.Height - 1)

        Dim topWidth As Integer
        Dim LeftWidth As Integer
        Dim BottomWidth As Integer
        Dim rightWidth As Integer

        ' Sides whose theme flag is off keep the Integer default of 0, so ControlPaint.DrawBorder
        ' gives them zero width.
        If parms.CrTheme.DrawTopBorder Then topWidth = CType(parms.BorderWidth, Integer)
        If parms.CrTheme.DrawBottomBorder Then BottomWidth = CType(parms.BorderWidth, Integer)
        If parms.CrTheme.DrawLeftBorder Then LeftWidth = CType(parms.BorderWidth, Integer)
        If parms.CrTheme.DrawRightBorder Then rightWidth = CType(parms.BorderWidth, Integer)

        ControlPaint.DrawBorder(e.Graphics, rect, bColor, LeftWidth, ButtonBorderStyle.Solid, bColor, topWidth, ButtonBorderStyle.Solid, bColor, rightWidth, ButtonBorderStyle.Solid, bColor, BottomWidth, ButtonBorderStyle.Solid)

    End Sub

    Public Overrides Sub DrawImage(ByVal sender As Control, ByVal e As PaintEventArgs)
        If crGCtl.Image Is Nothing Then Exit Sub
        ' Vertical orientation draws no image at all.
        If crGCtl.Parameters.Orientation = Windows.Forms.Orientation.Vertical Then Exit Sub

        Dim X, y As Single
        ' The vertical position comes from the alignment helpers; if none of them matches, y stays
        ' 0 and the clamp below keeps it there.
        If anyTop() Then
            y = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth
        ElseIf anyMiddle() Then
            ' Centres the image vertically: client height 40 and image height 16 give y = 20 - 8 =
            ' 12, and the measured text height then moves it up or down depending on which side
            ' the text is on.
            y = CType(currentControl.ClientRectangle.Height / 2 - (crGCtl.Image.Height / 2), Single)
            If crGCtl.TextImageRelation = TextImageRelation.ImageAboveText Then y = y - e.Graphics.MeasureString(currentControl.Text, currentControl.Font, currentControl.ClientRectangle.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            If crGCtl.TextImageRelation = TextImageRelation.TextAboveImage Then y = y + e.Graphics.MeasureString(currentControl.Text, currentControl.Font, currentControl.ClientRectangle.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
        ElseIf anyBottom() Then
            y = CType(currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom) - crGCtl.Parameters.BorderWidth, Single)
        End If

        If anyLeft() Then
            X = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
        ElseIf anyCenter() Then
            ' Horizontal centring mirrors the vertical case, shifting by the measured text width
            ' when text and image sit side by side.
            X = CType(currentControl.Size.Width / 2 - (crGCtl.Image.Width / 2), Single)
            If crGCtl.TextImageRelation = TextImageRelation.ImageBeforeText Then X = X - e.Graphics.MeasureString(currentControl.Text, currentControl.Font, currentControl.ClientRectangle.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
            If crGCtl.TextImageRelation = TextImageRelation.TextBeforeImage Then X = X + e.Graphics.MeasureString(currentControl.Text, currentControl.Font, currentControl.ClientRectangle.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
        ElseIf anyRight() Then
            X = CType(currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right) - crGCtl.Parameters.BorderWidth, Single)
        End If

        ' Clamped inside the client area. For example, with a client width of 100 and a 16-pixel
        ' image, X is at most 84.
        If X < 0 Then X = 0
        If X > currentControl.ClientRectangle.Width - crGCtl.Image.Width Then X = currentControl.ClientRectangle.Width - crGCtl.Image.Width
        If y < 0 Then y = 0
        If y > currentControl.ClientRectangle.Height - crGCtl.Image.Height Then y = currentControl.ClientRectangle.Height - crGCtl.Image.Height

        If Painter.IsClrExist(crGCtl.Parameters.ImageBackColor) Then
            ' The backdrop starts one pixel up and left and is 4 pixels larger than the image; it
            ' gets border-colour lines only on its bottom and right edges, giving a drop-edge
            ' look.
            Dim bg As New RectangleF(X - 1, y - 1, crGCtl.Image.Width + 4, crGCtl.Image.Height + 4)
            Using imBr As New SolidBrush(crGCtl.Parameters.ImageBackColor), imPn As New Pen(crGCtl.Parameters.CrTheme.BorderColor)
                e.Graphics.FillRectangle(imBr, bg)

                e.Graphics.DrawLine(imPn, bg.Left, bg.Bottom, bg.Right, bg.Bottom)
                e.Graphics.DrawLine(imPn, bg.Right, bg.Top, bg.Right, bg.Bottom)
            End Using
        End If
        Dim iaEnabled As New ImageAttributes()
        Dim cm As New ColorMatrix()
        ' The mouse-down shift is applied after clamping, so a pressed image can sit up to 2
        ' pixels past the clamped limit.
        If Mstatus = MouseStatusType.Down Then
            X += 2
            y += 2
        End If
        If currentControl.Enabled Then
            e.Graphics.DrawImage(crGCtl.Image, X, y, crGCtl.Image.Width, crGCtl.Image.Height)
        Else
            ' A disabled control draws the image greyed, with its position rounded to whole
            ' pixels.
            ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, CInt(X), CInt(y), Color.Gray)
        End If
        iaEnabled.Dispose()
    End Sub


    Public Overrides Sub DrawWaterMark(ByVal sender As Control, ByVal e As PaintEventArgs)
        ' A watermark is drawn only when its text is non-empty.
        If crGCtl.WaterMarkText IsNot Nothing AndAlso Not crGCtl.WaterMarkText = "" Then
            Dim fc, sfc As Color
            Dim g As Graphics = e.Graphics
            Dim crFont As Font
            Dim MainTXTRect As Rectangle = Me.ActualRec
            Dim fntSize As Single
            fc = crGCtl.Parameters.WaterMarkTheme.ForeColor
            ' Shadow colour uses the theme's ShadowOpacity as alpha; without a shadow colour it
            ' falls back to the default with alpha 0, so the shadow is invisible.
            If crGCtl.Parameters.WaterMarkTheme.ShadowForeColor <> Color.Empty Then sfc = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor) _
            Else sfc = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)

            ' The watermark colour always takes FontOpacity as alpha, using the theme fore colour
            ' or the default when the theme colour is empty.
            If fc = Color.Empty Then fc = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor) Else fc = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
            Dim bf As Brush
            crFont = crGCtl.Parameters.WaterMarkTheme.Font
            If crFont Is Nothing Then crFont = currentControl.Font
            ' fntSize is the shadow offset in pixels, scaled to the font: an 8.5 pt font offsets
            ' by 1 and a 17 pt font by 2.
            fntSize = crFont.Size / 8.5

            Dim stringformat As StringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)

            ' Compatible rendering draws both layers with GDI+ DrawString; otherwise TextRenderer
            ' draws the main text.
            If crGCtl.Parameters.UseCompatibletextRendering Then
                bf = New SolidBrush(fc)
                ' offset the text because of how the origin of the TextBoxWrapper works
                If (crGCtl.Parameters.WaterMarkTheme.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = 0 Then
                    MainTXTRect.X -= 1
                End If

                MainTXTRect.Width += 1
                ' The shadow rectangle is shifted right and down by fntSize and grown by the same
                ' amount, and it is drawn before the main text so the text lands on top.
                Dim fRect As New RectangleF(MainTXTRect.X + fntSize, MainTXTRect.Y + fntSize, MainTXTRect.Width + fntSize, MainTXTRect.Height + fntSize)
                ' draw the text
                Using shBr As New SolidBrush(sfc)
                    g.DrawString(crGCtl.WaterMarkText, crFont, shBr, fRect, stringformat)
                End Using
                g.DrawString(crGCtl.WaterMarkText, crFont, bf, MainTXTRect, stringformat)
                bf.Dispose()
            Else
                Dim tff As TextFormatFlags = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)

                If Not currentControl.Enabled Then
                    If Application.RenderWithVisualStyles Then
                        ' A disabled control draws the watermark once in the raw theme fore
                        ' colour, without the opacity-adjusted colour and without a shadow.
                        TextRenderer.DrawText(g, crGCtl.WaterMarkText, crFont, MainTXTRect, crGCtl.Parameters.WaterMarkTheme.ForeColor, tff)
                    Else
                        MainTXTRect.Offset(1, 1)
                        MainTXTRect.Offset(-1, -1)
                        TextRenderer.DrawText(g, crGCtl.WaterMarkText, crFont, MainTXTRect, crGCtl.Parameters.WaterMarkTheme.ForeColor, tff)
                    End If
                Else
                    ' When enabled, the shadow still goes through GDI+ DrawString with the
                    ' StringFormat, while the main watermark uses TextRenderer with the format
                    ' flags.
                    Dim fRect As New RectangleF(MainTXTRect.X + fntSize, MainTXTRect.Y + fntSize, MainTXTRect.Width + fntSize, MainTXTRect.Height + fntSize)
                    ' draw the text
                    Using shBr As New SolidBrush(sfc)
                        g.DrawString(crGCtl.WaterMarkText, crFont, shBr, fRect, stringformat)
                    End Using
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, crFont, MainTXTRect, fc, tff)
                End If
            End If
            ' The StringFormat is created and disposed on both rendering branches.
            stringformat.Dispose()
        End If
    End Sub

    Public Overrides Sub DrawText(ByVal sender As Control, ByVal e As PaintEventArgs)
        Try
            Dim textForeColor As Color = crGCtl.Parameters.CrTheme.ForeColor
            Dim crFont As Font = currentControl.Font
            Dim drawTxt As String = currentControl.Text

            ' A non-blank password character replaces each character of the text: "abc" with "*"
            ' becomes "***". A multi-character PasswordChar string is repeated whole.
            If crGCtl.Parameters.PasswordChar IsNot Nothing AndAlso crGCtl.Parameters.PasswordChar.Trim() <> "" Then
                Dim u As Integer = drawTxt.Length
                drawTxt = ""
                For t As Integer = 1 To u
                    drawTxt = drawTxt & crGCtl.Parameters.PasswordChar
                Next
            End If
            Dim adjustment As Single = 0.0F
            ' A pressed control with the mouse-down effect enabled shifts the text right by 2
            ' pixels.
            If parms.UseMouseDownEffect AndAlso Mstatus = MouseStatusType.Down Then adjustment = 2.0F
            Dim rec As Rectangle = m_Act

            Dim bx As Single = Me.BufferX
            Dim by As Single = 1
            Dim adx As Single = 0
            Dim ady As Single = rec.Height - crGCtl.Parameters.BorderWidth * 2
            If crGCtl.Parameters.CrTheme.DrawTopBorder Then by += crGCtl.Parameters.BorderWidth
            If crGCtl.Parameters.CrTheme.DrawLeftBorder Then adx += crGCtl.Parameters.BorderWidth
            ' Example: m_Act at (0,0,100,30), BufferX and BufferY 2, border width 1, top and left
            ' borders on, not pressed, gives X = 0 + 2 + 0 + 1 = 3, Y = 1 + 1 = 2, width 100 - 1 -
            ' 2 = 97 and height 30 - 2 = 28.
            rec = New Rectangle(rec.X + bx + adjustment + adx, by, (rec.Width - crGCtl.Parameters.BorderWidth - Me.BufferY), ady)

            ' Continuing the example with RoundSize 5, the text area becomes X 8, Y 7, width 87
            ' and height 18, so the text stays clear of the rounded corners.
            rec.Offset(RoundSize, RoundSize)
            rec.Width = rec.Width - (RoundSize * 2)
            rec.Height = rec.Height - (RoundSize * 2)

            Dim SMove As SizeF = e.Graphics.MeasureString(drawTxt, crFont)
            SMove.Height = SMove.Height + (RoundSize * 2)
            SMove.Width = SMove.Width + (RoundSize * 2)
            SMove.Width += parms.BorderWidth * 2
            SMove.Height += parms.BorderWidth * 2
            ' The minimum size is the measured text plus twice RoundSize and twice the border
            ' width on each axis: text measuring 40x13 with RoundSize 5 and border 1 gives 52x25.
            currentControl.MinimumSize = New Size(SMove.Width, SMove.Height)
            ' Passed by reference, so the image's space is removed from rec before the text is
            ' drawn.
            ParseTextRec(e, rec)
            ' The choice reads crGCtl.UseCompatibletextRendering, while the watermark and shadow
            ' steps read the flag on crGCtl.Parameters.
            If crGCtl.UseCompatibletextRendering Then
                DrawTextCompatiblity(drawTxt, crFont, textForeColor, rec, currentControl, e, Me.ColorData, crGCtl.Parameters.UseMnemonic, 0)
            Else
                DrawTextNotCompatiblity(drawTxt, crFont, textForeColor, rec, currentControl, e, Me.ColorData, crGCtl.Parameters.UseMnemonic, 0)
            End If

        Catch ex As Exception
            Throw
        End Try
        Return

    End Sub

    ''' <summary>
    ''' Draw for the non compatibile GDI rendered text
    ''' </summary>
    Friend Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics

        Dim align As TextFormatFlags = Painter.CreateTextFormatFlags(Ctl, crGCtl.TextAlign, False, UseMnemonic)

        ' With visual styles on, disabled text is drawn once in the shadow colour; without them it
        ' gets an embossed look.
        If Not Ctl.Enabled Then
            If Application.RenderWithVisualStyles Then
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, align)

            Else
                ' The highlight copy is drawn one pixel down and right, then the shadow-coloured
                ' copy at the original position over it.
                textBounds.Offset(1, 1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.highlight, align)
                textBounds.Offset(-1, -1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, align)
            End If
        Else

            Dim alignStringFormat As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)
            Try
                ' draw shadow
                DrawShadowTextNoCompatibale(e, drawTxt, textBounds, crGCtl.Parameters.UseCompatibletextRendering, fnt, c, align)
                ' The main text uses Ctl.Font while the shadow uses fnt; when called from DrawText
                ' both are the control's font.
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, c, align)
            Finally
                If alignStringFormat IsNot Nothing Then
                    alignStringFormat.Dispose()
                End If
            End Try 'finally
        End If 'if isControlenable
    End Sub

    Friend Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics
        ' create the string format
        Dim alignStringFormat As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)
        Try
            ' offset the text because of how the origin of the TextBoxWrapper works
            If (crGCtl.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = 0 Then
                textBounds.X -= 1
                ' Non-centred alignments also move the text down one pixel, so it shifts one left
                ' and one down in total.
                textBounds.Y += 1
            End If

            ' draw the text
            If Not Ctl.Enabled Then
                ' Disabled text is embossed by drawing a highlight copy one pixel down and right,
                ' then reusing the brush in the shadow colour at the original position.
                textBounds.Offset(1, 1)
                Using brush As New SolidBrush(colors.highlight)
                    g.DrawString(drawTxt, Ctl.Font, brush, textBounds, alignStringFormat)
                    textBounds.Offset(-1, -1)
                    brush.Color = colors.buttonShadow
                    g.DrawString(drawTxt, Ctl.Font, brush, textBounds, alignStringFormat)
                End Using
            Else
                ' draw the shadow if one is specified
                Dim origText As String = drawTxt
                Dim tRect As RectangleF = New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
                ' draw the actual text
                Dim bf As Brush

                ' System colours use the cached SystemBrushes brush, which must not be disposed;
                ' only the brush created here is disposed after drawing.
                If c.IsSystemColor Then
                    bf = SystemBrushes.FromSystemColor(c)
                Else
                    bf = New SolidBrush(c)
                End If
                ' The shadow is drawn before the main text so the text paints over it.
                DrawShadowText(e, drawTxt, tRect, True, fnt, c, alignStringFormat)
                g.DrawString(origText, Ctl.Font, bf, tRect, alignStringFormat)
                If Not c.IsSystemColor Then bf.Dispose()
            End If
        Finally
            If alignStringFormat IsNot Nothing Then
                alignStringFormat.Dispose()
            End If
        End Try

    End Sub

    Friend Sub DrawShadowText(ByVal e As PaintEventArgs, _
                  ByVal drawTxt As String, _
                  ByVal MainTxtBounds As RectangleF, _
                  ByVal UseCompatTxtRendring As Boolean, _
                  ByVal fnt As Font, _
                  ByVal forecolor As Color, _
                  ByVal format As StringFormat)

        ' Nothing is drawn when shadow opacity is 0 or the text is empty.
        If crGCtl.Parameters.TextTheme.ShadowOpacity = 0 Then Exit Sub

        If drawTxt = "" Then Exit Sub
        If drawTxt.Trim().ToLower() = "cancel" Then Console.Write("")

        ' usually the text will be an offset of 1 away from the text to create the shadow
        Dim g As Graphics = e.Graphics
        Dim ShadowOffset As Single = 0
        Dim clrShadow As Color
        ' The theme's ShadowOpacity becomes the alpha of the shadow colour.
        clrShadow = Color.FromArgb(crGCtl.Parameters.TextTheme.ShadowOpacity, crGCtl.Parameters.TextTheme.ShadowForeColor)
        Dim fRect As New RectangleF(MainTxtBounds.X + ShadowOffset, MainTxtBounds.Y + ShadowOffset, MainTxtBounds.Width, MainTxtBounds.Height)
        ' fRect is replaced by the text bounds, so this shadow is drawn at exactly the main text's
        ' position rather than offset.
        fRect = MainTxtBounds
        Using shadowBrush As New SolidBrush(clrShadow)
            g.DrawString(drawTxt, fnt, shadowBrush, fRect, format)
        End Using



        Return
    End Sub

    Friend Sub DrawShadowTextNoCompatibale(ByVal e As PaintEventArgs, _
                  ByVal drawTxt As String, _
                  ByVal MainTxtBounds As Rectangle, _
                  ByVal UseCompatTxtRendring As Boolean, _
                  ByVal fnt As Font, _
                  ByVal forecolor As Color, _
                  ByVal flags As TextFormatFlags)


        If crGCtl.Parameters.TextTheme.ShadowOpacity = 0 Then Exit Sub

        If drawTxt = "" Then Exit Sub
        If drawTxt.Trim().ToLower() = "cancel" Then Console.Write("")

        ' usually the text will be an offset of 1 away from the text to create the shadow
        Dim g As Graphics = e.Graphics
        Dim ShadowOffset As Single = 0
        ' The offset scales with the font: 10 pt gives 1 pixel, 8.25 pt gives 0.825.
        If 1 > 0 Then ShadowOffset = fnt.Size / 10
        Dim clrShadow As Color

        clrShadow = Color.FromArgb(crGCtl.Parameters.TextTheme.ShadowOpacity, crGCtl.Parameters.TextTheme.ShadowForeColor)
        ' The Single sums are rounded to whole pixels when the Integer Rectangle is built, so X =
        ' 3 with an offset of 0.825 places the shadow at 4.
        Dim fRect As New Rectangle(MainTxtBounds.X + ShadowOffset, MainTxtBounds.Y + ShadowOffset, MainTxtBounds.Width, MainTxtBounds.Height)
        TextRenderer.DrawText(g, drawTxt, fnt, fRect, clrShadow, flags)


        Return
    End Sub

    ''' <summary>
    ''' Shrinks the text rectangle in place so text and image don't overlap, using the image size
    ''' and TextImageRelation.
    ''' </summary>
    Private Sub ParseTextRec(ByVal e As PaintEventArgs, ByRef recf As Rectangle)
        If Not crGCtl.Image Is Nothing Then
            Dim align As ContentAlignment = crGCtl.ImageAlign
            ' Top-left and top-right image alignments leave the text rectangle unchanged.
            If align = ContentAlignment.TopLeft Or align = ContentAlignment.TopRight Then Exit Sub
            Select Case crGCtl.TextImageRelation
                ' Example: ImageBeforeText with a 16-pixel image turns X 8, width 87 into X 24,
                ' width 71. Any relation not listed leaves the rectangle as is.
                Case Windows.Forms.TextImageRelation.ImageAboveText
                    recf.Y += crGCtl.Image.Height
                    recf.Height = recf.Height - crGCtl.Image.Height
                Case Windows.Forms.TextImageRelation.ImageBeforeText
                    recf.X += crGCtl.Image.Width
                    recf.Width = recf.Width - crGCtl.Image.Width
                Case Windows.Forms.TextImageRelation.TextBeforeImage
                    recf.Width -= crGCtl.Image.Width
                Case Windows.Forms.TextImageRelation.TextAboveImage
                    recf.Height -= crGCtl.Image.Height
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Paints only the background and the text, without image, watermark or border.
    ''' </summary>
    Public Overrides Sub OnPaintBackground(ByVal sender As Control, ByVal e As PaintEventArgs)
        Try

            ' assign base class global variables
            ValidateBaseControl(sender)
            ' check if a theme is changed while controls are shown
            Me.SetCrColorTheme()
            Me.ValidateTheme()
            DrawBackground(sender, e)

            DrawText(sender, e)


        Catch ex As Exception
            Throw

        End Try
        Return
    End Sub

    ''' <summary>
    ''' Layers are painted back to front, so the border drawn last sits over the gradient, image,
    ''' text and watermark.
    ''' </summary>
    Public Overrides Sub OnPaint(ByVal sender As Control, ByVal e As PaintEventArgs)

        Try
            ' assign base class global variables
            ValidateBaseControl(sender)
            ' check if a theme is changed while controls are shown
            Me.SetCrColorTheme()
            Me.ValidateTheme()
            ' DrawBackground must run before DrawText because it sets the RoundSize that DrawText
            ' uses for the inset and the minimum size.
            DrawBackground(sender, e)
            DrawImage(sender, e)
            DrawText(sender, e)
            DrawWaterMark(sender, e)
            DrawBorder(sender, e)

        Catch ex As Exception
            Throw

        End Try
        Return
    End Sub

    Private Sub ValidateTheme()

    End Sub

End Class
End Namespace
