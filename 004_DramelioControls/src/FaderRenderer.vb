' Paints a custom control in layers: a gradient background with an optional border, an image
' placed by alignment, the control's text, and a watermark with a drop shadow. OnPaint drives the
' sequence, setting up the inherited shared state (currentControl, crGCtl, parms, the colour
' theme) before calling the draw methods in back-to-front order. Each text method has two paths:
' GDI+ DrawString when UseCompatibletextRendering is set, and TextRenderer otherwise. DrawText can
' mask the text with PasswordChar, trims its bounds around the image through ParseTextRec, and
' rotates the drawing for vertical orientation.
Imports System.Drawing.Drawing2D

Public Class FaderRenderer
    Inherits BaseRender
    Public Sub New()
        RoundSize = 10
    End Sub

    ''' <summary>
    ''' Declared without an As clause, so it holds an Object. The constructor sets it to 10, and
    ''' DrawBackground sets it to 5 on every paint.
    ''' </summary>
    Private RoundSize

#Region "Helper functions "
    ''' <summary>
    ''' Returns a fixed name for the renderer instead of the default type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "FaderRender"
    End Function

#End Region

#Region "Get Rectangles"
    ''' <summary>
    ''' Splits the paint clip rectangle into equal full-width bands stacked from the top, one more
    ''' band than there are theme back colours. With 3 colours and a clip height of 120, cnt is 4
    ''' and the bands start at Y 0, 30, 60 and 90. The array is declared 0 To cnt, so it has cnt + 1
    ''' slots, and the last slot keeps an empty RectangleF.
    ''' </summary>
    Private Function GetRectangles(ByVal e As System.Windows.Forms.PaintEventArgs) As RectangleF()
        Dim cnt As Integer = crGCtl.Parameters.CrTheme.BackColors.Length
        cnt += 1

        Dim rec As RectangleF
        Dim orgRec(0 To cnt) As Drawing.RectangleF

        Dim heightRec As Integer
        rec = New RectangleF(0, 0, e.ClipRectangle.Width, (e.ClipRectangle.Height) / cnt)

        Dim location As Point
        For index = 0 To cnt - 1

            location = New Point(0, heightRec)
            rec.Location = location
            orgRec.SetValue(rec, index)
            ' heightRec is an Integer, so the running top edge is rounded to whole pixels. With a
            ' height of 100 and 3 bands, each band is 33.33 high but starts at 0, 33 and 66.
            heightRec = heightRec + rec.Height

        Next
 
        Return orgRec

    End Function

#End Region

