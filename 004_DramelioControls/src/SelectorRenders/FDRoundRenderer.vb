' Paints a selector control as a rounded, gradient-filled box with an aligned image, caption text
' and an optional watermark, reading its settings from state held by the base renderer (crGCtl,
' parms, currentControl, Mstatus). OnPaint runs the steps in a fixed order: background, image,
' check-box image, text, watermark, then HideBorders. DrawBackground keeps the brush it filled
' with in lastBrush, and HideBorders paints with that same brush at the end of the pass to cover
' part of the right edge. DrawText rotates the Graphics for vertical orientation and restores it
' before the watermark is drawn. Text goes through either GDI+ DrawString or TextRenderer, chosen
' by UseCompatibletextRendering.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace SelectorRenders
Public Class FDRoundRenderer
    Inherits selBaseRender


    ''' <summary>
    ''' Untyped field starting at 10; DrawBackground sets it to 5 whenever the theme has back
    ''' colours, and HideBorders uses it as the distance from the right edge where a checked
    ''' selector's cover strip starts.
    ''' </summary>
    Dim RoundSize = 10

    Public Overrides Function ToString() As String
        ' Returns a fixed display name, not the type name.
        Return "FDRoundedRenderer"
    End Function

    ''' <summary>
    ''' Splits the clip rectangle into equal horizontal bands stacked from the top, one per theme
    ''' back colour plus one. The array is declared with upper bound TotalRecs, so it has
    ''' TotalRecs+1 slots and the loop fills indices 0 to TotalRecs-1, leaving the last one as an
    ''' empty RectangleF. Example: 3 colours and clip height 100 give 4 bands of 25 at tops 0, 25,
    ''' 50 and 75.
    ''' </summary>
    Private Function GetRectangles(ByVal e As PaintEventArgs) As RectangleF()
        Dim i As Integer
        Dim TotalRecs As Integer = crGCtl.Parameters.CrTheme.BackColors.Length
        TotalRecs += 1
        Dim recs(TotalRecs) As RectangleF
        Dim Rec As RectangleF
        Rec = New RectangleF(0, 0, e.ClipRectangle.Width, CType(e.ClipRectangle.Height / TotalRecs, Single))
        Dim lastHeight As Integer = 0
        For i = 0 To TotalRecs - 1
            Rec.Location = New Point(0, lastHeight)
            recs.SetValue(Rec, i)
            ' lastHeight is an Integer, so fractional band heights truncate: a height of 100 split
            ' 3 ways (33.33) gives tops 0, 33 and 66.
            lastHeight = CType(lastHeight + Rec.Height, Integer)
        Next
        Return recs
    End Function

    ''' <summary>
    ''' Takes one of three paths: with no back colours it fills with the control's BackColor; with
    ''' one colour it fills the whole client area with a solid brush; otherwise it paints the parent
    ''' colour, strokes a rounded border and fills a rounded gradient inside it. The two brush-based
    ''' paths leave their brush in lastBrush for HideBorders.
    ''' </summary>
    Public Overrides Sub DrawBackground(ByVal sender As Control, ByVal e As PaintEventArgs)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim Ctl = Me.currentControl
        Dim Rec = Ctl.ClientRectangle
        ' Returns before any brush exists; a LinearGradientBrush cannot be built from a zero-size
        ' rectangle.
        If Rec.Width = 0 Or Rec.Height = 0 Then Return
        ' The border path starts at (1,1) with this size and the fill path at (2,2) is 2 smaller,
        ' so the fill sits inside the stroke. Example: a 100x30 client gives a border from 1 to 99
        ' across and a fill from 2 to 98.
        Dim recWidth = Rec.Width - 2
        Dim recHeight = Rec.Height - 2


        Dim cols = crGCtl.Parameters.CrTheme.BackColors
        If cols Is Nothing Then
            ' lastBrush is left as it was on this path, so HideBorders still uses whatever an
            ' earlier paint stored.
            Using backBrush As New SolidBrush(Ctl.BackColor)
                e.Graphics.FillRectangle(backBrush, Rec)
            End Using
            Return
        End If
        RoundSize = 5
        Try
            ' The gradient rectangle is 2 pixels larger than the client area in each direction;
            ' its direction comes from parms.GradiantType.
            Dim rct = New Rectangle(Rec.X, Rec.Y, Rec.Width + 2, Rec.Height + 2)
            ' Both end colours are white; the real colours come from InterpolationColors set
            ' below.
            Dim txtBrush = New LinearGradientBrush(rct, Color.White, Color.White, parms.GradiantType)
            ' A single colour discards the gradient brush and fills the full client rectangle with
            ' a solid brush, with no rounded border; the previous lastBrush is disposed before it
            ' is replaced.
            If cols.Length = 1 Then
                txtBrush.Dispose()
                If lastBrush IsNot Nothing Then lastBrush.Dispose()
                lastBrush = New SolidBrush(cols(0))
                e.Graphics.FillRectangle(lastBrush, Rec)
                Return
            End If
            ' InterpolationColors requires Colors and Positions of equal length, with positions
            ' running from 0 to 1, so the theme's positions array must match BackColors or the
            ' assignment throws.
            Dim txtCB = New ColorBlend() ' set the colorblend 
            txtCB.Colors = cols
            ' Fill with a background color here
            Using parentBrush As New SolidBrush(GetParentColor())
                ' Painting the parent colour first makes the corners outside the rounded path
                ' blend with the parent.
                e.Graphics.FillRectangle(parentBrush, Rec)
            End Using
            ' An empty colour array reaches this point and skips it, leaving the plain
            ' white-to-white gradient.
            If cols.Length > 1 Then
                txtCB.Positions = crGCtl.Parameters.CrTheme.positions
                txtBrush.InterpolationColors = txtCB
            End If
            ' Fill with a gradient here

            Dim r As GraphicsPath = RoundedRectangle.Create(1, 1, recWidth, recHeight, 3)
            ' Fill path inset one pixel inside the border path on every side.
            Dim completeRec = RoundedRectangle.Create(2, 2, recWidth - 2, recHeight - 2, 3)
            ' The border is stroked before the fill; since the fill path lies inside it, the
            ' stroke stays visible.
            Using borderPen As New Pen(crGCtl.Parameters.CrTheme.BorderColor)
                e.Graphics.DrawPath(borderPen, r)
            End Using
            e.Graphics.FillPath(txtBrush, completeRec)
            r.Dispose()
            completeRec.Dispose()
            ' The gradient brush is not disposed here because HideBorders paints with it later in
            ' the same OnPaint; it is disposed when the next paint replaces it.
            If lastBrush IsNot Nothing Then lastBrush.Dispose()
            lastBrush = txtBrush
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Draws straight solid edges with ControlPaint.DrawBorder, only on the sides the theme enables
    ''' and only when BorderWidth is positive.
    ''' </summary>
    Public Overrides Sub DrawBorder(ByVal sender As Control, ByVal e As PaintEventArgs)
        If parms.BorderWidth > 0 Then
            Dim bdrClr As Color = parms.CrTheme.BorderColor
            ' A transparent or empty border colour falls back to white.
            If bdrClr = Color.Transparent Or bdrClr = Color.Empty Then bdrClr = Color.White
            Dim r1 As New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)

            ' A Single set to Nothing is 0, so disabled sides get width 0 and are not drawn.
            ' Example: BorderWidth 2 with only top and bottom enabled passes left 0, top 2, right
            ' 0, bottom 2.
            Dim topWi As Single = Nothing
            Dim BottomWi As Single = Nothing
            Dim LeftWi As Single = Nothing
            Dim RightWi As Single = Nothing
            If parms.CrTheme.DrawTopBorder Then topWi = parms.BorderWidth
            If parms.CrTheme.DrawBottomBorder Then BottomWi = parms.BorderWidth
            If parms.CrTheme.DrawLeftBorder Then LeftWi = parms.BorderWidth
            If parms.CrTheme.DrawRightBorder Then RightWi = parms.BorderWidth
            ' Arguments go in left, top, right, bottom order, each with its own colour, width and
            ' style.
            ControlPaint.DrawBorder(e.Graphics, r1, bdrClr, CType(LeftWi, Integer), ButtonBorderStyle.Solid, bdrClr, CType(topWi, Integer), ButtonBorderStyle.Solid, bdrClr, CType(RightWi, Integer), ButtonBorderStyle.Solid, bdrClr, CType(BottomWi, Integer), ButtonBorderStyle.Solid)

        End If
    End Sub

    ''' <summary>
    ''' Computes a Y from the vertical alignment and an X from the horizontal one, moves a centred
    ''' image away from the text, clamps it into the client area, shifts it on mouse down and draws
    ''' it greyed when the control is disabled.
    ''' </summary>
    Public Overrides Sub DrawImage(ByVal sender As Control, ByVal e As PaintEventArgs)
        If crGCtl.Image Is Nothing Then
            Return
        End If
        Dim imgX, imgY As Single
        Dim colMatrix As ColorMatrix
        Dim ImagAttribs As ImageAttributes
        Dim rectg = currentControl.ClientRectangle


        'Get the imgY
        If anyTop() Then
            ' Top alignment places the image just below the top padding and the border width.
            imgY = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth

        ElseIf anyMiddle() Then
            ' Centred vertically, then moved up by the measured text height when the image is
            ' above the text, or down when the text is above. Example: client height 60 and image
            ' 16 give 22; 14-pixel text with ImageAboveText moves it to 8.
            imgY = CType((rectg.Height / 2) - (crGCtl.Image.Height / 2), Single)

            If crGCtl.TextImageRelation = TextImageRelation.ImageAboveText Then
                imgY -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rectg.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            ElseIf crGCtl.TextImageRelation = TextImageRelation.TextAboveImage Then
                imgY += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rectg.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            End If

        ElseIf anyBottom() Then
            ' Bottom alignment keeps the image clear of the bottom padding and border.
            imgY = CType(currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom + crGCtl.Parameters.BorderWidth), Single)
        End If

        'Get the ImgX
        If anyLeft() Then
            imgX = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
        ElseIf anyCenter() Then
            ' The shift by text width applies only in horizontal orientation; vertical layouts
            ' stay centred.
            imgX = CType((currentControl.Size.Width / 2) - (crGCtl.Image.Width / 2), Single)
            If parms.Orientation = Orientation.Horizontal Then
                If crGCtl.TextImageRelation = TextImageRelation.ImageBeforeText Then
                    imgX -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rectg.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                ElseIf crGCtl.TextImageRelation = TextImageRelation.TextBeforeImage Then
                    imgX += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rectg.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                End If
            End If
        ElseIf anyRight() Then
            imgX = CType(currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right + crGCtl.Parameters.BorderWidth), Single)
        End If
        'if the imgY or the imgX less or greater than the viewing area adjust the img
        If imgX < 0 Then imgX = 0
        ' Clamping keeps the image inside the client area. Example: client width 50 and image
        ' width 32 cap X at 18, and a computed -5 becomes 0. It happens before the mouse-down
        ' shift, so a pressed image can reach 2 pixels past the clamp.
        If imgX > rectg.Width - crGCtl.Image.Width Then imgX = CType(rectg.Width - crGCtl.Image.Width, Single)
        If imgY < 0 Then imgY = 0
        If imgY > rectg.Height - crGCtl.Image.Height Then imgY = CType(rectg.Height - crGCtl.Image.Height, Single)

        ImagAttribs = New ImageAttributes()
        colMatrix = New ColorMatrix()

        ' This shift depends only on the mouse state; DrawText also checks UseMouseDownEffect.
        If Me.Mstatus = MouseStatusType.Down Then
            imgX = imgX + 2.0F
            imgY = imgY + 2.0F
        End If

        If currentControl.Enabled Then
            e.Graphics.DrawImage(crGCtl.Image, imgX, imgY, crGCtl.Image.Width, crGCtl.Image.Height)

        Else
            ' The disabled draw takes integer coordinates, so fractional positions truncate.
            ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, CType(imgX, Integer), CType(imgY, Integer), Color.Gray)
        End If
        ImagAttribs.Dispose()
    End Sub

    Public Overrides Sub DrawWaterMark(ByVal sender As Control, ByVal e As PaintEventArgs)

        If crGCtl.WaterMarkText Is Nothing Or crGCtl.WaterMarkText = "" Then Return
        Dim font As Font
        Dim g As Graphics = e.Graphics
        ' Watermark bounds come from ActualRec in the base renderer, not from the client
        ' rectangle.
        Dim textBounds As Rectangle = ActualRec
        Dim ForeColor As Color = crGCtl.Parameters.WaterMarkTheme.ForeColor
        Dim ShColor As Color
        ' With a shadow colour set, its alpha is ShadowOpacity; otherwise the default shadow
        ' colour gets alpha 0 and the shadow is fully transparent.
        If crGCtl.Parameters.WaterMarkTheme.ShadowForeColor <> Color.Empty Then
            ShColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor)
        Else
            ShColor = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
        End If
        If ForeColor = Color.Empty Then
            ' FontOpacity always replaces the alpha of the watermark colour, whether the colour
            ' comes from the theme or the default.
            ForeColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
        Else
            ForeColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
        End If

        Dim offset As Single
        font = crGCtl.Parameters.WaterMarkTheme.Font
        If font Is Nothing Then
            font = currentControl.Font
        End If
        ' The shadow offset grows with font size: a size of 8.5 gives 1 and a size of 17 gives 2.
        offset = CType(font.Size / 8.5, Single)


        Dim stringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
        If (crGCtl.Parameters.UseCompatibletextRendering) Then
            Dim textrectangleF As System.Drawing.RectangleF
            Dim sb As SolidBrush = New SolidBrush(ForeColor)
            If (crGCtl.Parameters.WaterMarkTheme.TextAlign And 546) = 0 Then
                ' adjust the left of the drawing area to accommodate for the overhang on the left Note that
                ' this depends on the ratio of the width of the DrawString clip rectangle and the width of the text.
                ' especially for one-letter strings centered in a clip rectangle
                textBounds.X -= 1
            End If

            ' adjust width to enlarge the clip rectangle.

            textBounds.Width += 1
            ' The shadow rectangle is shifted right and down by the offset and also grown by it;
            ' the shadow is drawn first so the text covers it.
            textrectangleF = New RectangleF(textBounds.X + offset, textBounds.Y + offset, textBounds.Width + offset, textBounds.Height + offset)
            Using shadowBrush As New SolidBrush(ShColor)
                g.DrawString(crGCtl.WaterMarkText, font, shadowBrush, textrectangleF, stringFormat)
            End Using
            g.DrawString(crGCtl.WaterMarkText, font, sb, textBounds, stringFormat)
            sb.Dispose()
        Else
            Dim textFormatFlags As TextFormatFlags = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
            ' The disabled paths draw the theme's raw ForeColor, without the opacity applied and
            ' without a shadow.
            If Not currentControl.Enabled Then
                If Application.RenderWithVisualStyles Then
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, font, textBounds, crGCtl.Parameters.WaterMarkTheme.ForeColor, textFormatFlags)
                Else
                    ' The two offsets cancel, so this branch draws at the same position as the
                    ' visual-styles branch.
                    textBounds.Offset(1, 1)
                    textBounds.Offset(-1, -1)
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, font, textBounds, crGCtl.Parameters.WaterMarkTheme.ForeColor, textFormatFlags)
                End If
            Else
                ' When enabled, the shadow goes through GDI+ DrawString while the text goes
                ' through TextRenderer.
                Dim rfs As RectangleF = New RectangleF(textBounds.X + offset, textBounds.Y + offset, textBounds.Width + offset, textBounds.Height + offset)
                Using shadowBrush As New SolidBrush(ShColor)
                    g.DrawString(crGCtl.WaterMarkText, font, shadowBrush, rfs, stringFormat)
                End Using
                TextRenderer.DrawText(g, crGCtl.WaterMarkText, font, textBounds, ForeColor, textFormatFlags)
            End If
        End If
        ' The StringFormat created above is disposed here; TextRenderer needs only the flags.
        stringFormat.Dispose()


    End Sub


    ''' <summary>
    ''' Insets the client rectangle by BufferX plus twice the border width on every side, shifts it
    ''' 2 pixels right when mouse-down feedback is on and the button is pressed, then either rotates
    ''' the Graphics for vertical text or trims the rectangle for the image before drawing.
    ''' </summary>
    Public Overrides Sub DrawText(ByVal sender As Control, ByVal e As PaintEventArgs)
        Dim txtColor As Color = crGCtl.Parameters.CrTheme.ForeColor
        Dim fnt As Font = currentControl.Font
        Dim TxtDraw As String = currentControl.Text
        Dim mxplust As Single = 0.0F
        If parms.UseMouseDownEffect Then
            If Me.Mstatus = MouseStatusType.Down Then
                mxplust = 2.0F
            End If

        End If
        Dim rectg = currentControl.ClientRectangle

        Dim XMod As Single = Me.BufferX
        XMod += (parms.BorderWidth * 2)
        Dim YMod As Single
        ' Example: BufferX 3 and BorderWidth 1 give XMod 5; a 100x30 client becomes x 5, y 5, 90
        ' wide and 20 high, and a press moves x to 7. YMod stays 0, so the top inset equals XMod.
        Dim actHeight As Single = rectg.Height - XMod * 2
        rectg = New Rectangle(CType(rectg.X + XMod + mxplust, Integer), CType(YMod + XMod, Integer), CType(rectg.Width - XMod * 2, Integer), CType(actHeight, Integer))
        ' The rotation set here is undone once the text is drawn, so DrawWaterMark and HideBorders,
        ' which run after DrawText in OnPaint, draw in the unrotated space.
        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
        ' Moving the origin to the bottom-left corner and rotating 270 degrees makes the X axis
        ' point up, so text runs from bottom to top along the control's height.
        If crGCtl.Parameters.Orientation = Orientation.Vertical Then
            'Swap
            Dim cry As Integer = 0
            Dim crx As Integer = currentControl.Height
            ''The origin of text is the left point of baseline, the coordinate will grow to right vertically after rotating 90 degrees
            ''Draw text on the specify position coordinate
            e.Graphics.TranslateTransform(cry, crx)
            ''Rotate the drawing plane 90 degrees
            e.Graphics.RotateTransform(270)
            ' Width and height trade places so that, in rotated space, the rectangle spans the
            ' control's height.
            Dim tmpInt As Single = rectg.Height
            Dim tmpIntO As Integer = rectg.Width
            rectg.Height = tmpIntO
            rectg.Width = CType(tmpInt, Integer)
            ' now swap x and y
            tmpInt = rectg.X
            tmpIntO = rectg.Y
        Else
            'Normal
            ParseTextRec(e, rectg)

        End If
        ' Both helpers take the adjusted rectangle and the current font and colour, and differ in
        ' which text API they use.
        If crGCtl.Parameters.UseCompatibletextRendering Then
            DrawTextCompatiblity(TxtDraw, fnt, txtColor, rectg, currentControl, e, Me.ColorData, crGCtl.Parameters.UseMnemonic, 0)
        Else
            DrawTextNotCompatiblity(TxtDraw, fnt, txtColor, rectg, currentControl, e, Me.ColorData, crGCtl.Parameters.UseMnemonic, 0)
        End If
        ' Restoring the saved state undoes the rotation even when it was not applied, so later
        ' steps always draw unrotated.
        e.Graphics.Restore(state)
    End Sub


    ''' <summary>
    ''' For a disabled control it draws buttonShadow text, embossed with a highlight copy one pixel
    ''' down-right when visual styles are off; when enabled it draws the shadow and then the text in
    ''' colour c. The main text uses Ctl.Font while fnt goes only to the shadow; DrawText passes the
    ''' control's own font, so both match there.
    ''' </summary>
    Friend Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics
        Dim textFormatFlags As TextFormatFlags
        textFormatFlags = Painter.CreateTextFormatFlags(Ctl, crGCtl.TextAlign, False, UseMnemonic)

        If Not Ctl.Enabled Then
            If Application.RenderWithVisualStyles Then
                ' NOTE : We have to draw with the ForeColor for consistency with Office10 menu, which is drawn with
                ' the GrayText in the Office Palette. The disabled colors in the Win2k Palette are very very dark.
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, textFormatFlags)
            Else
                textBounds.Offset(1, 1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.highlight, textFormatFlags)
                textBounds.Offset(-1, -1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, textFormatFlags)
            End If
        Else


            Dim sf As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)

            ' The Finally block disposes the StringFormat even if drawing throws.
            Try
                DrawShadowTextNoCompatibale(e, drawTxt, textBounds, crGCtl.Parameters.UseCompatibletextRendering, fnt, c, textFormatFlags)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, c, textFormatFlags)
            Finally
                If (sf IsNot Nothing) Then
                    sf.Dispose()
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Draws with GDI+ DrawString using the theme's shared StringFormat, which this method uses but
    ''' never disposes.
    ''' </summary>
    Friend Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics

        Dim sf As StringFormat = crGCtl.Parameters.CrTheme.stFormat
        If (crGCtl.TextAlign And 546) = 0 Then
            ' (bitwise FALSE test) i.e. not aligned to really left
            ' i.e. not TopLeft, MiddleLeft or BottomLeft
            ' adjust the left of the drawing area to accommodate for the overhang on the left Note that
            ' this depends in the ratio of the width of the DRawString clip rectangle and the width of the text.
            ' especially for one-letter strings centered in a clip rectangle
            textBounds.X -= 1
            ' The same non-matching alignment case also moves the rectangle down one pixel.
            textBounds.Y += 1
        End If
        Dim brush As Brush
        ' Disabled text is embossed: one brush draws highlight at +1,+1, is recoloured to
        ' buttonShadow and draws again at the original spot.
        If Not Ctl.Enabled Then
            textBounds.Offset(1, 1)
            Dim sb As New SolidBrush(colors.highlight)
            Try
                ' paint the shadow.
                g.DrawString(drawTxt, Ctl.Font, sb, textBounds, sf)
                textBounds.Offset(-1, -1)
                sb.Color = colors.buttonShadow
                g.DrawString(drawTxt, Ctl.Font, sb, textBounds, sf)
            Finally
                If Not (sb Is Nothing) Then
                    sb.Dispose()
                End If
            End Try
        Else
            Dim textToDraw As String = drawTxt
            Dim Rf As New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
            ' System colours use cached SystemBrushes, which must not be disposed, hence the
            ' matching IsSystemColor check before Dispose.
            If c.IsSystemColor Then
                brush = SystemBrushes.FromSystemColor(c)
            Else
                brush = New SolidBrush(c)
            End If

            ' The shadow is drawn first so the main text covers it.
            DrawShadowText(e, drawTxt, Rf, True, fnt, c, sf)
            g.DrawString(textToDraw, Ctl.Font, brush, Rf, sf)
            If Not c.IsSystemColor Then
                brush.Dispose()
            End If

        End If


    End Sub

    ''' <summary>
    ''' Trims the text rectangle to make room for the image according to TextImageRelation, using an
    ''' image size capped at the control's size, then moves the left edge by LastLft. Top-left or
    ''' top-right image alignment returns at once, skipping the LastLft shift too. Example: a
    ''' 16-wide image before the text turns x 5, width 90 into x 21, width 74, and LastLft 4 then
    ''' gives x 25, width 70.
    ''' </summary>
    Private Sub ParseTextRecVertical(ByVal e As PaintEventArgs, ByRef recf As Rectangle)
        If Not crGCtl.Image Is Nothing Then
            Dim imgA = crGCtl.ImageAlign
            If imgA = Drawing.ContentAlignment.TopLeft Or imgA = Drawing.ContentAlignment.TopRight Then
                Return
            Else
                Select Case crGCtl.TextImageRelation
                    Case TextImageRelation.ImageAboveText
                        recf.Y += CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                        recf.Height -= CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                    Case TextImageRelation.ImageBeforeText
                        recf.X += CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))
                        recf.Width -= CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))

                    Case TextImageRelation.TextAboveImage
                        recf.Height -= CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                    Case TextImageRelation.TextBeforeImage
                        recf.Width -= CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))
                End Select

            End If

        End If
        ' LastLft comes from the base renderer and shrinks the width by the same amount, keeping
        ' the right edge in place.
        recf.X += LastLft
        recf.Width -= LastLft
    End Sub

    ''' <summary>
    ''' Same trimming as ParseTextRecVertical; DrawText calls this one for horizontal orientation
    ''' only.
    ''' </summary>
    Private Sub ParseTextRec(ByVal e As PaintEventArgs, ByRef recf As Rectangle)
        If Not crGCtl.Image Is Nothing Then
            Dim imgA = crGCtl.ImageAlign
            If imgA = Drawing.ContentAlignment.TopLeft Or imgA = Drawing.ContentAlignment.TopRight Then
                Return
            Else
                Select Case crGCtl.TextImageRelation
                    Case TextImageRelation.ImageAboveText
                        ' The cap keeps an image taller than the control from pushing the text
                        ' off. Example: control height 40 and image height 48 move Y down 40 and
                        ' reduce Height by 40.
                        recf.Y += CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                        recf.Height -= CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                    Case TextImageRelation.ImageBeforeText
                        recf.X += CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))
                        recf.Width -= CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))

                    ' With the text above or before the image, only the size shrinks; the text
                    ' keeps its starting edge.
                    Case TextImageRelation.TextAboveImage
                        recf.Height -= CInt(IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height))
                    Case TextImageRelation.TextBeforeImage
                        recf.Width -= CInt(IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width))
                End Select

            End If

        End If
        recf.X += LastLft
        recf.Width -= LastLft
    End Sub

#Region " Main Overrides "

    ''' <summary>
    ''' Only validates the sender; the background itself is painted in OnPaint by DrawBackground.
    ''' </summary>
    Public Overrides Sub OnPaintBackground(ByVal sender As Control, ByVal e As PaintEventArgs)
        Try
            Me.ValidateBaseControl(sender)



        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: DrawBackground stores the brush HideBorders paints with at the end, and
    ''' DrawText restores its transform before the watermark is drawn.
    ''' </summary>
    Public Overrides Sub OnPaint(ByVal sender As Control, ByVal e As PaintEventArgs)
        Try
            Me.ValidateBaseControl(sender)
            Me.SetCrColorTheme()
            Me.ValidateTheme()
            Me.DrawBackground(sender, e)
            Me.DrawImage(sender, e)
            Me.DrawCheckBoxImage(e, Mstatus)
            Me.DrawText(sender, e)
            Me.DrawWaterMark(sender, e)
            Me.HideBorders(e)
        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace.
            Throw
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' When the right border is switched off, paints a strip at the right edge with the background
    ''' brush to cover the stroke DrawBackground drew there. A checked selector's strip starts
    ''' RoundSize from the edge and also covers the rounded corner; an unchecked one starts twice
    ''' the border width in. Example: width 120 and BorderWidth 1 give a strip at x 115 (checked) or
    ''' 118, starting at y -1, 5 wide and full height.
    ''' </summary>
    Private Sub HideBorders(ByVal e As PaintEventArgs)
        If Me.IsChecked Then
            If parms.CrTheme.DrawRightBorder = False Then
                Dim r As New Rectangle(CType(currentControl.Width - RoundSize, Integer), CType(-parms.BorderWidth, Integer), CType(parms.BorderWidth * 5, Integer), currentControl.Height)
                If lastBrush IsNot Nothing Then
                    e.Graphics.FillRectangle(lastBrush, r)
                End If
            End If

        Else
            If parms.CrTheme.DrawRightBorder = False Then
                Dim r2 As New Rectangle(CType(currentControl.Width - (parms.BorderWidth * 2), Integer), CType(-parms.BorderWidth, Integer), CType(parms.BorderWidth * 5, Integer), currentControl.Height)
                If lastBrush IsNot Nothing Then
                    e.Graphics.FillRectangle(lastBrush, r2)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Owned by this renderer: a SolidBrush or a LinearGradientBrush from the last DrawBackground,
    ''' disposed when replaced, and Nothing until a colour theme has been painted, in which case
    ''' HideBorders draws nothing.
    ''' </summary>
    Dim lastBrush As System.Drawing.Brush
    Private Sub ValidateTheme()

    End Sub

End Class
End Namespace
