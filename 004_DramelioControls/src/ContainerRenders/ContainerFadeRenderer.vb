' Paints a container control's background from its theme's BackColors, as a solid fill or a
' multi-stop linear gradient, then draws a solid border on the sides the theme enables. OnPaint
' and OnPaintBackground run the same three steps in order: ValidateBaseControl on the sender,
' DrawBackground, then DrawBorder, so the border lands over the fill. The control's parameters and
' size are read through crGCtl, parms and currentControl.
Imports Dramelio.Controls.ContainerRenders
Namespace ContainerRenders
    Partial Public Class ContainerFadeRenderer
        Inherits ContinaerBaseRender


        ''' <summary>
        ''' Fills the clip rectangle from the theme's BackColors: one color gives a solid fill, and
        ''' two or more give a gradient whose direction comes from parms.GradiantType. Any exception
        ''' raised while drawing is caught and dropped, which leaves that area unpainted.
        ''' </summary>
        Public Overrides Sub DrawBackground(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)
            Try
                If e.ClipRectangle.Width = 0 Or e.ClipRectangle.Height = 0 Then Return

                Dim BorderColors() As Color = Me.crGCtl.Parameters.CrTheme.BackColors

                If BorderColors Is Nothing Then
                    Return
                End If

                Dim ContainerArea As RectangleF = e.ClipRectangle
                ' These endpoint colors are placeholders. In the multi-color branch
                ' InterpolationColors replaces them, and the single-color branch does not use the
                ' brush.
                Dim TopColor As Color = Color.AliceBlue
                Dim BottoColor As Color = Color.Blue

                ' The brush rectangle reaches one pixel past the clip on every side: a clip of (0,
                ' 0, 100, 50) gives (-1, -1, 102, 52).
                Dim BorderArea As New Rectangle(CInt(ContainerArea.X - 1), CInt(ContainerArea.Y - 1), CInt(ContainerArea.Width + 2), CInt(ContainerArea.Height + 2))
                Using gBrush As New System.Drawing.Drawing2D.LinearGradientBrush(BorderArea, TopColor, BottoColor, parms.GradiantType)

                Dim gclrblend As New System.Drawing.Drawing2D.ColorBlend()
                gclrblend.Colors = BorderColors

                Dim Span As Single = 0.0
                If BorderColors.Length = 1 Then
                    Using solidBrush As New SolidBrush(BorderColors(0))
                        e.Graphics.FillRectangle(solidBrush, e.ClipRectangle)
                    End Using
                Else
                    Dim positions As New List(Of Single)
                    positions.Add(0)
                    Span = 0.0
                    ' Stops are 0, then Length - 2 steps of 1/(Length - 1), then 1, so their count
                    ' equals the color count, as ColorBlend requires. Four colors give 0, 0.333,
                    ' 0.667, 1; two colors give 0, 1.
                    For x As Integer = 0 To BorderColors.Length - 3
                        Span = CSng(Span + 1 / (BorderColors.Length - 1))
                        positions.Add(Span)
                    Next
                    positions.Add(1)
                    gclrblend.Positions = positions.ToArray()
                    gBrush.InterpolationColors = gclrblend
                    e.Graphics.FillRectangle(gBrush, e.ClipRectangle)
                End If
                End Using
            Catch ex As Exception

            End Try

        End Sub

        Public Overrides Sub OnPaint(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
            Try
                ValidateBaseControl(sender)
                DrawBackground(sender, e)
                DrawBorder(sender, e)

            Catch ex As Exception
                ' DrawBackground absorbs its own exceptions, so anything rethrown here comes from
                ' ValidateBaseControl or DrawBorder.
                Throw
            End Try

        End Sub

        Public Overrides Sub DrawBorder(ByVal sender As Control, ByVal e As System.Windows.Forms.PaintEventArgs)

            ' A BorderWidth of zero or less draws no border at all.
            If parms.BorderWidth > 0 Then
                Dim _BorderColor As Color = parms.CrTheme.BorderColor
                If _BorderColor = Color.Transparent Or _BorderColor = Color.Empty Then
                    _BorderColor = Color.White
                End If
                ' The border is laid on the whole control's bounds from the origin, not on the
                ' clip rectangle.
                Dim NewRectOrdinary As New Rectangle(0, 0, currentControl.Size.Width, currentControl.Size.Height)
                Dim pa, pb, pl, pr As Single
                ' A side whose Draw flag is off keeps width 0. With BorderWidth 2 and only top and
                ' bottom enabled, DrawBorder gets left 0, top 2, right 0, bottom 2.
                If parms.CrTheme.DrawTopBorder Then pa = parms.BorderWidth
                If parms.CrTheme.DrawBottomBorder Then pb = parms.BorderWidth
                If parms.CrTheme.DrawLeftBorder Then pl = parms.BorderWidth
                If parms.CrTheme.DrawRightBorder Then pr = parms.BorderWidth
                'draw the border

                ControlPaint.DrawBorder(e.Graphics, NewRectOrdinary, _BorderColor, CInt(pl), ButtonBorderStyle.Solid, _
                                        _BorderColor, CInt(pa), ButtonBorderStyle.Solid, _
                                        _BorderColor, CInt(pr), ButtonBorderStyle.Solid, _
                                        _BorderColor, CInt(pb), ButtonBorderStyle.Solid)

            End If

        End Sub

        Public Overrides Sub OnPaintBackground(ByVal sender As System.Windows.Forms.Control, ByVal e As System.Windows.Forms.PaintEventArgs)
            Try
                ValidateBaseControl(sender)
                DrawBackground(sender, e)
                DrawBorder(sender, e)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Public Overrides Function ToString() As String
            Return "FDRenderer"
        End Function
    End Class

End Namespace