#Region "Draw Background"
    ''' <summary>
    ''' Returns without painting if the client area has zero width or height, or if the theme's
    ''' BackColors is Nothing. An empty colour array is replaced by the control's BackColor. A
    ''' single colour never reaches the gradient branch, so only the parent colour is filled.
    ''' </summary>
    Public Overrides Sub DrawBackground(sender As Control, e As PaintEventArgs)
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim TMPrec As Rectangle = currentControl.ClientRectangle
        If TMPrec.Width = 0 Or TMPrec.Height = 0 Then Return
        Dim backColors As Color()
        backColors = crGCtl.Parameters.CrTheme.BackColors
        If backColors Is Nothing Then
            Return
        End If


        If backColors.Length = 0 Then
            Dim TmpColors As Color() = {currentControl.BackColor}
            backColors = TmpColors

        End If

        Dim borderColor As Color
        Dim bordestyle As ButtonBorderStyle

        Dim borderWidth As Single
        Dim theme As ColorTheme

        RoundSize = 5
        Try
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' The brush rectangle is two pixels wider and taller than the area it fills. The
            ' gradient's end colour therefore lies just outside the painted area. Because of the
            ' zero-size check above, the brush is never built on an empty rectangle.
            Dim rec As New Rectangle(TMPrec.X, TMPrec.Y, TMPrec.Width + 2, TMPrec.Height + 2)
            Using brush As New LinearGradientBrush(rec, Color.White, Color.White, parms.GradiantType)

            If backColors.Length > 1 Then
                Dim blend As New ColorBlend
                blend.Colors = backColors
                Using parentBrush As New SolidBrush(GetParentColor)
                    ' The parent colour is filled first, so any transparency in the theme colours
                    ' shows the parent behind the gradient rather than stale pixels.
                    e.Graphics.FillRectangle(parentBrush, TMPrec)
                End Using
                ' GDI+ requires the theme positions to match the colour count, start at 0 and end
                ' at 1; otherwise setting InterpolationColors throws, and the exception is
                ' rethrown to the caller.
                blend.Positions = crGCtl.Parameters.CrTheme.positions
                brush.InterpolationColors = blend

                theme = crGCtl.Parameters.CrTheme
                borderColor = theme.BorderColor
                borderWidth = crGCtl.Parameters.BorderWidth
                bordestyle = theme.BorderStyle
                e.Graphics.FillRectangle(brush, TMPrec)
 
                ' Each side gets BorderWidth only when its theme flag is on, and a width of 0
                ' otherwise. The border is drawn only in the gradient branch, using the theme's
                ' border style.
                ControlPaint.DrawBorder(e.Graphics, TMPrec, borderColor, IIf(theme.DrawLeftBorder, borderWidth, 0), bordestyle, borderColor, IIf(theme.DrawTopBorder, borderWidth, 0), bordestyle, _
                                        borderColor, IIf(theme.DrawRightBorder, borderWidth, 0), bordestyle, _
                                        borderColor, IIf(theme.DrawBottomBorder, borderWidth, 0), bordestyle)

            Else
                Using parentBrush As New Drawing.SolidBrush(GetParentColor)
                    e.Graphics.FillRectangle(parentBrush, TMPrec)
                End Using
            End If
            End Using

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region "Draw Border"
    ''' <summary>
    ''' Draws a solid border inside the full control size, sizing each side the same way as
    ''' DrawBackground. A Transparent or Empty theme border colour is drawn as white. Nothing is
    ''' drawn when BorderWidth is 0 or less.
    ''' </summary>
    Public Overrides Sub DrawBorder(ByVal sender As Control, ByVal e As PaintEventArgs)

        If parms.BorderWidth > 0 Then
            Dim borderColor = parms.CrTheme.BorderColor
            If borderColor = Color.Transparent Or borderColor = Color.Empty Then borderColor = Color.White
            Dim mrec As New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)

            Dim top, right, left, bottom As Single
            If parms.CrTheme.DrawTopBorder Then top = parms.BorderWidth
            If parms.CrTheme.DrawBottomBorder Then bottom = parms.BorderWidth
            If parms.CrTheme.DrawLeftBorder Then left = parms.BorderWidth
            If parms.CrTheme.DrawRightBorder Then right = parms.BorderWidth
            ControlPaint.DrawBorder(e.Graphics, mrec, borderColor, left, ButtonBorderStyle.Solid, borderColor, top, ButtonBorderStyle.Solid, borderColor, right, ButtonBorderStyle.Solid, borderColor, bottom, ButtonBorderStyle.Solid)
        End If

    End Sub

#End Region

