' Paints a selector-style control in a fixed order: OnPaint validates the control and theme, then
' draws the background, image, check box image, text and watermark, each over the one before.
' Colours, border widths, alignment, orientation and watermark settings come from the control's
' Parameters and CrTheme, reached through crGCtl and parms. The background step keeps its fill
' brush in lastBrush and disposes the one it replaces, so HideBorders can repaint the right edge
' with the same fill. Text placement removes the image's room according to TextImageRelation.
' Vertical text is drawn through a rotated transform that is undone before the watermark is drawn.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace SelectorRenders

    Public Class FDRenderer
        Inherits selBaseRender
        ''' <summary>
        ''' Held as Object and starts at 10. DrawBackground sets it to 5 whenever theme back colours
        ''' exist. HideBorders uses it as the inset from the right edge when the control is checked.
        ''' </summary>
        Dim RoundSize As Object = 10
        ''' <summary>
        ''' Most recent background fill, either a solid or a gradient brush. Each new one disposes
        ''' the previous one first, so only one is alive at a time, and HideBorders reuses it.
        ''' </summary>
        Private lastBrush As Brush
        ''' <summary>
        ''' Returns a fixed identifier rather than the type name.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "FDRoundedRenderer"
        End Function
 
        ''' <summary>
        ''' Splits the clip rectangle into equal horizontal bands, one more than the number of theme
        ''' back colours. With 2 colours and a clip height of 90, each band is 30 high, at Y = 0, 30
        ''' and 60. Because VB array bounds are inclusive, the array has one more slot than the loop
        ''' fills, and that slot stays an empty RectangleF.
        ''' </summary>
        Private Function GetRectangles(e As PaintEventArgs) As RectangleF()
            Dim selPosition As Integer = crGCtl.Parameters.CrTheme.BackColors.Length
            selPosition += 1
            Dim gBack As New RectangleF()
            Dim backRecs As RectangleF() = New RectangleF(selPosition) {}
            gBack = New RectangleF(0, 0, e.ClipRectangle.Width, e.ClipRectangle.Height / selPosition)
            Dim lastLoc As Integer
            For i As Integer = 0 To selPosition - 1
                gBack.Location = New Point(0, lastLoc)
                backRecs.SetValue(gBack, i)
                ' lastLoc is an Integer, so a fractional band height is rounded on each step and
                ' band positions can drift by a pixel.
                lastLoc += gBack.Height
            Next
            Return backRecs
        End Function
        ''' <summary>
        ''' Fills the client area in one of three ways: the control's BackColor when the theme has
        ''' no colours, a solid brush for one colour, and otherwise the parent colour with a
        ''' gradient and border on top.
        ''' </summary>
        Public Overrides Sub DrawBackground(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
            Dim rect As Rectangle = currentControl.ClientRectangle
            Dim x As Integer = rect.Width - 2
            Dim y As Integer = rect.Height - 2
            ' A zero-size client area has nothing to paint. A gradient brush also cannot be built
            ' from an empty rectangle.
            If rect.Width = 0 Or rect.Height = 0 Then Exit Sub
            Dim backColors As Color() = crGCtl.Parameters.CrTheme.BackColors

            If backColors Is Nothing Then
                Using backBrush As New SolidBrush(currentControl.BackColor)
                    e.Graphics.FillRectangle(backBrush, rect)
                End Using
            Else
                ' Shrinks the right-edge inset that HideBorders uses on its checked path.
                RoundSize = 5
                Try
                    ' The brush rectangle is 2 pixels larger than the fill so the gradient runs
                    ' past the filled edge.
                    Dim gRec As New Rectangle(rect.X, rect.Y, rect.Width + 2, rect.Height + 2)
                    Dim gBrush1 As New LinearGradientBrush(gRec, Color.White, Color.White, parms.GradiantType)

                    ' With one colour the gradient brush is not needed and is disposed at once.
                    ' The solid brush takes its place as lastBrush.
                    If backColors.Length = 1 Then
                        gBrush1.Dispose()
                        If lastBrush IsNot Nothing Then lastBrush.Dispose()
                        lastBrush = New SolidBrush(backColors(0))
                        e.Graphics.FillRectangle(lastBrush, rect)
                    Else

                        Dim BlendData = New ColorBlend()
                        BlendData.Colors = backColors
                        ' Painting the parent colour first means any translucent gradient colours
                        ' blend with the parent rather than with stale pixels.
                        Using parentBrush As New SolidBrush(GetParentColor())
                            e.Graphics.FillRectangle(parentBrush, rect)
                        End Using
                        If backColors.Length > 1 Then
                            ' GDI+ requires Positions to match Colors in count and to run from 0.0
                            ' to 1.0. Otherwise setting InterpolationColors throws, and the Catch
                            ' below rethrows it.
                            BlendData.Positions = crGCtl.Parameters.CrTheme.positions
                            gBrush1.InterpolationColors = BlendData
                        End If
                        Dim theme As ColorTheme = crGCtl.Parameters.CrTheme
                        Dim borderColor As Color = theme.BorderColor
                        Dim bWidth As Single = crGCtl.Parameters.BorderWidth
                        Dim bStyle As ButtonBorderStyle = theme.BorderStyle
                        e.Graphics.FillRectangle(gBrush1, rect)
                        ' Each side gets BorderWidth only when its Draw*Border flag is set, and 0
                        ' otherwise, so ControlPaint skips that side.
                        ControlPaint.DrawBorder(e.Graphics, rect, borderColor, IIf(theme.DrawLeftBorder, bWidth, 0), bStyle, borderColor, IIf(theme.DrawTopBorder, bWidth, 0), bStyle, borderColor, IIf(theme.DrawRightBorder, bWidth, 0), bStyle, borderColor, IIf(theme.DrawBottomBorder, bWidth, 0), bStyle)
                        If lastBrush IsNot Nothing Then lastBrush.Dispose()
                        ' The gradient brush is kept rather than disposed, because HideBorders
                        ' paints with lastBrush.
                        lastBrush = gBrush1
                    End If


                Catch ex As Exception
                    Throw ex
                End Try
            End If
        End Sub

        ''' <summary>
        ''' Draws a solid border around the full control size, not the client rectangle, and only
        ''' when BorderWidth is positive. Each side's width is BorderWidth when its theme flag is
        ''' set, and 0 otherwise.
        ''' </summary>
        Public Overrides Sub DrawBorder(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            If parms.BorderWidth > 0 Then
                Dim bordercolor As Color = parms.CrTheme.BorderColor
                ' Transparent or Empty would leave the border invisible, so white is used instead.
                If bordercolor = Color.Transparent Or bordercolor = Color.Empty Then
                    bordercolor = Color.White
                End If
                Dim lft, top, btm, rgt As Single
                Dim borderRec As New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)
                If parms.CrTheme.DrawTopBorder Then top = parms.BorderWidth
                If parms.CrTheme.DrawBottomBorder Then btm = parms.BorderWidth
                If parms.CrTheme.DrawLeftBorder Then lft = parms.BorderWidth
                If parms.CrTheme.DrawRightBorder Then rgt = parms.BorderWidth
                ' CInt rounds halves to even, so a width of 1.5 becomes 2 and 2.5 also becomes 2.
                ControlPaint.DrawBorder(e.Graphics, borderRec, bordercolor, CInt(lft), System.Windows.Forms.ButtonBorderStyle.Solid,
                                                                   bordercolor, CInt(top), System.Windows.Forms.ButtonBorderStyle.Solid, _
                                                                   bordercolor, CInt(rgt), System.Windows.Forms.ButtonBorderStyle.Solid, _
                                                                   bordercolor, CInt(btm), System.Windows.Forms.ButtonBorderStyle.Solid)
            End If
        End Sub

        ''' <summary>
        ''' Places crGCtl.Image inside the client rectangle. anyTop, anyMiddle and anyBottom choose
        ''' the row; anyLeft, anyCenter and anyRight choose the column. In the middle and centre
        ''' cases the position is pushed away from the text by the measured text size.
        ''' </summary>
        Public Overrides Sub DrawImage(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            If crGCtl.Image Is Nothing Then Exit Sub
            If crGCtl.Parameters.Orientation = Orientation.Vertical Then
            End If
            Dim cr1 As Rectangle = currentControl.ClientRectangle
            Dim xloc As Single
            Dim yloc As Single
            If anyTop() Then
                yloc = currentControl.Padding.Top + crGCtl.Parameters.BorderWidth

            ElseIf anyMiddle() Then
                ' Centred on the vertical axis, then moved by the measured text height so image
                ' and text do not overlap. For a client height of 60, an image height of 20 and
                ' text 14 high with ImageAboveText: 30 - 10 - 14 = 6.
                yloc = (cr1.Height / 2) - (crGCtl.Image.Height / 2)
                If crGCtl.TextImageRelation = Windows.Forms.TextImageRelation.ImageAboveText Then
                    yloc -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, cr1.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
                ElseIf crGCtl.TextImageRelation = Windows.Forms.TextImageRelation.TextAboveImage Then
                    yloc += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, cr1.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Height
                End If
            ElseIf anyBottom() Then
                yloc = currentControl.Size.Height - (crGCtl.Image.Height + currentControl.Padding.Bottom + crGCtl.Parameters.BorderWidth)
            End If
            If anyLeft() Then
                xloc = currentControl.Padding.Left + crGCtl.Parameters.BorderWidth
            ElseIf anyCenter() Then
                xloc = (currentControl.Size.Width / 2) - (crGCtl.Image.Width / 2)
                ' The horizontal shift by text width applies only in horizontal orientation.
                If parms.Orientation = Orientation.Horizontal Then
                    If (crGCtl.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText) Then
                        xloc -= e.Graphics.MeasureString(currentControl.Text, currentControl.Font, cr1.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                    ElseIf (crGCtl.TextImageRelation = Windows.Forms.TextImageRelation.TextBeforeImage) Then
                        xloc += e.Graphics.MeasureString(currentControl.Text, currentControl.Font, cr1.Size, Painter.StringFormatForAlignment(crGCtl.TextAlign)).Width
                    End If
                Else
                End If
            ElseIf anyRight() Then
                xloc = currentControl.Size.Width - (crGCtl.Image.Width + currentControl.Padding.Right + crGCtl.Parameters.BorderWidth)
            End If
            ' The position is clamped into the client rectangle. The upper bound is applied last,
            ' so an image wider than the control ends up at a negative X. For example, a width of
            ' 50 and an image width of 64 gives -14.
            If xloc < 0 Then xloc = 0
            If xloc > cr1.Width - crGCtl.Image.Width Then xloc = cr1.Width - crGCtl.Image.Width
            If yloc < 0 Then yloc = 0
            If yloc > cr1.Height - crGCtl.Image.Height Then yloc = cr1.Height - crGCtl.Image.Height

            Dim imgAttr As ImageAttributes = New ImageAttributes()

            ' Create a color matrix object
            Dim matrix As ColorMatrix = New ColorMatrix()

            ' The pressed offset is applied after clamping, so a pressed image at the far edge can
            ' extend 2 pixels past it.
            If Mstatus = MouseStatusType.Down Then
                xloc += 2
                yloc += 2
            End If
            If currentControl.Enabled Then
                e.Graphics.DrawImage(crGCtl.Image, xloc, yloc, crGCtl.Image.Width, crGCtl.Image.Height)
            Else
                ' A disabled control gets the grayed system rendering of the image, drawn at the
                ' same position with a gray background reference.
                ControlPaint.DrawImageDisabled(e.Graphics, crGCtl.Image, xloc, yloc, Color.Gray)
            End If
            imgAttr.Dispose()

        End Sub

        ''' <summary>
        ''' Draws WaterMarkText with a soft shadow, using opacities and colours from WaterMarkTheme.
        ''' It does nothing when the text is Nothing or empty.
        ''' </summary>
        Public Overrides Sub DrawWaterMark(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            If Not crGCtl.WaterMarkText Is Nothing AndAlso crGCtl.WaterMarkText <> "" Then

            Else
                Exit Sub
            End If
            Dim g As Graphics = e.Graphics
            Dim crec As Rectangle = ActualRec
            Dim markColor As Color = crGCtl.Parameters.WaterMarkTheme.ForeColor
            Dim shadowColor As Color
            ' Without a ShadowForeColor, the shadow colour gets alpha 0, so the shadow pass draws
            ' nothing visible.
            If crGCtl.Parameters.WaterMarkTheme.ShadowForeColor <> Color.Empty Then
                shadowColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.ShadowOpacity, crGCtl.Parameters.WaterMarkTheme.ShadowForeColor)
            Else
                shadowColor = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
            End If
            If markColor = Color.Empty Then
                ' FontOpacity becomes the alpha of the watermark colour in both branches.
                ' Color.FromArgb throws if an opacity is outside 0 to 255.
                markColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
            Else
                markColor = Color.FromArgb(crGCtl.Parameters.WaterMarkTheme.FontOpacity, crGCtl.Parameters.WaterMarkTheme.ForeColor)
            End If
            Dim fnt As Font
            If crGCtl.Parameters.WaterMarkTheme.Font Is Nothing Then
                fnt = currentControl.Font
            Else
                fnt = crGCtl.Parameters.WaterMarkTheme.Font
            End If
            ' The shadow offset scales with font size: an 8.5 pt font gives 1 pixel, a 17 pt font
            ' gives 2.
            Dim offset As Single = fnt.Size / 8.5
            Dim SF As StringFormat = Painter.CreateStringFormat(crGCtl.WaterMarkText, currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)

            If crGCtl.Parameters.UseCompatibletextRendering Then
                Dim foreBrush As New SolidBrush(markColor)
                ' Left- and right-aligned text moves 1 pixel left. The width grows by 1 in every
                ' case, so the last glyph is not clipped.
                If ((crGCtl.Parameters.WaterMarkTheme.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = CType(0, ContentAlignment)) Then
                    crec.X -= 1
                End If
                crec.Width += 1
                ' The shadow rectangle is the text rectangle moved and enlarged by the offset. The
                ' shadow is drawn first, so the main text lands on top of it.
                Dim rec As New RectangleF(crec.X + offset, crec.Y + offset, crec.Width + offset, crec.Height + offset)
                Using shadowBrush As New SolidBrush(shadowColor)
                    g.DrawString(crGCtl.WaterMarkText, fnt, shadowBrush, rec, SF)
                End Using
                g.DrawString(crGCtl.WaterMarkText, fnt, foreBrush, crec, SF)
                foreBrush.Dispose()
            Else
                Dim textFlags As TextFormatFlags = Painter.CreateTextFormatFlags(currentControl, crGCtl.Parameters.WaterMarkTheme.TextAlign, False, crGCtl.Parameters.UseMnemonic)
                ' A disabled control draws the watermark with the theme ForeColor as it stands,
                ' without the FontOpacity alpha and without a shadow.
                If Not currentControl.Enabled Then
                    If Application.RenderWithVisualStyles Then
                        TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, crec, crGCtl.Parameters.WaterMarkTheme.ForeColor, textFlags)
                    Else
                        crec.Offset(1, 1)
                        crec.Offset(-1, -1)
                        TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, crec, crGCtl.Parameters.WaterMarkTheme.ForeColor, textFlags)
                    End If
                Else
                    ' In the enabled GDI path the shadow still goes through Graphics.DrawString.
                    ' Only the main text uses TextRenderer, with the alpha-adjusted markColor.
                    Dim rec As New RectangleF(crec.X + offset, crec.Y + offset, crec.Width + offset, crec.Height + offset)
                    Using shadowBrush As New SolidBrush(shadowColor)
                        g.DrawString(crGCtl.WaterMarkText, fnt, shadowBrush, rec, SF)
                    End Using
                    TextRenderer.DrawText(g, crGCtl.WaterMarkText, fnt, crec, markColor, textFlags)
                End If
            End If
            SF.Dispose()
        End Sub

        ''' <summary>
        ''' Works out the text rectangle and hands it to the GDI+ or GDI drawing routine, depending
        ''' on UseCompatibletextRendering. In vertical orientation it rotates the Graphics first and
        ''' restores the saved state afterwards.
        ''' </summary>
        Public Overrides Sub DrawText(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            Dim foreColor As Color = crGCtl.Parameters.CrTheme.ForeColor
            Dim fnt As Font = currentControl.Font
            Dim txt As String = currentControl.Text

            Dim addFromTop As Single = 0
            ' While the mouse is down with UseMouseDownEffect on, the value is added to the
            ' rectangle's X, so the text moves 2 pixels right.
            If parms.UseMouseDownEffect AndAlso Mstatus = MouseStatusType.Down Then addFromTop = 2
            Dim crec As Rectangle = currentControl.ClientRectangle
            Dim ed As New Rectangle()
            Dim gTop As Single
            ' The same inset, BufferX plus twice BorderWidth, is taken from every side. With
            ' BufferX 3, BorderWidth 1 and a 100x30 client, ed is (5, 5, 90, 20).
            Dim gBottom As Single = BufferX
            gBottom += parms.BorderWidth * 2
            Dim gbottomDown As Single = crec.Height - gBottom * 2
            ed = New Rectangle(crec.X + gBottom + addFromTop, gTop + gBottom, crec.Width - gBottom * 2, gbottomDown)
            Dim state As Drawing2D.GraphicsState = e.Graphics.Save()
            If crGCtl.Parameters.Orientation = Orientation.Vertical Then
                ' The graphics state is restored once the text is drawn, so the watermark drawn
                ' later in the same paint pass is not rotated.
                ' Translating by the height first keeps the 270 degree rotation inside the
                ' control, and the text reads bottom to top.
                e.Graphics.TranslateTransform(0, currentControl.Height)
                e.Graphics.RotateTransform(270)
                ' Width and height are swapped so the rectangle fits the rotated coordinate space,
                ' where the control's height runs along the text.
                gbottomDown = ed.Height
                ed.Height = ed.Width
                ed.Width = gbottomDown
                gbottomDown = ed.X
            Else
                ' Only horizontal layout removes the image's room from the text rectangle.
                ParseTextRec(e, ed)

            End If
            If crGCtl.Parameters.UseCompatibletextRendering Then
                DrawTextCompatiblity(txt, fnt, foreColor, ed, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
            Else
                DrawTextNotCompatiblity(txt, fnt, foreColor, ed, currentControl, e, ColorData, crGCtl.Parameters.UseMnemonic, 0)
            End If
            e.Graphics.Restore(state)
        End Sub

        ''' <summary>
        ''' Draws text with TextRenderer (GDI). When disabled it draws without a shadow: a single
        ''' buttonShadow pass under visual styles, otherwise an embossed pair. When enabled it draws
        ''' the shadow first, then the text in colour c.
        ''' </summary>
        Friend Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, crLoc As Integer)
            Dim g As Graphics = e.Graphics
            Dim textFlags As TextFormatFlags = Painter.CreateTextFormatFlags(Ctl, crGCtl.TextAlign, False, UseMnemonic)

            If Not Ctl.Enabled Then
                If Application.RenderWithVisualStyles Then
                    TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, textFlags)
                Else
                    ' Classic embossed look: a highlight copy offset 1 pixel down-right, then the
                    ' shadow-coloured copy at the original position.
                    textBounds.Offset(1, 1)
                    TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.highlight, textFlags)
                    textBounds.Offset(-1, -1)
                    TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, textFlags)
                End If
            Else
                Dim textFormat As StringFormat = Painter.CreateStringFormat(Ctl, crGCtl.TextAlign, False)
                Try
                    ' The shadow takes the fnt argument, while the main text always uses Ctl.Font.
                    DrawShadowTextNoCompatibale(e, drawTxt, textBounds, crGCtl.Parameters.UseCompatibletextRendering, fnt, c, textFlags)
                    TextRenderer.DrawText(g, drawTxt, Ctl.Font, textBounds, c, textFlags)

                Finally
                    If Not textFormat Is Nothing Then
                        textFormat.Dispose()
                    End If
                End Try
            End If
        End Sub
        ''' <summary>
        ''' Draws text with Graphics.DrawString (GDI+), using the theme's StringFormat. That format
        ''' belongs to the theme and is not disposed here.
        ''' </summary>
        Friend Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As PaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, crLoc As Integer)
            Dim g As Graphics = e.Graphics
            Dim sf As StringFormat = crGCtl.Parameters.CrTheme.stFormat

            ' Text that is not centre-aligned moves 1 pixel left and 1 pixel down.
            If (crGCtl.TextAlign And (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = CType(0, ContentAlignment) Then
                textBounds.X -= 1
                textBounds.Y += 1
            End If
            If Not Ctl.Enabled Then
                textBounds.Offset(1, 1)
                Using textBrush As New System.Drawing.SolidBrush(colors.highlight)
                    g.DrawString(drawTxt, Ctl.Font, textBrush, textBounds, sf)
                    textBounds.Offset(-1, -1)
                    textBrush.Color = colors.buttonShadow
                    g.DrawString(drawTxt, Ctl.Font, textBrush, textBounds, sf)
                End Using
            Else
                Dim layoutRectangle As New RectangleF(textBounds.X, textBounds.Y, textBounds.Width, textBounds.Height)
                Dim foreBrush As Brush
                ' System colours use the shared brushes from SystemBrushes, which must not be
                ' disposed. Only a SolidBrush created here is disposed below.
                If c.IsSystemColor Then
                    foreBrush = System.Drawing.SystemBrushes.FromSystemColor(c)
                Else
                    foreBrush = New SolidBrush(c)
                End If
                DrawShadowText(e, drawTxt, layoutRectangle, True, fnt, c, sf)
                g.DrawString(drawTxt, Ctl.Font, foreBrush, layoutRectangle, sf)

                If Not c.IsSystemColor Then
                    foreBrush.Dispose()
                End If
            End If
        End Sub
        ''' <summary>
        ''' Narrows the text rectangle by the image's size on the side given by TextImageRelation.
        ''' Each reduction is capped at the control's own size. The rectangle is passed ByRef and
        ''' changed in place.
        ''' </summary>
        Private Sub ParseTextRecVertical(ByVal e As System.Windows.Forms.PaintEventArgs, ByRef recf As Rectangle)
            If Not crGCtl.Image Is Nothing Then
                Select Case crGCtl.ImageAlign
                    ' With the image aligned top-left or top-right the method returns at once. The
                    ' rectangle is left untouched, and the LastLft shift below is skipped as well.
                    Case ContentAlignment.TopLeft, ContentAlignment.TopRight
                        Return
                    Case Else
                End Select
                Select Case crGCtl.TextImageRelation
                    Case Windows.Forms.TextImageRelation.ImageAboveText
                        recf.Y += IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                        recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)

                    Case Windows.Forms.TextImageRelation.ImageBeforeText
                        recf.X += IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                        recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)

                    Case Windows.Forms.TextImageRelation.TextAboveImage
                        recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                    Case Windows.Forms.TextImageRelation.TextBeforeImage
                        recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                End Select
            End If
            ' Every other path ends by moving the left edge right by LastLft while keeping the
            ' right edge fixed.
            recf.X += LastLft
            recf.Width -= LastLft
        End Sub
        ''' <summary>
        ''' The horizontal-layout counterpart, with the same rules. For a 30-pixel-high control with
        ''' a 48-pixel image and ImageAboveText, Y moves down by 30 and Height shrinks by 30. For a
        ''' smaller image, both change by the image height.
        ''' </summary>
        Private Sub ParseTextRec(ByVal e As System.Windows.Forms.PaintEventArgs, ByRef recf As Rectangle)
            If Not crGCtl.Image Is Nothing Then
                Select Case crGCtl.ImageAlign
                    Case ContentAlignment.TopLeft, ContentAlignment.TopRight
                        Return
                    Case Else
                End Select
                Select Case crGCtl.TextImageRelation
                    Case Windows.Forms.TextImageRelation.ImageAboveText
                        recf.Y += IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                        recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)

                    Case Windows.Forms.TextImageRelation.ImageBeforeText
                        recf.X += IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                        recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)

                    Case Windows.Forms.TextImageRelation.TextAboveImage
                        recf.Height -= IIf(currentControl.Height < crGCtl.Image.Height, currentControl.Height, crGCtl.Image.Height)
                    Case Windows.Forms.TextImageRelation.TextBeforeImage
                        recf.Width -= IIf(currentControl.Width < crGCtl.Image.Width, currentControl.Width, crGCtl.Image.Width)
                End Select
            End If
            recf.X += LastLft
            recf.Width -= LastLft
        End Sub

        ''' <summary>
        ''' Only checks the sender. No pixels are drawn here; the background is filled by
        ''' DrawBackground during OnPaint.
        ''' </summary>
        Public Overrides Sub OnPaintBackground(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            Try
                ValidateBaseControl(sender)

            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' The order sets the stacking: background, image, check box image, text, then watermark on
        ''' top. SetCrColorTheme runs before any drawing, so every step reads the current theme.
        ''' </summary>
        Public Overrides Sub OnPaint(sender As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs)
            Try
                ValidateBaseControl(sender)
                SetCrColorTheme()
                ValidateTheme()
                DrawBackground(sender, e)
                DrawImage(sender, e)
                DrawCheckBoxImage(e, Mstatus)
                DrawText(sender, e)
                DrawWaterMark(sender, e)
            Catch ex As Exception
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Covers the right border with the last background brush when the theme turns that border
        ''' off. The strip starts BorderWidth above the top and is 5 times BorderWidth wide.
        ''' Unchecked with width 100 and BorderWidth 2, it spans X 96 to 106. Checked, it starts
        ''' RoundSize pixels from the right edge. Nothing is drawn until DrawBackground has set
        ''' lastBrush.
        ''' </summary>
        Private Sub HideBorders(e As PaintEventArgs)
            If IsChecked Then
                If Not parms.CrTheme.DrawRightBorder Then
                    Dim bk As New Rectangle(currentControl.Width - RoundSize, -parms.BorderWidth, parms.BorderWidth * 5, currentControl.Height)
                    If Not lastBrush Is Nothing Then
                        e.Graphics.FillRectangle(lastBrush, bk)
                    End If
                End If

            Else
                If Not parms.CrTheme.DrawRightBorder Then
                    Dim bk As New Rectangle(currentControl.Width - parms.BorderWidth * 2, -parms.BorderWidth, parms.BorderWidth * 5, currentControl.Height)
                    If Not lastBrush Is Nothing Then
                        e.Graphics.FillRectangle(lastBrush, bk)
                    End If
                End If
            End If

        End Sub
        Private Sub ValidateTheme()
     
        End Sub
    End Class
 
End Namespace
