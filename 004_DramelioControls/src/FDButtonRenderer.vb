' Paints a button-style control through the drawing hooks that this class overrides from
' BaseRender. OnPaintBackground fills the background with a path gradient and then draws the
' image. OnPaint draws the text, then the watermark, then the border, so each layer lands on top
' of the one before it. Every method reads shared state such as crGCtl, currentControl, parms,
' Mstatus and m_Act, and both entry points call ValidateBaseControl before any drawing. The image
' and the text are placed by separate arithmetic, and both shift 2px down and right while the
' mouse is down.
Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing.Imaging

Public Class FDButtonRenderer
    Inherits BaseRender

    ''' <summary>
    ''' Returns a fixed label that differs from the class name, so code matching on it must use this
    ''' exact string.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "FadeButtonRenderer"
    End Function

    Public Overrides Sub DrawBackground(ByVal sender As System.Windows.Forms.Control, ByVal e As PaintEventArgs)
        Try
            Dim BackCrs() As Color, iC As Integer, Gp As GraphicsPath, Gpbr As PathGradientBrush

            Gp = New GraphicsPath
            ' The path covers only the clip rectangle, so a partial repaint spreads a whole
            ' gradient across just the invalidated strip, not across the control.
            Gp.AddRectangle(e.ClipRectangle)
            BackCrs = crGCtl.Parameters.CrTheme.BackColors

            ' With no back colours nothing is painted; the path is disposed here because the brush
            ' has not been created yet.
            If BackCrs Is Nothing Then Gp.Dispose() : Return
            ' An empty array becomes a single entry holding the control's BackColor, so the brush
            ' always gets at least one surround colour.
            If BackCrs.Length = 0 Then
                ReDim Preserve BackCrs(0)
                BackCrs(0) = currentControl.BackColor
            End If

            Gpbr = New PathGradientBrush(Gp)
            ' A rectangle path has four points; when fewer colours are given, GDI+ applies the
            ' last colour to the remaining points.
            Gpbr.SurroundColors = BackCrs

            e.Graphics.FillPath(Gpbr, Gp)
            Gpbr.Dispose()
            Gp.Dispose()
        Catch ex As Exception
        Finally
        End Try
    End Sub
    Public Overrides Sub DrawBorder(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Each side is drawn with BorderWidth only when the theme enables it; disabled sides keep
        ' width 0, and a BorderWidth of zero or less draws nothing.
        If parms.BorderWidth > 0 Then
            Dim Rec As Rectangle, wdthT, wdthR, wdthB, wdthL As Single
            Dim clr As System.Drawing.Color

            clr = parms.CrTheme.BorderColor
            ' A transparent or empty border colour falls back to white so the border stays
            ' visible.
            If clr = Color.Transparent Or clr = Color.Empty Then clr = Color.White

            ' Uses the full control size from the origin, not the clip rectangle, so the border
            ' always runs along the outer edges.
            Rec = New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)

            If parms.CrTheme.DrawTopBorder Then wdthT = parms.BorderWidth
            If parms.CrTheme.DrawBottomBorder Then wdthB = parms.BorderWidth
            If parms.CrTheme.DrawLeftBorder Then wdthL = parms.BorderWidth
            If parms.CrTheme.DrawRightBorder Then wdthR = parms.BorderWidth
            ControlPaint.DrawBorder(e.Graphics, Rec, clr, wdthL, ButtonBorderStyle.Solid, clr, wdthT, ButtonBorderStyle.Solid, clr, wdthR, ButtonBorderStyle.Solid, clr, wdthB, ButtonBorderStyle.Solid)
        End If
    End Sub
    Public Overrides Sub DrawImage(ByVal sender As System.Windows.Forms.Control, ByVal e As PaintEventArgs)
        Dim Rec As Rectangle

        If crGCtl.Image Is Nothing Then
        Else
            ' Returns without drawing when there is no image or the orientation is vertical.
            If crGCtl.Parameters.Orientation = Orientation.Vertical Then Return

            Dim imY, imX As Single

            Rec = currentControl.ClientRectangle
            ' Top placement sits below padding and border. Middle is centred, e.g. height 40 and
            ' image 16 give 12, then shifted by the full measured text height. Bottom with padding
            ' 2 and border 1 gives 40-(16+2+1)=21. If no helper matches, imY stays 0.
            If anyTop() Then
                imY = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth
            ElseIf anyMiddle() Then
                imY = (Rec.Height / 2) - (crGCtl.Image.Height / 2)
                If crGCtl.TextImageRelation = TextImageRelation.ImageAboveText Then
                    imY -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, Rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
                ElseIf crGCtl.TextImageRelation = TextImageRelation.TextAboveImage Then
                    imY += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, Rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
                End If
            ElseIf anyBottom() Then
                imY = currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom + crGCtl.Parameters.BorderWidth)
            End If

            If anyLeft() Then
                imX = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
            ElseIf anyCenter() Then
                ' Centres on the control's Size rather than the client rectangle, then shifts by
                ' the full measured text width for ImageBeforeText or TextBeforeImage.
                imX = (currentControl.Size.Width / 2) - (crGCtl.Image.Width / 2)
                If parms.Orientation = Orientation.Horizontal Then
                    If crGCtl.TextImageRelation = TextImageRelation.ImageBeforeText Then
                        imX -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, Rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                    ElseIf crGCtl.TextImageRelation = TextImageRelation.TextBeforeImage Then
                        imX += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, Rec.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                    End If
                Else
                End If
            ElseIf anyRight() Then
                imX = currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right + crGCtl.Parameters.BorderWidth)
            End If

            ' Clamps the image into the client rectangle: width 30, image 16 and imX 20 give 14.
            ' When the image is wider than the client area, the second clamp runs after the first
            ' and leaves imX negative, e.g. width 10 and image 16 give -6.
            If imX < 0 Then imX = 0
            If imX > Rec.Width - crGCtl.Image.Width Then imX = Rec.Width - crGCtl.Image.Width
            If imY < 0 Then imY = 0
            If imY > Rec.Height - crGCtl.Image.Height Then imY = Rec.Height - crGCtl.Image.Height
            ' The backing frame is drawn only when an image back colour is set. It starts 1px
            ' above and left of the image and reaches 3px past its right and bottom edges;
            ' only those two edges are outlined.
            If Painter.IsClrExist(crGCtl.Parameters.ImageBackColor) Then
                Dim Rect As New RectangleF(imX - 1, imY - 1, crGCtl.Image.Width + 4, crGCtl.Image.Height + 4)
                Using imBr As New SolidBrush(crGCtl.Parameters.ImageBackColor), imPn As New Pen(crGCtl.Parameters.CrTheme.BorderColor)
                    e.Graphics.FillRectangle(imBr, Rect)
                    e.Graphics.DrawLine(imPn, Rect.Left, Rect.Bottom, Rect.Right, Rect.Bottom)
                    e.Graphics.DrawLine(imPn, Rect.Right, Rect.Top, Rect.Right, Rect.Bottom)
                End Using
            End If
            Dim resizedImage As Image
            Dim attr As New ImageAttributes()
            Dim cm As New ColorMatrix

            ' The frame above is drawn before this shift, so a pressed image moves 2px within its
            ' frame, matching the txtGlow shift in DrawText.
            If Mstatus = MouseStatusType.Down Then
                imX += 2 : imY += 2
            End If
            ' Enabled controls draw the image at native size; disabled ones use ControlPaint's
            ' greyed rendering with gray as the background colour.
            If currentControl.Enabled Then
                e.Graphics.DrawImage(crGCtl.Image, imX, imY, crGCtl.Image.Width, crGCtl.Image.Height)
            Else
                ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, imX, imY, Color.Gray)
            End If
            attr.Dispose()
        End If
    End Sub

    Public Overrides Sub DrawText(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim Gr As Graphics = e.Graphics, Clr As Color = crGCtl.Parameters.CrTheme.ForeColor
        Dim fnt As Font = currentControl.Font, tst As Single = (fnt.Size / 8.5)
        Dim stp As Boolean, drawTxt As String = currentControl.Text
        ' PasswordChar is a string; Nothing or whitespace only counts as unset.
        If Not crGCtl.Parameters.PasswordChar Is Nothing AndAlso Not crGCtl.Parameters.PasswordChar.Trim() = "" Then stp = True
        If stp Then
            Dim iL As Integer = drawTxt.Length
            drawTxt = ""
            ' Each character becomes the whole PasswordChar string, so "abc" with "*" gives "***",
            ' and a two-character mask gives six characters.
            For i As Integer = 1 To iL
                drawTxt += crGCtl.Parameters.PasswordChar
            Next
        End If
        Dim txtGlow As Single = 0 : If Mstatus = MouseStatusType.Down Then txtGlow = 2
        Dim textBounds As Rectangle = m_Act, txtX As Single

        ' In rounded mode the text bounds stay exactly m_Act.
        If Painter.UseRoundedPaints Then
            txtX = BufferX + 2
        Else
            Dim textHeight As Single = textBounds.Height - (crGCtl.Parameters.BorderWidth * 2)
            Dim textY As Single = (textBounds.Y + 1) + txtGlow + crGCtl.Parameters.BorderWidth
            txtX = BufferX
            ' Example: m_Act (0,0,100,30), border 1, BufferX 4, BufferY 3, not pressed gives
            ' (4,2,96,28); pressed gives X 6 and Y 4. The Single values narrow to Integer here.
            textBounds = New Rectangle(textBounds.X + txtX + txtGlow, textY, textBounds.Width - crGCtl.Parameters.BorderWidth - BufferY, textHeight)
        End If

        ' Image space is removed after the border and press offsets have been applied.
        ParseTextRec(e, textBounds)
        Dim shddw As Boolean = FadedApperance.PaintTextShadaw
        ' Text is always drawn through the GDI+ path here, whatever UseCompatibletextRendering
        ' says.
        DrawTextCompatiblity(drawTxt, fnt, Clr, textBounds, currentControl, e, Me.ColorData, crGCtl.Parameters.UseMnemonic, 0)
    End Sub
    ''' <summary>Draws the text in Compatible mode</summary>
    ''' <param name="drawTxt">The text to be drawn.</param>
    ''' <param name="fnt">The font of the text.</param>
    ''' <param name="c">The forecolor of the text.</param>
    ''' <param name="textBounds">The bounds of the text.</param>
    ''' <param name="Ctl">The source control.</param>
    ''' <param name="e">The <see cref="System.Windows.Forms.PaintEventArgs">Paint Envent args.</see> of the opertaion.</param>
    ''' <param name="colors">The colors of the color table.</param>
    ''' <param name="UseMnemonic">If using mnemonic on combined text.</param>
    ''' <param name="crLoc">The location of the combined string.</param>
    Friend Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        ' Uses the theme's StringFormat for every DrawString call. Disabled controls with shadows
        ' enabled get an embossed look; otherwise a shadow is drawn and then the text.
        Dim textBrush As Brush, Gr As Graphics = e.Graphics, shadow As Boolean = FadedApperance.PaintTextShadaw
        Dim stf As StringFormat = crGCtl.Parameters.CrTheme.stFormat, ts As String
        ' Alignments sharing no bits with the mask 546 start one pixel further left; every
        ' alignment gains one pixel of width.
        If (crGCtl.TextAlign And 546) = 0 Then textBounds.X -= 1
        textBounds.Width += 1

        If shadow AndAlso Not Ctl.Enabled Then
            textBounds.Offset(1, 1)
            Dim sbr As New SolidBrush(colors.highlight)
            Try
                Gr.DrawString(drawTxt, Ctl.Font, sbr, textBounds, stf)
                ' The second pass returns to the original bounds, so the shadow colour sits up and
                ' left of the highlight copy.
                textBounds.Offset(-1, -1)
                sbr.Color = colors.buttonShadow
                Gr.DrawString(drawTxt, Ctl.Font, sbr, textBounds, stf)
            Finally
                If sbr IsNot Nothing Then
                    sbr.Dispose()
                End If
            End Try
        Else
            ts = drawTxt
            Dim rc As RectangleF = New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
            ' System colours use the shared SystemBrushes brush, which must not be disposed, hence
            ' the conditional dispose below.
            If c.IsSystemColor Then
                textBrush = SystemBrushes.FromSystemColor(c)
            Else
                textBrush = New SolidBrush(c)
            End If

            ' The shadow is drawn before the main string so the text sits on top.
            DrawShadowText(e, drawTxt, rc, True, fnt, c, stf)

            Gr.DrawString(ts, Ctl.Font, textBrush, rc, stf)

            If crLoc > 0 Then
                Try
                Catch ex As Exception
                End Try
            End If
            If Not c.IsSystemColor Then textBrush.Dispose()
        End If

    End Sub
    ''' <summary>Parses the text rectangle based on the placement of the associated image.</summary>
    ''' <param name="e">The <see cref="System.Windows.Forms.PaintEventArgs">Paint Event args.</see> of the paint operation.</param>
    ''' <param name="recf">The text rectangle to adjust.</param>
    Private Sub ParseTextRec(ByVal e As PaintEventArgs, ByRef recf As Rectangle)
        ' ByRef, so the caller's rectangle is changed. Top-left and top-right images leave it
        ' untouched. Otherwise the image size is removed on the image's side, e.g. (4,2,96,28)
        ' with a 16px image and ImageBeforeText becomes (20,2,80,28). Relations not listed, such
        ' as Overlay, leave it as is.
        If Not crGCtl.Image Is Nothing Then
            Select Case crGCtl.ImageAlign
                Case ContentAlignment.TopLeft, ContentAlignment.TopRight : Return

            End Select

            Select Case crGCtl.TextImageRelation
                Case TextImageRelation.ImageAboveText
                    recf.Y += crGCtl.Image.Height
                    recf.Height -= crGCtl.Image.Height
                Case TextImageRelation.ImageBeforeText
                    recf.X += crGCtl.Image.Width
                    recf.Width -= crGCtl.Image.Width
                Case TextImageRelation.TextAboveImage
                    recf.Height -= crGCtl.Image.Height
                Case TextImageRelation.TextBeforeImage
                    recf.Width -= crGCtl.Image.Width
            End Select

        End If
    End Sub


    Public Overrides Sub DrawWaterMark(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Draws WaterMarkText over ActualRec with alpha taken from the theme's opacities, plus a
        ' shadow copy offset by tst.
        Dim Gr As Graphics = e.Graphics, bkRec As Rectangle = ActualRec, Clr As Color = crGCtl.Parameters.WaterMarkTheme.ForeColor, clrBack As Color
        Dim rez As Boolean

        ' A set shadow colour takes ShadowOpacity as alpha; otherwise alpha 0 makes the shadow
        ' invisible. Color.FromArgb throws for alpha outside 0 to 255.
        If Not crGCtl.Parameters.WaterMarkTheme.ShadowForeColor = Color.Empty Then
            clrBack = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor)
        Else
            clrBack = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
        End If

        ' An empty fore colour falls back to the default watermark colour; either way FontOpacity
        ' sets the alpha.
        If Clr = Color.Empty Then
            Clr = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
        Else
            Clr = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
        End If
        Dim Fnt As Font = crGCtl.Parameters.WaterMarkTheme.Font
        If Fnt Is Nothing Then Fnt = currentControl.Font
        ' The shadow offset scales with the font: 8.5pt gives 1px and 17pt gives 2px.
        Dim tst As Single = (Fnt.Size / 8.5)
        Dim Fmt As StringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
        ' In compatible mode both passes use GDI+ DrawString. Otherwise the main text uses
        ' TextRenderer, while an enabled control's shadow still uses DrawString.
        If crGCtl.Parameters.UseCompatibletextRendering Then
            Dim bkCOlr As SolidBrush = New SolidBrush(Clr)
            If (crGCtl.Parameters.WaterMarkTheme.TextAlign And 546) = 0 Then bkRec.X -= 1
            bkRec.Width += 1

            ' The shadow rectangle moves right and down by tst and also grows by tst in each
            ' dimension.
            Dim rcf As RectangleF = New RectangleF(bkRec.X + tst, bkRec.Y + tst, bkRec.Width + tst, bkRec.Height + tst)
            Using shBr As New SolidBrush(clrBack)
                Gr.DrawString(crGCtl.WaterMarkText, Fnt, shBr, rcf, Fmt)
            End Using
            Gr.DrawString(crGCtl.WaterMarkText, Fnt, bkCOlr, bkRec, Fmt)
            bkCOlr.Dispose()
        Else
            Dim flags As TextFormatFlags = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
            ' Disabled controls draw only the main text, with the raw theme ForeColor: no opacity,
            ' no default fallback and no shadow.
            If Not currentControl.Enabled Then
                If Application.RenderWithVisualStyles Then
                    TextRenderer.DrawText(Gr, crGCtl.WaterMarkText, Fnt, bkRec, crGCtl.Parameters.WaterMarkTheme.ForeColor, flags)
                Else
                    bkRec.Offset(1, 1)
                    bkRec.Offset(-1, -1)
                    TextRenderer.DrawText(Gr, crGCtl.WaterMarkText, Fnt, bkRec, crGCtl.Parameters.WaterMarkTheme.ForeColor, flags)
                End If
            Else
                Dim rcf As RectangleF = New RectangleF(bkRec.X + tst, bkRec.Y + tst, bkRec.Width + tst, bkRec.Height + tst)
                Using shBr As New SolidBrush(clrBack)
                    Gr.DrawString(crGCtl.WaterMarkText, Fnt, shBr, rcf, Fmt)
                End Using
                TextRenderer.DrawText(Gr, crGCtl.WaterMarkText, Fnt, bkRec, Clr, flags)
            End If
        End If

    End Sub

    Public Overrides Sub OnPaint(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try

            ' Text, watermark and border are drawn in that order, so the border ends up on top.
            ' Throw rethrows and keeps the original stack trace.
            ValidateBaseControl(sender)
            ValidateTheme()
            DrawText(sender, e)
            DrawWaterMark(sender, e)
            DrawBorder(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub ValidateTheme()
    End Sub

    Public Overrides Sub OnPaintBackground(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try

            ' The background is filled before the image so the image is not painted over.
            ValidateBaseControl(sender)
            ValidateTheme()
            DrawBackground(sender, e)
            DrawImage(sender, e)
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