#Region "Draw Image"
    ''' <summary>
    ''' Draws nothing when there is no image or the orientation is vertical. Otherwise it picks a
    ''' vertical position, then a horizontal one, from the alignment helpers, clamps the image into
    ''' the client rectangle, and draws it.
    ''' </summary>
    Public Overrides Sub DrawImage(ByVal sender As Control, ByVal e As PaintEventArgs)
        If crGCtl.Image Is Nothing Then Return

        If crGCtl.Parameters.Orientation = Orientation.Vertical Then Return

        Dim rec As Rectangle = currentControl.ClientRectangle

        Dim x, y As Single


        If anyTop() Then
            y = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth
        ElseIf anyMiddle() Then
            ' For a middle alignment the image is centred and then moved by the measured text
            ' height, so it sits above or below the text. With a height of 40, an image of 16 and
            ' text 15 high, ImageAboveText gives y = 12 - 15 = -3, which the clamp below raises to
            ' 0.
            y = (rec.Height / 2) - (crGCtl.Image.Height / 2)
            If crGCtl.TextImageRelation = TextImageRelation.ImageAboveText Then
                y -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            ElseIf crGCtl.TextImageRelation = TextImageRelation.TextAboveImage Then
                y += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            End If
        ElseIf anyBottom() Then
            y = currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom + crGCtl.Parameters.BorderWidth)
        End If

        If anyLeft() Then
            x = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
        ElseIf anyCenter() Then
            x = (currentControl.Size.Width / 2) - (crGCtl.Image.Width / 2)

            If parms.Orientation = Orientation.Horizontal Then
                If crGCtl.TextImageRelation = TextImageRelation.ImageBeforeText Then
                    ' The horizontal centre is likewise shifted by the measured text width, to the
                    ' left for ImageBeforeText and to the right for TextBeforeImage.
                    x -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                ElseIf crGCtl.TextImageRelation = TextImageRelation.TextBeforeImage Then
                    x += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                End If
            Else
            End If
        ElseIf anyRight() Then
            x = currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right + crGCtl.Parameters.BorderWidth)
        End If



        ' The lower clamp runs first, so an image larger than the client area ends with a negative
        ' coordinate. For example, a width of 10 and an image 16 wide gives x = -6.
        If x < 0 Then x = 0
        If x > rec.Width - crGCtl.Image.Width Then x = rec.Width - crGCtl.Image.Width
        If y < 0 Then y = 0
        If y > rec.Height - crGCtl.Image.Height Then y = rec.Height - crGCtl.Image.Height

        If Painter.IsClrExist(crGCtl.Parameters.ImageBackColor) Then
            Using imageBackBrush As New SolidBrush(crGCtl.Parameters.ImageBackColor)
                ' The backing box starts one pixel up and left and is four pixels larger than the
                ' image. It is drawn before the pressed offset, so it stays still while the image
                ' moves.
                e.Graphics.FillRectangle(imageBackBrush, New RectangleF(x - 1, y - 1, crGCtl.Image.Width + 4, crGCtl.Image.Height + 4))
            End Using
        End If

        Using ia As New System.Drawing.Imaging.ImageAttributes()
        Dim _ColorMatrix As New Imaging.ColorMatrix

        ' The pressed offset is applied after clamping, so a pressed image can extend two pixels
        ' past the right or bottom edge.
        If Mstatus = MouseStatusType.Down Then
            x = x + 2
            y = y + 2
        End If


        If currentControl.Enabled Then
            e.Graphics.DrawImage(crGCtl.Image, x, y, crGCtl.Image.Width, crGCtl.Image.Height)
        Else
            ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, x, y, Color.Gray)
        End If
        End Using

    End Sub

#End Region

#Region "DrawWaterMark"
    ''' <summary>
    ''' Does nothing when WaterMarkText is Nothing or empty. The text is laid out in ActualRec, with
    ''' a shadow drawn first and the text drawn over it.
    ''' </summary>
    Public Overrides Sub DrawWaterMark(ByVal sender As Control, ByVal e As PaintEventArgs)
        If crGCtl.WaterMarkText Is Nothing Or crGCtl.WaterMarkText = "" Then Return
        Dim g As Graphics = e.Graphics
        Dim rec As Rectangle = ActualRec


        Dim fcolor As Color = crGCtl.Parameters.WaterMarkTheme.ForeColor
        Dim rcolor As Color
        ' The shadow takes ShadowOpacity as its alpha. Without a shadow colour, the default colour
        ' is used with alpha 0, so the shadow is invisible.
        If crGCtl.Parameters.WaterMarkTheme.ShadowForeColor <> Color.Empty Then
            rcolor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor)
        Else
            rcolor = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
        End If
        ' The text colour always takes FontOpacity as its alpha, applied either to the theme
        ' ForeColor or to the default watermark colour.
        If fcolor = Color.Empty Then
            fcolor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
        Else
            fcolor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
        End If

        Dim fnt = crGCtl.Parameters.WaterMarkTheme.Font
        If fnt Is Nothing Then fnt = currentControl.Font
        ' The shadow offset scales with the font: a 17-point font moves the shadow 2 pixels right
        ' and down.
        Dim ydiff As Single = fnt.Size / 8.5

        Using stringFormat As StringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
        If crGCtl.Parameters.UseCompatibletextRendering Then

            Using fBrush As Brush = New SolidBrush(fcolor)

            ' ContentAlignment values are bit flags, so a result of 0 means a left or right
            ' alignment. Only those are nudged one pixel left; centred text keeps its X.
            If (crGCtl.Parameters.WaterMarkTheme.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.BottomCenter Or ContentAlignment.MiddleCenter)) = 0 Then
                rec.X = rec.X - 1
            End If
            rec.Width = rec.Width + 1
            Dim rf As New RectangleF(rec.X + ydiff, rec.Y + ydiff, rec.Width + ydiff, rec.Height + ydiff)

            Using shadowBrush As New SolidBrush(rcolor)
                g.DrawString(crGCtl.WaterMarkText, fnt, shadowBrush, rf, stringFormat)
            End Using

            g.DrawString(crGCtl.WaterMarkText, fnt, fBrush, rec, stringFormat)
            End Using
        Else

            Dim flags As TextFormatFlags = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
            If Not currentControl.Enabled Then
                If Application.RenderWithVisualStyles Then
                    ' A disabled watermark is drawn with the raw theme ForeColor, without the
                    ' opacity applied above and without a shadow.
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, rec, crGCtl.Parameters.WaterMarkTheme.ForeColor, flags)
                Else
                    rec.Offset(1, 1)

                    rec.Offset(-1, -1)
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, rec, crGCtl.Parameters.WaterMarkTheme.ForeColor, flags)
                End If

            Else
                ' The enabled shadow is drawn with GDI+ DrawString, while the text over it is
                ' drawn with TextRenderer.
                Dim rf As New RectangleF(rec.X + ydiff, rec.Y + ydiff, rec.Width + ydiff, rec.Height + ydiff)
                Using shadowBrush As New SolidBrush(rcolor)
                    g.DrawString(crGCtl.WaterMarkText, fnt, shadowBrush, rf, stringFormat)
                End Using
                TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, rec, fcolor, flags)


            End If

        End If


        End Using
    End Sub
#End Region

#Region "DrawText"

    ''' <summary>
    ''' Reassigns currentControl and crGCtl from sender and reapplies the colour theme, so the
    ''' method works even when called on its own.
    ''' </summary>
    Public Overrides Sub DrawText(ByVal sender As Control, e As PaintEventArgs)
        Dim y As Single
        currentControl = sender
        crGCtl = sender
        SetCrColorTheme()
        Dim foreColor As Color = crGCtl.Parameters.CrTheme.ForeColor
        Dim fnt As Font = currentControl.Font

        Dim text As String = currentControl.Text
        ' A whitespace-only PasswordChar is ignored. Otherwise the whole PasswordChar string is
        ' repeated once per character, so "abc" with "*" becomes "***".
        If crGCtl.Parameters.PasswordChar IsNot Nothing AndAlso crGCtl.Parameters.PasswordChar.Trim <> "" Then

            Dim cnt As Integer = text.Length
            text = ""
            For ix As Integer = 1 To cnt
                text = text & crGCtl.Parameters.PasswordChar
            Next
        End If
        Dim shift As Single = 0
        If parms.UseMouseDownEffect AndAlso Mstatus = MouseStatusType.Down Then
            shift = 2
        End If
        Dim rec As System.Drawing.Rectangle = currentControl.ClientRectangle
        Dim x As Single = BufferX
        ' The text inset is BufferX plus twice the border width. With BufferX 4, BorderWidth 1 and
        ' a 100x30 client area, x is 6 and rec becomes (6 + shift, 6, 88, 18). y is never
        ' assigned, so the top inset comes only from x.
        x = x + (parms.BorderWidth * 2)

        Dim yy As Single = rec.Height - x * 2
        rec = New Rectangle(rec.X + x + shift, y + x, rec.Width - x * 2, yy)
        ParseTextRec(e, rec)

        ' Translating to the bottom and rotating by 270 makes the text run bottom to top. Width
        ' and height are swapped to fit the rotated space. The graphics state is restored after
        ' the text, so the watermark drawn later in this paint is not rotated.
        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
        If crGCtl.Parameters.Orientation = Orientation.Vertical Then
            e.Graphics.TranslateTransform(0, currentControl.Height)
            e.Graphics.RotateTransform(270)
            Dim tmp As Single = rec.Height
            rec.Height = rec.Width
            rec.Width = tmp
        End If

        If crGCtl.Parameters.UseCompatibletextRendering Then
            DrawTextCompatiblity(text, fnt, foreColor, rec, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
        Else
            DrawTextNotCompatiblity(text, fnt, foreColor, rec, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
        End If
        e.Graphics.Restore(state)

    End Sub

    ''' <summary>
    ''' Draws with TextRenderer. A disabled control under visual styles gets a single draw in
    ''' buttonShadow. Without visual styles it gets an embossed look: highlight offset by one pixel,
    ''' then buttonShadow on top. Enabled text gets its shadow first, then the text in colour c.
    ''' </summary>
    Friend Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics
        Dim flags As TextFormatFlags = Painter.CreateTextFormatFlags(Ctl, crGCtl.TextAlign, False, UseMnemonic)


        If Not Ctl.Enabled Then
            If Application.RenderWithVisualStyles Then
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            Else
                textBounds.Offset(1, 1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.highlight, flags)

                textBounds.Offset(-1, -1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            End If

        Else
            Dim stringFormat As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)
            Try

                DrawShadowTextNoCompatibale(e, drawTxt, textBounds, crGCtl.Parameters.UseCompatibletextRendering, fnt, c, flags)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, c, flags)
            Finally
                If Not stringFormat Is Nothing Then stringFormat.Dispose()

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the theme's shared stFormat, which is not disposed here. Left and right aligned text is
    ''' moved one pixel left and one down, and disabled text is embossed with highlight and
    ''' buttonShadow.
    ''' </summary>
    Friend Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics
        Dim stringFormat As StringFormat = crGCtl.Parameters.CrTheme.stFormat

        If (crGCtl.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.BottomCenter Or ContentAlignment.MiddleCenter)) = 0 Then
            textBounds.X = textBounds.X - 1
            textBounds.Y = textBounds.Y + 1
        End If


        If Not Ctl.Enabled Then

            textBounds.Offset(1, 1)
            Dim text_brush As New SolidBrush(colors.highlight)
            Try
                g.DrawString(drawTxt, Ctl.Font, text_brush, textBounds, stringFormat)
                textBounds.Offset(-1, -1)
                text_brush.Color = colors.buttonShadow
                g.DrawString(drawTxt, Ctl.Font, text_brush, textBounds, stringFormat)
            Finally
                If Not text_brush Is Nothing Then text_brush.Dispose()

            End Try

        Else
            Dim rf As New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
            Dim text_brush As Brush
            If c.IsSystemColor Then
                ' SystemBrushes returns shared brushes, which is why the dispose below is skipped
                ' for system colours.
                text_brush = SystemBrushes.FromSystemColor(c)
            Else
                text_brush = New SolidBrush(c)
            End If
            DrawShadowText(e, drawTxt, rf, True, fnt, c, stringFormat)
            g.DrawString(drawTxt, Ctl.Font, text_brush, rf, stringFormat)
            If Not c.IsSystemColor Then text_brush.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Shrinks the text rectangle in place (ByRef) to leave room for the image, based on
    ''' TextImageRelation. It leaves the rectangle unchanged when there is no image, when ImageAlign
    ''' is TopLeft or TopRight, or for any other relation.
    ''' </summary>
    Private Sub ParseTextRec(ByVal e As System.Windows.Forms.PaintEventArgs, ByRef recf As Rectangle)
        If Not crGCtl.Image Is Nothing Then

            If crGCtl.ImageAlign = ContentAlignment.TopLeft Or crGCtl.ImageAlign = ContentAlignment.TopRight Then Return
            Select Case crGCtl.TextImageRelation

                Case TextImageRelation.ImageAboveText

                    ' The top edge moves by the full image height, but the height shrinks by at
                    ' most the control height.
                    recf.Y = recf.Y + crGCtl.Image.Height
                    recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)

                Case TextImageRelation.ImageBeforeText

                    ' With a 24-pixel-wide image in a 100-wide control, the text starts 24 pixels
                    ' further right and is 24 pixels narrower.
                    recf.X += IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                    recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)

                Case TextImageRelation.TextAboveImage

                    recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)

                Case TextImageRelation.TextBeforeImage


                    recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)

            End Select
        End If

    End Sub
#End Region

#Region "OnPaint/OnPaintBackgound"
    ''' <summary>
    ''' Paints nothing; the background is drawn from OnPaint through DrawBackground.
    ''' </summary>
    Public Overrides Sub OnPaintBackground(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
        Try


        Catch ex As Exception
            Throw

        End Try

    End Sub
    ''' <summary>
    ''' The order is the z-order: background, then image, then text, then watermark. Anything drawn
    ''' later covers earlier layers. Exceptions are rethrown with their stack traces intact.
    ''' </summary>
    Public Overrides Sub OnPaint(sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ValidateBaseControl(sender)
            SetCrColorTheme()
            ValidateTheme()
            If parms.CrTheme Is Nothing Then Console.Write("")
            Me.DrawBackground(sender, e)
            Me.DrawImage(sender, e)
            Me.DrawText(sender, e)
            Me.DrawWaterMark(sender, e)
        Catch ex As Exception
            Throw
        End Try

 
    End Sub

#End Region

#Region "ValidateTheme"
    Private Sub ValidateTheme()
      
 
    End Sub

#End Region
End Class
