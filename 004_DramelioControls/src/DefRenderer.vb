''' <summary>
''' Paints a custom control's face in a fixed order from OnPaint: it fills the background, places
''' the image, draws the text, and finally draws a watermark string above it. The steps share the
''' inherited fields currentControl, crGCtl, parms and Mstatus rather than passing values. DrawText
''' points currentControl and crGCtl at the sender and asks ParseTextRec to shrink the text area so
''' it leaves room for the image. Text and watermark go either through GDI+ DrawString or through
''' TextRenderer, depending on UseCompatibletextRendering. Vertical orientation rotates the text and
''' skips the image.
''' </summary>
Public Class DefRenderer
    Inherits BaseRender
    Public Overrides Function ToString() As String

        Return "DefaultRenderer"
    End Function
    ''' <summary>
    ''' Splits the clip area into BackColors.Length + 1 equal bands stacked from the top. For
    ''' example, two back colours and a clip height of 90 give three bands 30 high at Y 0, 30 and
    ''' 60. The array literal uses a VB upper bound, so it has one more slot than the loop fills,
    ''' and that last slot stays an empty RectangleF.
    ''' </summary>
    Private Function GetRectangles(ByVal e As System.Windows.Forms.PaintEventArgs) As RectangleF()
        Dim NumberOfRect As Integer = crGCtl.Parameters.CrTheme.BackColors.Length + 1
        Dim totalRect() As RectangleF = New RectangleF(NumberOfRect) {}
        Dim r As RectangleF, currentHeightt As Integer
        r = New RectangleF(0, 0, e.ClipRectangle.Width, e.ClipRectangle.Height / NumberOfRect)

        For i As Integer = 0 To NumberOfRect - 1
            r.Location = New Point(0, currentHeightt)
            totalRect.SetValue(r, i)
            ' The running Y is an Integer, so fractional band heights are truncated as they add
            ' up. A height of 100 split into 3 gives bands of 33.33 at Y 0, 33 and 66.
            currentHeightt = CInt(r.Height + currentHeightt)
        Next
        Return totalRect
    End Function

    ''' <summary>
    ''' A Transparent BackColor fills nothing and leaves whatever was already painted underneath.
    ''' </summary>
    Public Overrides Sub DrawBackground(sender As Control, e As PaintEventArgs)
        If currentControl.BackColor <> Color.Transparent Then
            Using br As New SolidBrush(currentControl.BackColor)
                e.Graphics.FillRectangle(br, currentControl.ClientRectangle)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Each side gets BorderWidth only when the theme enables that side, and a zero width makes
    ''' ControlPaint skip it. A Transparent or Empty border colour falls back to White. The
    ''' rectangle uses the full Size rather than the client rectangle.
    ''' </summary>
    Public Overrides Sub DrawBorder(sender As Control, e As PaintEventArgs)
        If parms.BorderWidth > 0 Then
            Dim bordercolor As Color = parms.CrTheme.BorderColor
            If (bordercolor = Color.Transparent) Or (bordercolor = Color.Empty) Then
                bordercolor = Color.White
            End If
            Dim r = New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)

            Dim top As Single = 0, bottom As Single = 0, left As Single = 0, right As Single = 0

            If parms.CrTheme.DrawTopBorder Then
                top = parms.BorderWidth
            End If
            If parms.CrTheme.DrawBottomBorder Then
                bottom = parms.BorderWidth
            End If
            If parms.CrTheme.DrawLeftBorder Then
                left = parms.BorderWidth
            End If
            If parms.CrTheme.DrawRightBorder Then
                right = parms.BorderWidth
            End If
            System.Windows.Forms.ControlPaint.DrawBorder(e.Graphics, r, bordercolor, left, ButtonBorderStyle.Solid, bordercolor, top, ButtonBorderStyle.Solid, bordercolor, right, ButtonBorderStyle.Solid, bordercolor, bottom, ButtonBorderStyle.Solid)
        End If
    End Sub

    ''' <summary>
    ''' Draws nothing when there is no image or the orientation is Vertical. Y is chosen by the
    ''' inherited anyTop/anyMiddle/anyBottom checks and X by anyLeft/anyCenter/anyRight. The result
    ''' is then clamped into the client area before drawing.
    ''' </summary>
    Public Overrides Sub DrawImage(sender As Control, e As PaintEventArgs)

        If crGCtl.Image Is Nothing Then
            Exit Sub
        End If
        If crGCtl.Parameters.Orientation = Orientation.Vertical Then
            Exit Sub
        End If
        Dim imgX As Single, imgY As Single, inr As Rectangle = currentControl.ClientRectangle
        If anyTop() Then
            imgY = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth
        ElseIf anyMiddle() Then
            ' Centres the image vertically, then moves it by the measured text height so the image
            ' and text sit apart. With a client height of 40, an image of 16 and text 15 high,
            ' ImageAboveText gives 12 - 15 = -3, which the clamp below raises to 0.
            imgY = CSng((inr.Height / 2) - (crGCtl.Image.Height / 2))
            If crGCtl.TextImageRelation = TextImageRelation.ImageAboveText Then
                imgY -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, inr.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            ElseIf crGCtl.TextImageRelation = TextImageRelation.TextAboveImage Then
                imgY += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, inr.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
            End If
        ElseIf (anyBottom()) Then
            imgY = currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom + crGCtl.Parameters.BorderWidth)
        End If


        If (anyLeft()) Then
            imgX = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
        ElseIf anyCenter() Then
            ' With a width of 100 and an image of 16 this starts at 42. ImageBeforeText then
            ' subtracts the measured text width, and TextBeforeImage adds it.
            imgX = CSng((currentControl.Size.Width / 2) - (crGCtl.Image.Width / 2))
            If parms.Orientation = Orientation.Horizontal Then
                If crGCtl.TextImageRelation = TextImageRelation.ImageBeforeText Then
                    imgX -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, inr.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                ElseIf crGCtl.TextImageRelation = TextImageRelation.TextBeforeImage Then
                    imgX += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, inr.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                End If
            End If

        ElseIf (anyRight()) Then
            imgX = currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right + crGCtl.Parameters.BorderWidth)
        End If
        ' The low clamp runs before the high one, so an image wider than the client area ends up
        ' negative. A 16-wide image in a 10-wide area gets imgX = -6.
        If imgX < 0 Then
            imgX = 0
        End If
        If imgX > inr.Width - crGCtl.Image.Width Then
            imgX = inr.Width - crGCtl.Image.Width
        End If
        If imgY < 0 Then
            imgY = 0
        End If
        If imgY > inr.Height - crGCtl.Image.Height Then
            imgY = inr.Height - crGCtl.Image.Height
        End If

        ' The backing extends 1 pixel above and left of the image and 3 pixels below and right of
        ' it. It is filled before the press offset, so it does not move while the control is
        ' pressed.
        If Painter.IsClrExist(crGCtl.Parameters.ImageBackColor) Then
            Dim r As RectangleF = New RectangleF(imgX - 1, imgY - 1, crGCtl.Image.Width + 4, crGCtl.Image.Height + 4)
            Using br As New SolidBrush(crGCtl.Parameters.ImageBackColor)
                e.Graphics.FillRectangle(br, r)
            End Using
        End If
        Dim imgAttr As New Imaging.ImageAttributes
        Dim cmx As New Imaging.ColorMatrix

        ' This shift is applied after clamping, so a pressed image can extend 2 pixels past the
        ' clamped limit. Unlike DrawText, it does not check UseMouseDownEffect.
        If Mstatus = MouseStatusType.Down Then
            imgX += 2
            imgY += 2
        End If
        If (currentControl.Enabled) Then
            e.Graphics.DrawImage(crGCtl.Image, imgX, imgY, crGCtl.Image.Width, crGCtl.Image.Height)
        Else
            ' Disabled images are greyed by ControlPaint, which takes integer coordinates, so the
            ' position is rounded.
            ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, CInt(imgX), CInt(imgY), Color.Gray)
        End If
        imgAttr.Dispose()
    End Sub

    ''' <summary>
    ''' Returns at once when WaterMarkText is Nothing or empty. The text colour takes its alpha from
    ''' FontOpacity, either on the theme ForeColor or on a default colour. The font falls back to
    ''' the control font.
    ''' </summary>
    Public Overrides Sub DrawWaterMark(sender As Control, e As PaintEventArgs)
        If (Not (crGCtl.WaterMarkText) Is Nothing) AndAlso crGCtl.WaterMarkText <> "" Then
        Else
            Exit Sub
        End If
        Dim graphic As Graphics = e.Graphics, rec As Rectangle = ActualRec, colr As Color
        Dim fnt As Font
        colr = crGCtl.Parameters.WaterMarkTheme.ForeColor


        Dim shcolr As Color
        If crGCtl.Parameters.WaterMarkTheme.ShadowForeColor <> Color.Empty Then
            shcolr = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor)
        Else
            ' Without a shadow colour the shadow gets alpha 0, so it is still drawn but stays
            ' fully transparent.
            shcolr = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
        End If
        If colr = Color.Empty Then
            colr = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
        Else
            colr = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
        End If
        fnt = crGCtl.Parameters.WaterMarkTheme.Font
        If fnt Is Nothing Then
            fnt = currentControl.Font
        End If
        ' The shadow offset grows with the font size: an 8.5 point font gives 1 pixel and a 17
        ' point font gives 2.
        Dim g As Single = CSng(fnt.Size / 8.5)

        Dim stFormat As StringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)

        If crGCtl.Parameters.UseCompatibletextRendering Then
            Dim b As Brush

            b = New SolidBrush(colr)

            ' ContentAlignment values are bit flags, so this AND is zero only for left and right
            ' alignments. Those alignments shift 1 pixel left, while the width grows by 1 for
            ' every alignment.
            If (crGCtl.Parameters.WaterMarkTheme.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = 0 Then
                rec.X -= 1
            End If
            rec.Width += 1

            ' The shadow rectangle is both moved and enlarged by g. It is drawn first, so the main
            ' text paints over it.
            Dim r As New RectangleF(rec.X + g, rec.Y + g, rec.Width + g, rec.Height + g)
            Dim bb As Brush = New SolidBrush(shcolr)

            graphic.DrawString(crGCtl.WaterMarkText, fnt, bb, r, stFormat)
            graphic.DrawString(crGCtl.WaterMarkText, fnt, b, rec, stFormat)
            bb.Dispose()
            b.Dispose()
        Else
            Dim tf As System.Windows.Forms.TextFormatFlags
            tf = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
            ' When the control is disabled, the watermark is drawn once in the raw theme
            ' ForeColor, with no opacity and no shadow.
            If Not currentControl.Enabled Then
                If System.Windows.Forms.Application.RenderWithVisualStyles Then
                    System.Windows.Forms.TextRenderer.DrawText(graphic, crGCtl.WaterMarkText, fnt, rec, crGCtl.Parameters.WaterMarkTheme.ForeColor, tf)
                Else
                    rec.Offset(1, 1)
                    rec.Offset(-1, -1)
                    System.Windows.Forms.TextRenderer.DrawText(graphic, crGCtl.WaterMarkText, fnt, rec, crGCtl.Parameters.WaterMarkTheme.ForeColor, tf)
                End If
            Else
                ' An enabled watermark draws its shadow with GDI+ but its main text with
                ' TextRenderer using the opacity-adjusted colour.
                Dim r As New RectangleF(rec.X + g, rec.Y + g, rec.Width + g, rec.Height + g)
                Dim bb As Brush = New SolidBrush(shcolr)
                graphic.DrawString(crGCtl.WaterMarkText, fnt, bb, r, stFormat)
                System.Windows.Forms.TextRenderer.DrawText(graphic, crGCtl.WaterMarkText, fnt, rec, colr, tf)
                bb.Dispose()
            End If
        End If
        ' The format from CreateStringFormat is disposed here, after either path has used it.
        If Not (stFormat Is Nothing) Then stFormat.Dispose()
    End Sub
    ''' <summary>
    ''' Each character of the text is replaced by PasswordChar when it is not blank. "abc" with "*"
    ''' becomes "***", and a multi-character PasswordChar repeats whole, so "ab" with "#!" becomes
    ''' "#!#!".
    ''' </summary>
    Public Overrides Sub DrawText(sender As Control, e As PaintEventArgs)
        currentControl = sender
        crGCtl = sender

        Dim BorderSize As Single, colr As Color = currentControl.ForeColor, fnt As Font = currentControl.Font, drawTxt As String
        Dim currentControlLoc As Single
        drawTxt = currentControl.Text
        If Not crGCtl.Parameters.PasswordChar Is Nothing AndAlso Not crGCtl.Parameters.PasswordChar.Trim = "" Then
            Dim txtLength As Integer = drawTxt.Length()
            drawTxt = ""

            For i As Integer = 1 To txtLength
                drawTxt += crGCtl.Parameters.PasswordChar
            Next
        End If

        BorderSize = 0

        Dim tx As Integer = 0

        ' The 2-pixel press shift of the text applies only when UseMouseDownEffect is on.
        If (parms.UseMouseDownEffect AndAlso Mstatus = MouseStatusType.Down) Then
            tx = 2

        End If

        Dim txtBounds As Rectangle = currentControl.ClientRectangle
        BorderSize = BufferX
        BorderSize += parms.BorderWidth * 2
        Dim crH As Single = txtBounds.Height - BorderSize * 2
        ' With a 100x30 client area, BufferX 4, BufferY 4, BorderWidth 1 and no press, the bounds
        ' are X 6, Y 6, width 88 and height 18. currentControlLoc is never assigned, so Y is just
        ' BorderSize.
        txtBounds = New Rectangle(txtBounds.X + BorderSize + tx, currentControlLoc + BorderSize, txtBounds.Width - BorderSize * 2, crH)

        ' ParseTextRec takes the bounds by reference and trims them for the image before any
        ' rotation.
        ParseTextRec(e, txtBounds)

        Dim crx As Single
        Dim state As Drawing2D.GraphicsState = e.Graphics.Save()

        If crGCtl.Parameters.Orientation = Orientation.Vertical Then
            ' Vertical text is drawn by moving the origin to the bottom-left corner and rotating
            ' 270 degrees, so the text reads from bottom to top. The graphics state is restored
            ' once the text is drawn, so anything drawn later on this Graphics, such as the
            ' watermark in OnPaint, uses the unrotated frame.
            e.Graphics.TranslateTransform(0, currentControl.Height)
            e.Graphics.RotateTransform(270)
            ' Width and height are swapped so the text lays out along the control's height in the
            ' rotated frame. X and Y stay as they were.
            crx = txtBounds.Height
            txtBounds.Height = txtBounds.Width
            txtBounds.Width = crx
        End If
        ' Both drawing paths receive the masked text and the rotated bounds.
        If crGCtl.Parameters.UseCompatibletextRendering Then
            DrawTextCompatiblity(drawTxt, fnt, colr, txtBounds, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
        Else
            DrawTextNotCompatiblity(drawTxt, fnt, colr, txtBounds, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
        End If
        e.Graphics.Restore(state)
    End Sub
    ''' <summary>
    ''' Draws with TextRenderer (GDI). A disabled control uses a single buttonShadow pass under
    ''' visual styles, or else an embossed look: a highlight copy offset by 1,1 with a buttonShadow
    ''' copy on top.
    ''' </summary>
    Friend Shadows Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics

        Dim flags As TextFormatFlags = Painter.CreateTextFormatFlags(Ctl, crGCtl.TextAlign, False, UseMnemonic)
        If Not Ctl.Enabled Then
            If System.Windows.Forms.Application.RenderWithVisualStyles Then
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            Else
                textBounds.Offset(1, 1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.highlight, flags)
                textBounds.Offset(-1, -1)
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            End If
        Else
            Dim stFormat As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)

            ' The Finally block disposes the format even if DrawText throws.
            Try
                TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, c, flags)
            Finally
                If Not (stFormat Is Nothing) Then stFormat.Dispose()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Draws with GDI+ using the theme's own StringFormat, which belongs to the theme and is not
    ''' disposed here. Left and right alignments move 1 pixel left and 1 pixel down.
    ''' </summary>
    Friend Shadows Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim g As Graphics = e.Graphics
        Dim stFormat As StringFormat = crGCtl.Parameters.CrTheme.stFormat
        If (crGCtl.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = 0 Then
            textBounds.X -= 1
            textBounds.Y += 1
        End If
        If Not Ctl.Enabled Then
            textBounds.Offset(1, 1)
            Dim textBrush As New SolidBrush(colors.highlight)
            Try
                ' The highlight copy is drawn first at +1,+1, and the buttonShadow copy goes over
                ' it at the original place, giving an embossed disabled look.
                g.DrawString(drawTxt, Ctl.Font, textBrush, CType(textBounds, RectangleF), stFormat)
                textBounds.Offset(-1, -1)
                textBrush.Color = colors.buttonShadow
                g.DrawString(drawTxt, Ctl.Font, textBrush, CType(textBounds, RectangleF), stFormat)
            Finally
                If (Not textBrush Is Nothing) Then
                    textBrush.Dispose()
                End If
            End Try
        Else
            Dim layoutRectangle As New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
            Dim foreBrush As Brush
            ' System colours use the shared SystemBrushes cache, which must not be disposed. Only
            ' a brush made here is disposed afterwards.
            If c.IsSystemColor Then
                foreBrush = SystemBrushes.FromSystemColor(c)
            Else
                foreBrush = New SolidBrush(c)
            End If

            g.DrawString(drawTxt, Ctl.Font, foreBrush, layoutRectangle, stFormat)
            If Not (c.IsSystemColor) Then
                foreBrush.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves the bounds alone when there is no image or the image is TopLeft or TopRight.
    ''' Otherwise it reserves the smaller of the image size and the control size on the side the
    ''' relation names. ImageBeforeText with a 16-wide image on a 100-wide control moves X by 16 and
    ''' cuts the width by 16.
    ''' </summary>
    Private Sub ParseTextRec(ByVal e As PaintEventArgs, ByRef recf As Rectangle)
        If Not (crGCtl.Image Is Nothing) Then
            Dim imgAlign As ContentAlignment = crGCtl.ImageAlign

            If imgAlign = ContentAlignment.TopLeft Or imgAlign = ContentAlignment.TopRight Then
                Exit Sub
            End If
            Select Case crGCtl.TextImageRelation
                Case System.Windows.Forms.TextImageRelation.ImageAboveText
                    ' ImageAboveText moves Y by the full image height but cuts the height only by
                    ' the clamped amount. The Text*Image relations only shrink the bounds and keep
                    ' their origin, and Overlay leaves them unchanged.
                    recf.Y += crGCtl.Image.Height
                    recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                Case System.Windows.Forms.TextImageRelation.ImageBeforeText
                    recf.X += IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                    recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                Case System.Windows.Forms.TextImageRelation.TextAboveImage
                    recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                Case System.Windows.Forms.TextImageRelation.TextBeforeImage
                    recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Paints nothing here, because the background is filled in OnPaint by DrawBackground.
    ''' </summary>
    Public Overrides Sub OnPaintBackground(sender As Control, e As PaintEventArgs)
        Try

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The steps run in painting order, so each later layer draws over the earlier ones and the
    ''' watermark ends on top. Throw rethrows with the original stack.
    ''' </summary>
    Public Overrides Sub OnPaint(sender As Control, e As PaintEventArgs)
        Try
            ValidateBaseControl(sender)
            SetCrColorTheme()
            ValidateTheme()
            DrawBackground(sender, e)
            DrawImage(sender, e)
            DrawText(sender, e)
            DrawWaterMark(sender, e)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ValidateTheme()

    End Sub
End Class
