' Static drawing helpers for the faded controls. They turn ContentAlignment values into GDI+
' StringFormat settings or TextRenderer flags, draw control text, watermark text and drop shadows,
' and fill backgrounds with solid, linear or path gradients. DrawText builds the text rectangle
' from the paint arguments, then passes it to a DrawString-based or a TextRenderer-based routine,
' and either may draw a shadow first through DrawShadowText. PaintRoundedRectangle stores corner
' rectangles and an inner rectangle on the event arguments before PaintPathGradients runs, and
' GetBorderPath reads those same stored rectangles, so the rounded shape must be built first. One
' shared dictionary caches solid brushes by color for every caller.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Class Painter
    ''' <summary>
    ''' Shared by every caller for the life of the process; a brush returned from here is reused by
    ''' later draws of the same color, so the code that receives one does not dispose it.
    ''' </summary>
    Private Shared m_DicBrushes As New Dictionary(Of Color, Brush)
    ''' <summary>
    ''' Inverts each RGB channel, e.g. (10, 200, 255) becomes (245, 55, 0); the three-argument
    ''' FromArgb makes the result fully opaque whatever the source alpha was.
    ''' </summary>
    Public Shared Function GetOppositeColor(ByVal Clr As Color) As Color
        Return Color.FromArgb(255 - Clr.R, 255 - Clr.G, 255 - Clr.B)
    End Function
    ''' <summary>
    ''' Each mask ORs the three ContentAlignment values of one row or column; ContentAlignment
    ''' members are distinct single bits, so ANDing an alignment with a mask tests row or column
    ''' membership in one step.
    ''' </summary>
    Private Shared ReadOnly anyRight As ContentAlignment = ContentAlignment.BottomRight Or ContentAlignment.MiddleRight Or ContentAlignment.TopRight
    Private Shared ReadOnly anyBottom As ContentAlignment = ContentAlignment.BottomCenter Or ContentAlignment.BottomLeft Or ContentAlignment.BottomRight
    Private Shared ReadOnly anyTop As ContentAlignment = ContentAlignment.TopCenter Or ContentAlignment.TopLeft Or ContentAlignment.TopRight
    Private Shared ReadOnly anyCenter As ContentAlignment = ContentAlignment.BottomCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.TopCenter
    Private Shared ReadOnly anyMiddle As ContentAlignment = ContentAlignment.MiddleCenter Or ContentAlignment.MiddleLeft Or ContentAlignment.MiddleRight

    ''' <summary>
    ''' Joins the vertical and horizontal TextRenderer flags for one alignment, e.g. BottomRight
    ''' gives Bottom Or Right, while TopLeft adds nothing beyond Default because top and left are
    ''' the zero-valued flags.
    ''' </summary>
    Friend Shared Function TextFormatFlagsForAlignmentGDI(ByVal align As ContentAlignment) As TextFormatFlags
        Dim flags As TextFormatFlags = TextFormatFlags.[Default]
        flags = flags Or Painter.TranslateAlignmentForGDI(align)
        Return flags Or Painter.TranslateLineAlignmentForGDI(align)
    End Function
    ''' <summary>
    ''' Maps the horizontal column: right-column alignments give Right, center-column ones give
    ''' HorizontalCenter, and left-column ones fall through to Default.
    ''' </summary>
    Friend Shared Function TranslateLineAlignmentForGDI(ByVal align As ContentAlignment) As TextFormatFlags
        If (align And Painter.anyRight) <> 0 Then
            Return TextFormatFlags.Right
        End If
        If (align And Painter.anyCenter) <> 0 Then
            Return TextFormatFlags.HorizontalCenter
        End If
        Return TextFormatFlags.[Default]
    End Function
    ''' <summary>
    ''' Maps the vertical row: bottom-row alignments give Bottom, middle-row ones give
    ''' VerticalCenter, and top-row ones fall through to Default.
    ''' </summary>
    Friend Shared Function TranslateAlignmentForGDI(ByVal align As ContentAlignment) As TextFormatFlags
        If (align And Painter.anyBottom) <> 0 Then
            Return TextFormatFlags.Bottom
        End If
        If (align And Painter.anyMiddle) <> 0 Then
            Return TextFormatFlags.VerticalCenter
        End If
        Return TextFormatFlags.[Default]
    End Function

    ''' <summary>
    ''' Draws the watermark text with an optional offset shadow, choosing GDI+ DrawString or GDI
    ''' TextRenderer by UseCompatibleTextRendering; disabled controls in the TextRenderer path get
    ''' no shadow and use the ColorData colors instead.
    ''' </summary>
    Friend Shared Sub DrawWaterMarkText(ByVal Ctl As IFadeControl, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal UseCompatibleTextRendering As Boolean, ByVal Enabled As Boolean)
        Dim gr As Graphics = e.Graphics
        Dim textBounds As Rectangle = e.ActualRec
        Dim foreColor As Color = Ctl.FadeApperance.WaterMarkFontStyle.ForeColor
        Dim shadowColor As Color

        ' With no shadow color configured, the shadow color gets alpha 0, so the shadow pass below
        ' still runs but paints nothing visible.
        If Ctl.FadeApperance.WaterMarkFontStyle.ShadowForeColor <> Color.Empty Then
            shadowColor = Color.FromArgb(Ctl.FadeApperance.WaterMarkFontStyle.ShadowOpacity, Ctl.FadeApperance.WaterMarkFontStyle.ShadowForeColor)
        Else
            shadowColor = Color.FromArgb(0, FadedApperance.DefaultWaterMarkShadowForeColor)
        End If

        ' FontOpacity becomes the alpha of either the default watermark color or the configured
        ' one, so the watermark is translucent in both cases.
        If foreColor = Color.Empty Then
            foreColor = Color.FromArgb(Ctl.FadeApperance.WaterMarkFontStyle.FontOpacity, FadedApperance.DefaultWaterMarkForeColor)
        Else : foreColor = Color.FromArgb(Ctl.FadeApperance.WaterMarkFontStyle.FontOpacity, Ctl.FadeApperance.WaterMarkFontStyle.ForeColor)
        End If

        Dim fnt As Font = Ctl.FadeApperance.WaterMarkFontStyle.Font
        If fnt Is Nothing Then
            fnt = Ctl.Font
        End If
        ' The shadow offset grows with the font, e.g. a 17-point font gives 17 / 8.5 = 2 units
        ' right and down.
        Dim shadowOffset As Single = fnt.Size / 8.5

        Dim format As StringFormat = Painter.CreateWaterMarkFormat(Ctl.FadeApperance)
        If UseCompatibleTextRendering Then

            Dim foreBrush As Brush = New SolidBrush(foreColor)

            ' When the watermark alignment is in no left column, the box moves one pixel left; it
            ' is widened by one pixel in every case.
            If ((Ctl.FadeApperance.WaterMarkFontStyle.TextAlign And _
                (ContentAlignment.TopLeft Or ContentAlignment.MiddleLeft Or ContentAlignment.BottomLeft)) = 0) Then
                textBounds.X -= 1
            End If
            textBounds.Width += 1

            ' The shadow box is moved by the offset and also enlarged by it, so the shifted text
            ' is not clipped at the right or bottom edge.
            Dim drawBounds As New RectangleF(textBounds.X + shadowOffset, textBounds.Y + shadowOffset, textBounds.Width + shadowOffset, textBounds.Height + shadowOffset)

            ' The shadow is drawn first so the main text painted next covers it.
            Using shadowBrush As New SolidBrush(shadowColor)
                gr.DrawString(Ctl.FadeApperance.WaterMarkText, fnt, shadowBrush, drawBounds, format)
            End Using
            gr.DrawString(Ctl.FadeApperance.WaterMarkText, fnt, foreBrush, textBounds, format)
            foreBrush.Dispose()
        Else


            Dim flags As TextFormatFlags = CreateTextFormatFlags(Ctl, Ctl.FadeApperance.WaterMarkFontStyle.TextAlign, False, UseMnemonic)

            ' Disabled text: with visual styles it is one pass in the button shadow color;
            ' otherwise a highlight copy at +1,+1 sits under a button-shadow copy at the original
            ' spot, giving an engraved look.
            If Not Enabled Then
                If Application.RenderWithVisualStyles Then
                    TextRenderer.DrawText(gr, Ctl.FadeApperance.WaterMarkText, fnt, textBounds, colors.buttonShadow, flags)
                Else
                    textBounds.Offset(1, 1)
                    TextRenderer.DrawText(gr, Ctl.FadeApperance.WaterMarkText, fnt, textBounds, colors.highlight, flags)
                    textBounds.Offset(-1, -1)
                    TextRenderer.DrawText(gr, Ctl.FadeApperance.WaterMarkText, fnt, textBounds, colors.buttonShadow, flags)
                End If
            Else

                ' Enabled text: the shadow goes through GDI+ DrawString with the StringFormat,
                ' while the main text goes through TextRenderer with the flags built above.
                Dim drawBounds As New RectangleF(textBounds.X + shadowOffset, textBounds.Y + shadowOffset, textBounds.Width + shadowOffset, textBounds.Height + shadowOffset)

                Using shadowBrush As New SolidBrush(shadowColor)
                    gr.DrawString(Ctl.FadeApperance.WaterMarkText, fnt, shadowBrush, drawBounds, format)
                End Using
                TextRenderer.DrawText(gr, Ctl.FadeApperance.WaterMarkText, fnt, textBounds, foreColor, flags)
            End If
        End If
    End Sub


    Private Shared Sub DrawSelectionCursor(ByVal e As FadePaintEventArgs, ByVal drawTxt As String, ByVal MainTxtBounds As RectangleF, ByVal UseCompatTxtRendring As Boolean, ByVal fnt As Font, ByVal forecolor As Color, ByVal format As StringFormat)
    End Sub

    ''' <summary>
    ''' Draws only a shadow behind text; nothing happens unless the TextStyle has a shadow color,
    ''' and after DrawSelectionCursor runs, nothing more is drawn unless IsShadow is set.
    ''' </summary>
    Friend Shared Sub DrawShadowText(ByVal e As FadePaintEventArgs, ByVal drawTxt As String, ByVal MainTxtBounds As RectangleF, ByVal UseCompatTxtRendring As Boolean, ByVal fnt As Font, ByVal forecolor As Color, ByVal format As StringFormat)
        If e.FadeApperance.TextStyle.ShadowForeColor = Color.Empty Then
            Exit Sub
        End If

        DrawSelectionCursor(e, drawTxt, MainTxtBounds, UseCompatTxtRendring, fnt, forecolor, format)

        If Not e.FadeApperance.TextStyle.IsShadow Then
            Exit Sub
        End If


        Dim gr As Graphics = e.Graphics
        Dim shadowOffset As Single = fnt.Size / 8.5
        ' ShadowOpacity supplies the alpha, so the shadow can be partly transparent over the
        ' background.
        Dim shadowColor As Color = Color.FromArgb(e.FadeApperance.TextStyle.ShadowOpacity, e.FadeApperance.TextStyle.ShadowForeColor)

        ' Same rule as the watermark shadow: move the box right and down by fnt.Size / 8.5 and
        ' widen it by the same amount.
        Dim MainTextBoundsF As RectangleF = New RectangleF(MainTxtBounds.X + shadowOffset, MainTxtBounds.Y + shadowOffset, _
        MainTxtBounds.Width + shadowOffset, MainTxtBounds.Height + shadowOffset)

        Using shadowBrush As New SolidBrush(shadowColor)
            ' Both branches draw through GDI+ DrawString into the same offset box, so the shadow
            ' looks the same whichever renderer the main text uses.
            If UseCompatTxtRendring Then
                gr.DrawString(drawTxt, fnt, shadowBrush, MainTextBoundsF, format)
            Else
                MainTextBoundsF = New RectangleF(MainTxtBounds.X + shadowOffset, MainTxtBounds.Y + shadowOffset, _
                MainTxtBounds.Width + shadowOffset, MainTxtBounds.Height + shadowOffset)
                gr.DrawString(drawTxt, fnt, shadowBrush, MainTextBoundsF, format)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Float overload: when an image is set, shifts or narrows the text box according to
    ''' TextImageRelation; TextAboveImage and Overlay leave it unchanged.
    ''' </summary>
    Private Shared Sub ParseTextRec(ByVal e As FadePaintEventArgs, ByRef recf As RectangleF)
        If e.FadeApperance.Image Is Nothing Then
            Return
        End If
        Select Case e.FadeApperance.TextImageRelation
            Case TextImageRelation.ImageAboveText
                recf.Y += e.ImageRectangle.Y
            Case TextImageRelation.TextAboveImage
            Case TextImageRelation.ImageBeforeText
                recf.X += e.ImageRectangle.Width

            Case TextImageRelation.Overlay

            Case TextImageRelation.TextBeforeImage
                recf.Width -= e.ImageRectangle.Width

        End Select
    End Sub
    ''' <summary>
    ''' Integer overload used by DrawText: when an image is set, moves the text start past the image
    ''' and shrinks the size by the same amount, so the far edge stays put.
    ''' </summary>
    Private Shared Sub ParseTextRec(ByVal e As FadePaintEventArgs, ByRef recf As Rectangle)
        If Not e.FadeApperance.Image Is Nothing Then
            Dim align = CType(e.FadeApperance.Control.ImageAlign, ContentAlignment)
            ' Images aligned top-left or top-right leave the text box untouched, whatever
            ' TextImageRelation says.
            If align = ContentAlignment.TopLeft Or align = ContentAlignment.TopRight Then
                Return
            End If
            Select Case e.FadeApperance.TextImageRelation
                Case TextImageRelation.ImageAboveText
                    recf.Y += e.FadeApperance.Image.Height
                    recf.Height -= e.FadeApperance.Image.Height
                Case TextImageRelation.TextAboveImage
                Case TextImageRelation.ImageBeforeText
                    ' E.g. a 16-pixel-wide image with a box at X 4, width 100 gives X 20, width
                    ' 84.
                    recf.X += e.FadeApperance.Image.Width
                    recf.Width -= e.FadeApperance.Image.Width
                Case TextImageRelation.Overlay

                Case TextImageRelation.TextBeforeImage
                    recf.Width -= e.FadeApperance.Image.Width
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Convenience overload that passes -1 for crLoc.
    ''' </summary>
    Friend Shared Sub DrawText(ByVal Ctl As Control, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseCompatibletextRendering As Boolean, ByVal UseMnemonic As Boolean)
        DrawText(Ctl, e, colors, UseCompatibletextRendering, UseMnemonic, -1)
    End Sub


    ''' <summary>
    ''' GDI+ text path: draws the prepared text with DrawString, either engraved for a disabled
    ''' control or with an optional shadow and a cached or system brush.
    ''' </summary>
    Friend Shared Sub DrawTextCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim gr As Graphics = e.Graphics
        Dim paintShadow As Boolean = FadedApperance.PaintTextShadaw

        Using Format As StringFormat = Painter.CreateStringFormat(Ctl, e.FadeApperance.TextAlign, False)
            Dim finalBrush As Brush
            Dim rcBack As RectangleF
            Dim drawBounds As String
            ' A clone is kept on the event arguments because the StringFormat in this Using block
            ' is disposed when the block ends.
            e.TextFormat = CType(Format.Clone(), StringFormat)

            ' Here the one-pixel left shift applies when the alignment is in no center column; the
            ' extra pixel of width is always added.
            If ((e.FadeApperance.TextAlign And _
                (ContentAlignment.TopCenter Or ContentAlignment.MiddleCenter Or ContentAlignment.BottomCenter)) = 0) Then
                textBounds.X -= 1
            End If
            textBounds.Width += 1

            ' The engraved disabled look is drawn only when the shared PaintTextShadaw setting is
            ' on and the control is disabled.
            If ((paintShadow AndAlso Not Ctl.Enabled)) Then

                textBounds.Offset(1, 1)
                Using brush1 As New SolidBrush(colors.highlight)
                    gr.DrawString(drawTxt, Ctl.Font, brush1, textBounds, Format)
                    textBounds.Offset(-1, -1)
                    brush1.Color = colors.buttonShadow
                    gr.DrawString(drawTxt, Ctl.Font, brush1, textBounds, Format)
                    ' Returning inside the Using blocks still disposes both the brush and the
                    ' StringFormat.
                    Return
                End Using

            Else
                drawBounds = drawTxt
                rcBack = textBounds
                ' System colors map to framework-owned SystemBrushes; every other color comes from
                ' the shared cache, so neither brush is disposed here.
                If c.IsSystemColor Then
                    finalBrush = SystemBrushes.FromSystemColor(c)
                Else : finalBrush = Painter.BrushFromCache(c)
                End If


                ' The shadow is drawn before the main text so the text ends up on top; the shadow
                ' uses the TextStyle font while the text below uses Ctl.Font.
                DrawShadowText(e, drawTxt, rcBack, True, fnt, c, Format)

                gr.DrawString(drawBounds, Ctl.Font, finalBrush, rcBack, Format)
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Returns the cached brush for a color; the first request for a color misses, creates a
    ''' SolidBrush, stores it, and later requests for that color return the same instance.
    ''' </summary>
    Private Shared Function BrushFromCache(ByVal c As Color) As Brush
        Try
            Return m_DicBrushes.Item(c)
        Catch ex As KeyNotFoundException
            BrushFromCache = New SolidBrush(c)
            m_DicBrushes.Add(c, BrushFromCache)
        End Try
    End Function
    ''' <summary>
    ''' GDI text path: draws with TextRenderer using flags from CreateTextFormatFlags, engraved for
    ''' a disabled control or after an optional GDI+ shadow.
    ''' </summary>
    Friend Shared Sub DrawTextNotCompatiblity(ByVal drawTxt As String, ByVal fnt As Font, ByVal c As Color, ByVal textBounds As Rectangle, ByVal Ctl As Control, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)


        Dim gr As Graphics = e.Graphics
        Dim flags As TextFormatFlags = CreateTextFormatFlags(Ctl, e.FadeApperance.TextAlign, False, UseMnemonic)

        Dim paintShadow As Boolean = FadedApperance.PaintTextShadaw

        ' Same disabled rules as the watermark: one button-shadow pass with visual styles,
        ' otherwise a highlight copy at +1,+1 under a button-shadow copy.
        If (paintShadow AndAlso Not Ctl.Enabled) Then
            If Application.RenderWithVisualStyles Then
                TextRenderer.DrawText(gr, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            Else
                textBounds.Offset(1, 1)
                TextRenderer.DrawText(gr, drawTxt, Ctl.Font, textBounds, colors.highlight, flags)
                textBounds.Offset(-1, -1)
                TextRenderer.DrawText(gr, drawTxt, Ctl.Font, textBounds, colors.buttonShadow, flags)
            End If
        Else

            ' A StringFormat is still built here because DrawShadowText draws the shadow with GDI+
            ' DrawString, even though the main text uses TextRenderer.
            Using format As StringFormat = Painter.CreateStringFormat(Ctl, e.FadeApperance.TextAlign, False)
                DrawShadowText(e, drawTxt, textBounds, False, fnt, c, format)
                TextRenderer.DrawText(gr, drawTxt, Ctl.Font, textBounds, c, flags)
            End Using

        End If

        If crLoc > 0 Then

        End If

    End Sub

    ''' <summary>
    ''' Main text entry point: resolves color, font and displayed string, fits the rectangle inside
    ''' the border and any image, then calls the GDI+ or GDI text routine.
    ''' </summary>
    Friend Shared Sub DrawText(ByVal Ctl As Control, ByVal e As FadePaintEventArgs, ByVal colors As ColorData, ByVal UseCompatibletextRendering As Boolean, ByVal UseMnemonic As Boolean, ByVal crLoc As Integer)
        Dim gr As Graphics = e.Graphics
        Dim c As Color = e.FadeApperance.ForeColor

        ' A fore color set in the color table takes precedence over the appearance's fore color.
        Dim Cstyle = e.CTable
        If Cstyle.ForeColor <> Color.Empty Then
            c = e.CTable.ForeColor
        End If

        Dim fnt As Font = e.FadeApperance.TextStyle.Font
        If fnt Is Nothing Then
            fnt = Ctl.Font
        End If

        ' The shadow offset depends on the TextStyle font, or on the control font when the style
        ' sets none.
        Dim shadowOffset As Single = fnt.Size / 8.5
        Dim drawTxt As String = Ctl.Text


        ' Masks the text with one PasswordChar per character, e.g. "abc" with "*" becomes "***"; a
        ' password char that trims to empty leaves the text visible.
        If e.PasswordChar.Trim <> "" Then
            Dim iLen = drawTxt.Length
            drawTxt = ""
            For i = 1 To iLen
                drawTxt = drawTxt & e.PasswordChar
            Next
        End If


        Dim pushOffset As Single = 0
        ' While the mouse is down the text moves 2 units right and down, so a pressed control
        ' shows its text shifted.
        If e.MouseStatus = MouseStatusType.Down Then
            pushOffset = 2.0

        End If
        Dim textBounds As Rectangle = e.ActualRec
        Dim rcX As Single = e.BufferX

        ' Height loses twice the border width plus 4, e.g. height 30 with border 2 gives 30 - (4 +
        ' 4) = 22.
        Dim height As Single = textBounds.Height - ((CType(e.FadeApperance.BorderWidth * 2, Integer) + 4))
        ' The top edge sits 1 unit below the area, past the border, plus any pressed offset.
        Dim Y As Single = (textBounds.Y + 1) + pushOffset + e.FadeApperance.BorderWidth


        ' X moves by BufferX and the pressed offset, and width loses the border width and BufferY;
        ' e.g. X 0, BufferX 5, pressed gives X 7.
        textBounds = New Rectangle(CType(textBounds.X + rcX + pushOffset, Integer), CType(Y, Integer), textBounds.Width - e.FadeApperance.BorderWidth - e.BufferY, CType(height, Integer))

        ' The image adjustment runs after the border insets, so it works on the already shrunk
        ' box.
        ParseTextRec(e, textBounds)
        If UseCompatibletextRendering Then
            DrawTextCompatiblity(drawTxt, fnt, c, textBounds, Ctl, e, colors, UseMnemonic, crLoc)
        Else
            DrawTextNotCompatiblity(drawTxt, fnt, c, textBounds, Ctl, e, colors, UseMnemonic, crLoc)
        End If
    End Sub


    ''' <summary>
    ''' The watermark format takes its alignment from the watermark font style and its mnemonic
    ''' setting from the hosting control.
    ''' </summary>
    Friend Shared Function CreateWaterMarkFormat(ByVal Control As IFadedWaterMarkBase) As StringFormat
        Return CreateStringFormat(Control.WaterMarkText, Control.Control, Control.WaterMarkFontStyle.TextAlign, False, Control.Control.UseMnemonic)
    End Function

    ''' <summary>
    ''' Formats the control's own text; the showEllipsis argument is always False here.
    ''' </summary>
    Friend Shared Function CreateStringFormat(ByVal Control As Control, ByVal txtAlign As ContentAlignment, ByVal UseMenonic As Boolean) As StringFormat
        Return CreateStringFormat(Control.Text, Control, txtAlign, False, UseMenonic)
    End Function

    ''' <summary>
    ''' Builds a new StringFormat whose horizontal and vertical alignment come from one
    ''' ContentAlignment; the caller owns and disposes it.
    ''' </summary>
    Friend Shared Function StringFormatForAlignment(ByVal align As ContentAlignment) As StringFormat
        Dim format As New StringFormat()
        format.Alignment = Painter.TranslateAlignment(align)
        format.LineAlignment = Painter.TranslateLineAlignment(align)
        Return format
    End Function

    ''' <summary>
    ''' Vertical row to LineAlignment: bottom gives Far, middle gives Center, top gives Near.
    ''' </summary>
    Friend Shared Function TranslateLineAlignment(ByVal align As ContentAlignment) As StringAlignment
        If (align And Painter.anyBottom) <> 0 Then
            Return StringAlignment.Far
        End If
        If (align And Painter.anyMiddle) <> 0 Then
            Return StringAlignment.Center
        End If
        Return StringAlignment.Near
    End Function

    ''' <summary>
    ''' Horizontal column to Alignment: right gives Far, center gives Center, left gives Near.
    ''' </summary>
    Friend Shared Function TranslateAlignment(ByVal align As ContentAlignment) As StringAlignment
        If (align And Painter.anyRight) <> 0 Then
            Return StringAlignment.Far
        End If
        If (align And Painter.anyCenter) <> 0 Then
            Return StringAlignment.Center
        End If
        Return StringAlignment.Near
    End Function
    ''' <summary>
    ''' Adds right-to-left direction for RTL controls, ellipsis trimming with LineLimit on request,
    ''' a hidden or absent hotkey prefix, and trailing-space measuring for AutoSize controls.
    ''' </summary>
    Friend Shared Function CreateStringFormat(ByVal Txt As String, ByVal ctl As Control, ByVal textAlign As ContentAlignment, ByVal showEllipsis As Boolean, ByVal useMnemonic As Boolean) As StringFormat
        Dim format As StringFormat = Painter.StringFormatForAlignment(textAlign)
        If ctl.RightToLeft = RightToLeft.Yes Then format.FormatFlags = format.FormatFlags Or StringFormatFlags.DirectionRightToLeft
        If showEllipsis Then
            format.Trimming = StringTrimming.EllipsisCharacter
            format.FormatFlags = format.FormatFlags Or StringFormatFlags.LineLimit
        End If
        ' With mnemonics off, "&" is drawn literally; with them on, the "&" is removed and no
        ' underline is shown.
        If Not useMnemonic Then
            format.HotkeyPrefix = System.Drawing.Text.HotkeyPrefix.None
        Else
            format.HotkeyPrefix = HotkeyPrefix.Hide
        End If
        If ctl.AutoSize Then
            format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        End If
        Return format
    End Function

    ''' <summary>
    ''' For RTL controls the alignment is mirrored first, e.g. MiddleLeft becomes MiddleRight, and
    ''' TextBoxControl plus WordBreak make long text wrap within the box.
    ''' </summary>
    Friend Shared Function CreateTextFormatFlags(ByVal ctl As Control, ByVal textAlign As ContentAlignment, ByVal showEllipsis As Boolean, ByVal useMnemonic As Boolean) As TextFormatFlags
        textAlign = Painter.RtlTranslateContent(ctl, textAlign)
        Dim flags As TextFormatFlags = Painter.TextFormatFlagsForAlignmentGDI(textAlign) Or (TextFormatFlags.TextBoxControl Or TextFormatFlags.WordBreak)
        If showEllipsis Then
            flags = flags Or TextFormatFlags.EndEllipsis
        End If
        If ctl.RightToLeft = RightToLeft.Yes Then
            flags = flags Or TextFormatFlags.RightToLeft
        End If
        ' NoPrefix draws "&" literally; otherwise HidePrefix consumes it without underlining the
        ' next character.
        If Not useMnemonic Then
            Return flags Or TextFormatFlags.NoPrefix
        End If
        flags = flags Or TextFormatFlags.HidePrefix
        Return flags
    End Function
    ''' <summary>
    ''' Exact equality test, unlike the bit masks, so a value that combines several alignment flags
    ''' matches none of the three cases.
    ''' </summary>
    Friend Shared Function AnyTopAlign(ByVal align As ContentAlignment) As Boolean
        Select Case align
            Case ContentAlignment.TopCenter, ContentAlignment.TopLeft, ContentAlignment.TopRight
                Return True
            Case Else
                Return False
        End Select
    End Function
    Friend Shared Function AnyMiddleAlign(ByVal align As ContentAlignment) As Boolean
        Select Case align
            Case ContentAlignment.MiddleCenter, ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight
                Return True
            Case Else
                Return False
        End Select
    End Function
    Friend Shared Function AnyBottomAlign(ByVal align As ContentAlignment) As Boolean
        Select Case align
            Case ContentAlignment.BottomCenter, ContentAlignment.BottomLeft, ContentAlignment.BottomRight
                Return True
            Case Else
                Return False

        End Select
    End Function

    ''' <summary>
    ''' Mirrors left and right within the same row for RTL controls, e.g. BottomLeft becomes
    ''' BottomRight; center alignments and non-RTL controls come back unchanged.
    ''' </summary>
    Friend Shared Function RtlTranslateContent(ByVal ctl As Control, ByVal align As ContentAlignment) As ContentAlignment

        If RightToLeft.Yes <> ctl.RightToLeft Then
            Return align
        End If
        If (align And Painter.anyTop) <> 0 Then
            Select Case align
                Case ContentAlignment.TopRight
                    Return ContentAlignment.TopLeft
                Case ContentAlignment.TopLeft
                    Return ContentAlignment.TopRight
                Case Else
                    Exit Select
            End Select
        End If
        If (align And Painter.anyMiddle) <> 0 Then
            Select Case align
                Case ContentAlignment.MiddleLeft
                    Return ContentAlignment.MiddleRight
                Case ContentAlignment.MiddleRight
                    Return ContentAlignment.MiddleLeft
                Case Else
                    Exit Select
            End Select
        End If
        If (align And Painter.anyBottom) = 0 Then
            Return align
        End If
        Select Case align
            Case ContentAlignment.BottomLeft
                Return ContentAlignment.BottomRight
            Case ContentAlignment.BottomRight
                Return ContentAlignment.BottomLeft
            Case Else
                Return align
        End Select

    End Function
    ''' <summary>
    ''' Splits ActualRec into a top half and a lower remainder that overlaps it slightly; the
    ''' overlap is 5/200 of the first rectangle's bottom coordinate.
    ''' </summary>
    Friend Shared Function GetRectangles(ByVal pevent As FadePaintEventArgs) As RectangleF()

        If pevent.ClipRectangle.Height = 26 Then
        End If

        Dim height1 As Single = pevent.ActualRec.Height / 2.0
        Dim height2 As Single = pevent.ActualRec.Height - height1


        Dim bottomRecf As New RectangleF(pevent.ActualRec.X, pevent.ActualRec.Y, pevent.ActualRec.Width, height1)
        ' E.g. ActualRec (0, 0, 100, 40): both halves are 20 tall, the offset is 20 * 5 / 200 =
        ' 0.5, and the second rectangle starts at Y 19.5 with height 20.5.
        Dim offset As Single = bottomRecf.Bottom * 5.0F / 200.0F

        Dim UpFillRecf As New RectangleF(bottomRecf.Left, bottomRecf.Bottom - offset, pevent.ActualRec.Width, height2 + offset)

        Dim rcfArray(1) As RectangleF
        rcfArray(0) = bottomRecf
        rcfArray(1) = UpFillRecf
        Return rcfArray

    End Function

    ''' <summary>
    ''' A color counts as present only when it is neither Empty nor Transparent; the gradient code
    ''' uses this to decide which configured colors take part.
    ''' </summary>
    Friend Shared Function IsClrExist(ByVal Cl As Color) As Boolean
        If Cl.IsEmpty Or Cl = Color.Transparent Then Return False Else Return True
    End Function

    Friend Shared ReadOnly Property UseMyPaints() As Boolean
        Get
            ' Returns False when the process command line contains "nomypaint" anywhere, matched
            ' as a case-sensitive substring.
            If Command().IndexOf("nomypaint") > -1 Then
                Return False
            Else : Return True
            End If
        End Get
    End Property

    Friend Shared ReadOnly Property UseRoundedPaints() As Boolean
        Get
            Return False
        End Get
    End Property
    ''' <summary>
    ''' Maps the color table's GradientCenterAlignment to a point in the clip area: the row picks Y
    ''' 0, half height or full height and the column picks X the same way, e.g. BottomCenter on
    ''' 200x60 gives (100, 60).
    ''' </summary>
    Friend Shared Function GetGradientPoint(ByVal e As FadePaintEventArgs) As PointF

        Dim CTable = e.CTable
        Select Case CTable.GradientCenterAlignment
            Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                GetGradientPoint.Y = 0

            Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                GetGradientPoint.Y = e.ClipRectangle.Height / 2

            Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                GetGradientPoint.Y = e.ClipRectangle.Height
        End Select

        ' Any alignment outside the listed cases leaves that coordinate at the PointF default of
        ' 0.
        CTable = e.CTable
        Select Case CTable.GradientCenterAlignment
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                GetGradientPoint.X = 0

            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                GetGradientPoint.X = e.ClipRectangle.Width / 2

            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                GetGradientPoint.X = e.ClipRectangle.Width
        End Select
    End Function
    ''' <summary>
    ''' Value-equality key over four colors and a rectangle; the hash sums the member hashes, so
    ''' keys that are Equal always hash alike.
    ''' </summary>
    Private Class CacheRectKey
        Private mainColor As Color
        Private colorBack As Color
        Private colorMedium As Color
        Private colorDark As Color
        Private rect As Rectangle

        Public Sub New(ByVal c As Color, ByVal cBk As Color, ByVal cbkMedium As Color, ByVal cbkDark As Color, ByVal r As Rectangle)
            mainColor = c
            rect = r
            colorBack = cBk
            colorMedium = cbkMedium
            colorDark = cbkDark
        End Sub

        Public Overrides Function GetHashCode() As Integer
            Return mainColor.GetHashCode + colorBack.GetHashCode + colorMedium.GetHashCode + colorDark.GetHashCode + rect.GetHashCode()
        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim key As CacheRectKey = TryCast(obj, CacheRectKey)
            If key Is Nothing Then
                Return False
            End If
            If _
                key.mainColor.Equals(mainColor) AndAlso key.colorBack.Equals(colorBack) AndAlso _
                key.colorMedium.Equals(colorMedium) AndAlso _
                key.colorDark.Equals(colorDark) AndAlso key.rect.Equals(rect) Then
                Return True
            End If
            Return False
        End Function
    End Class

    ''' <summary>
    ''' Fills the background into an off-screen bitmap the size of ActualRec, then copies it to the
    ''' screen at the clip origin in one DrawImage call.
    ''' </summary>
    Friend Shared Sub PaintGradients(ByVal e As FadePaintEventArgs)

        Dim colorDark As Color = e.CTable.BackColorDark
        Dim colorMedium As Color = e.CTable.BackColorMedium
        Dim colorBack As Color = e.CTable.BackColor
        ' The base fill is the medium color when present, otherwise the back color, and an
        ' appearance FillColor overrides both.
        Dim fillColor As Color = CType(IIf(IsClrExist(colorMedium), colorMedium, colorBack), Color)

        If IsClrExist(e.FadeApperance.FillColor) Then
            fillColor = e.FadeApperance.FillColor
        End If

        Dim key As New CacheRectKey(fillColor, colorBack, colorMedium, colorDark, e.ClipRectangle)
        Dim myImg As New Bitmap(e.ActualRec.Width, e.ActualRec.Height)
        Dim usePaints As Boolean = True
        Using g = Graphics.FromImage(myImg)
            If usePaints Then
                Using fillBrush As New SolidBrush(fillColor)
                    ' The base fill covers the clip rectangle first; the solid back color or the
                    ' gradient is then painted over it.
                    g.FillRectangle(fillBrush, e.ClipRectangle)
                End Using

                If Not e.FadeApperance.IsFaded Then
                    Using backBrush As New SolidBrush(colorBack)
                        g.FillRectangle(backBrush, e.ActualRec)
                    End Using
                Else
                    Dim rec = e.ActualRec


                    Try

                        ' The blend list keeps only colors that are present, in dark, medium, back
                        ' order, so its length can be 0 to 3.
                        Dim lst As New System.Collections.ArrayList()
                        If IsClrExist(colorDark) Then lst.Add(colorDark)
                        If IsClrExist(colorMedium) Then lst.Add(colorMedium)
                        If IsClrExist(colorBack) Then lst.Add(colorBack)
                        Dim colors() As Color = DirectCast(lst.ToArray(GetType(Color)), Color())

                        ' Without a medium color the fill is a plain two-color linear gradient
                        ' from dark to back, in the table's GradiantType direction.
                        If Not IsClrExist(colorMedium) Then
                            Dim br As New LinearGradientBrush(rec, colorDark, colorBack, e.CTable.GradiantType)

                            g.FillRectangle(br, rec)
                            br.Dispose()

                        Else

                            ' With path painting the clip rectangle becomes a path gradient whose
                            ' center uses the medium color and sits at GetGradientPoint.
                            If e.FadeApperance.UsePathPainting Then

                                Dim path As New GraphicsPath()
                                path.AddRectangle(e.ClipRectangle)

                                Dim surroundColors() As Color = New Color() _
                                            {colorBack, colorMedium, colorDark}

                                Dim br As New PathGradientBrush(path)
                                br.SurroundColors = surroundColors
                                br.CenterPoint = GetGradientPoint(e)
                                br.CenterColor = colorMedium
                                ' Focus scales are the center point's share of the clip size, e.g.
                                ' center (100, 30) in 200x60 gives (0.5, 0.5).
                                br.FocusScales = New PointF(br.CenterPoint.X / e.ClipRectangle.Width, br.CenterPoint.Y / e.ClipRectangle.Height)
                                g.FillPath(br, path)
                                br.Dispose()
                                path.Dispose()
                            Else
                                ' The blend colors assigned through InterpolationColors decide
                                ' what is drawn; the brush box is one pixel larger on each side
                                ' than ActualRec.
                                Dim cbl As New ColorBlend
                                cbl.Colors = colors

                                Dim br As New LinearGradientBrush(New Rectangle(rec.X - 1, rec.Y - 1, rec.Width + 2, rec.Height + 2), _
                                Color.AliceBlue, Color.Blue, LinearGradientMode.Vertical)

                                Dim flt As New System.Collections.Generic.List(Of Single)
                                flt.Add(0)
                                Dim finalCl As Single = 0
                                ' Positions start at 0 and end at 1 with evenly spaced steps
                                ' between them. For three colours they are 0, 1/2 and 1; for two
                                ' colours they are 0 and 1.
                                For i = 0 To colors.Length - 3
                                    finalCl = finalCl + (1 / (colors.Length - 1))
                                    flt.Add(finalCl)
                                Next
                                flt.Add(1)
                                cbl.Positions = flt.ToArray
                                br.InterpolationColors = cbl
                                g.FillRectangle(br, e.ClipRectangle)
                                br.Dispose()
                            End If

                        End If
                    Catch ex As Exception
                        Throw ex


                    Finally
                    End Try
                End If
                ' Copies the finished bitmap at the clip rectangle's top-left corner.
                e.Graphics.DrawImage(myImg, e.ClipRectangle.X, e.ClipRectangle.Y)
            End If
        End Using
        myImg.Dispose()

    End Sub

    ''' <summary>
    ''' Draws every list item as aqua text, using the item both as the string and as one coordinate;
    ''' items step 10 units down, or 10 units across when horiz is True.
    ''' </summary>
    Private Shared Sub WriteDebugInfo(ByVal g As Graphics, ByVal lst As ArrayList, Optional ByVal horiz As Boolean = False)
        Dim ConstLoc As Integer = 0
        Dim indexXhorz As Integer = 0

        If Not horiz Then
            For i = 0 To lst.Count - 1
                g.DrawString(CType(lst.Item(i), String), New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Aqua, CType(lst.Item(i), Single), ConstLoc)
                ConstLoc += 10
            Next

        Else
            For i = 0 To lst.Count - 1
                g.DrawString(CType(lst.Item(i), String), New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Aqua, indexXhorz, CType(lst.Item(i), Single))
                indexXhorz += 10
            Next


        End If

    End Sub

    ''' <summary>
    ''' Builds a border outline from the corner rectangles stored on the event arguments, enlarging
    ''' each one by one pixel outward; those enlarged rectangles replace the stored ones, so a
    ''' second call enlarges them again.
    ''' </summary>
    Friend Shared Function GetBorderPath(ByVal e As FadePaintEventArgs) As Drawing2D.GraphicsPath
        Dim path As New GraphicsPath
        Dim i As Integer = 1
        e.Rectangles(0) = New Rectangle(e.Rectangles(0).X - i, e.Rectangles(0).y - i, e.Rectangles(0).width + i, e.Rectangles(0).Height + i)
        e.Rectangles(1) = New Rectangle(e.Rectangles(1).X - i, e.Rectangles(1).y - i, e.Rectangles(1).width + i, e.Rectangles(1).Height + i)
        e.Rectangles(2) = New Rectangle(e.Rectangles(2).X - i, e.Rectangles(2).y - i, e.Rectangles(2).width, e.Rectangles(2).Height + i)
        e.Rectangles(3) = New Rectangle(e.Rectangles(3).X + i, e.Rectangles(3).y - i, e.Rectangles(3).width, e.Rectangles(3).Height + i)

        ' Arcs start at 180, 270, 90 and 360 degrees, sweeping DefaultAngle each, for the
        ' top-left, top-right, bottom-left and bottom-right corners in list order.
        path.AddArc(e.Rectangles(0), 180, DefaultAngle)
        path.AddArc(e.Rectangles(1), 270, DefaultAngle)
        path.AddRectangle(e.InnerRectangle)
        path.AddArc(e.Rectangles(2), 90, DefaultAngle)
        path.AddArc(e.Rectangles(3), 360, DefaultAngle)
        Return path
    End Function


    ''' <summary>
    ''' Non-faded: draws the border, then fills the whole clip rectangle with the dark color; faded:
    ''' draws the border, then fills the given path with a vertical dark-to-back gradient spanning
    ''' the clip rectangle.
    ''' </summary>
    Friend Shared Sub PaintPathGradients(ByVal e As FadePaintEventArgs, ByVal Path As Drawing2D.GraphicsPath)

        Dim l As New ArrayList()


        Dim rechtCornerLoc As Single = CType(e.ClipRectangle.Width - e.Rectangles(3).width / 2, Integer)
        Dim RightHandOffset As Single = e.Rectangles(0).right / 2
        Dim rcArray = GetRectangles(e)
        Dim colorDark As Color = e.CTable.BackColorDark
        Dim colorMedium As Color = e.CTable.BackColorMedium
        Dim colorBack As Color = e.CTable.BackColor
        If Not e.FadeApperance.IsFaded Then
            e.FadeApperance.DrawBorder(e)
            Using darkBrush As New SolidBrush(colorDark)
                e.Graphics.FillRectangle(darkBrush, e.ClipRectangle)
            End Using
        Else

            Dim BackCl = e.FadeApperance.GetParentBackColor
            Dim br As New LinearGradientBrush(e.ClipRectangle, colorDark, colorBack, LinearGradientMode.Vertical)


            e.FadeApperance.DrawBorder(e)

            e.Graphics.FillPath(br, Path)

            br.Dispose()

        End If

    End Sub
    Private Shared Property CorerStart() As Integer
        Get
            Return 5
        End Get
        Set(ByVal value As Integer)


        End Set
    End Property
    ''' <summary>
    ''' The 90-degree sweep that gives each corner arc a quarter circle.
    ''' </summary>
    Private Shared ReadOnly Property DefaultAngle() As Integer
        Get
            Return 90
        End Get
    End Property

    ''' <summary>
    ''' Builds the rounded outline from four RoundSize squares inset by CornerSize, stores the
    ''' corner rectangles and the inner rectangle on the event arguments, and hands the path to
    ''' PaintPathGradients.
    ''' </summary>
    Public Shared Sub PaintRoundedRectangle(ByVal Fap As IFadedBase, ByVal e As FadePaintEventArgs, ByVal cTable As ColorsStyle, ByVal Mstatus As MouseStatusType)
        Dim Rsize As New Size(Fap.RoundSize, Fap.RoundSize)


        Dim width As Integer = e.ClipRectangle.Width
        Dim height As Integer = e.ClipRectangle.Height

        ' E.g. clip 100x40, CornerSize 2, RoundSize 10: leftCornerLoc = 100 - 12 = 88 and
        ' topCornerLoc = 40 - 12 = 28, so the corners sit at (2,2), (88,2), (2,28) and (88,28).
        Dim leftCornerLoc As Integer = width - (Fap.CornerSize + Rsize.Width)
        Dim topCornerLoc As Integer = height - (Fap.CornerSize + Rsize.Height)
        Dim RightHandOffset As Integer = width - leftCornerLoc
        Dim bottomOffset As Integer = height - topCornerLoc

        Dim Angle As Single = 90
        Try
            ' Antialiasing stays set on the shared Graphics, so later drawing on it is smoothed as
            ' well.
            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

            Dim Rec1 = New System.Drawing.Rectangle(Fap.CornerSize, Fap.CornerSize, Rsize.Width, Rsize.Height)
            Dim Rec2 = New System.Drawing.Rectangle(leftCornerLoc, Fap.CornerSize, Rsize.Width, Rsize.Height)
            Dim Rec3 = New System.Drawing.Rectangle(Fap.CornerSize, topCornerLoc, Rsize.Width, Rsize.Height)
            Dim Rec4 = New System.Drawing.Rectangle(leftCornerLoc, topCornerLoc, Rsize.Width, Rsize.Height)


            Dim path As New Drawing2D.GraphicsPath
            Dim l As New System.Collections.ArrayList
            l.Add(Rec1)
            l.Add(Rec2)
            l.Add(Rec3)
            l.Add(Rec4)
            path.AddArc(Rec1, 180, Angle)
            path.AddArc(Rec2, 270, Angle)

            ' The top-right arc ends at its 0-degree point, the right-middle of Rec2; in the
            ' example above that is (98, 7).
            Dim somepoint As PointF = path.GetLastPoint

            ' The inner block starts at that arc end, e.g. X 2, Y 7, width 98 - 2 = 96, height 28
            ' - 2 = 26.
            Dim RecLined As New RectangleF(Fap.CornerSize, somepoint.Y, _
                                                (Rec2.Right - Fap.CornerSize), _
                                                topCornerLoc - Fap.CornerSize)

            path.AddRectangle(RecLined)

            path.AddArc(Rec3, 90, Angle)
            path.AddArc(Rec4, 360, Angle)

            path.CloseAllFigures()
            ' GetBorderPath later reads this inner rectangle to build the border outline.
            e.InnerRectangle = New Rectangle(CType(RecLined.X, Integer), CType(RecLined.Y, Integer) _
                                             , CType(RecLined.Width, Integer), _
                                             CType(RecLined.Height, Integer))

            ' List order must stay top-left, top-right, bottom-left, bottom-right, because
            ' GetBorderPath and PaintPathGradients index the rectangles by that order.
            e.Rectangles = l
            PaintPathGradients(e, path)
            path.Dispose()


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class
