Imports System.ComponentModel
Imports System.Drawing.Drawing2D
''' <summary>
''' Progress bar drawn in a two-colour gradient, optionally in segments and with rounded corners,
''' with a text laid over it.
''' </summary>
Public Class POSProgressBar
    Inherits Control

    ''' <summary>
    ''' Draws a progress bar whose filled width is Value's share of Maximum. The Maximum and Value
    ''' setters keep Value between 0 and Maximum and redraw the control. OnPaint fills that width
    ''' with a two-colour gradient, as spaced segments, as a rounded shape or as a plain rectangle.
    ''' It then draws the border edges and, depending on OverlayStyle, either OverLayText or a
    ''' "value / maximum (percent%)" line.
    ''' </summary>
    Public Enum GradientModeEnum
        Vertical
        GradientRight
    End Enum
    Public Enum GradientPresetEnum
        Default_Green
        Lime
    End Enum
    Public Enum OverlayStyleEnum
        None
        Text
        ValueAndPercent
    End Enum
    Public Enum TextAlignEnum
        Left
        Center
    End Enum

    Private m_Maximum As Integer = 100
    Private m_Value As Integer

    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        Me.Size = New Size(200, 23)
    End Sub

    <DefaultValue(100)> _
    Public Property Maximum() As Integer
        Get
            Return m_Maximum
        End Get
        Set(ByVal value As Integer)
            ' A negative Maximum becomes 0, and lowering it pulls Value down with it: Value 80
            ' followed by Maximum = 50 leaves Value at 50.
            m_Maximum = Math.Max(0, value)
            If m_Value > m_Maximum Then m_Value = m_Maximum
            Invalidate()
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property Value() As Integer
        Get
            Return m_Value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range values are clamped rather than rejected: -5 becomes 0, and 150 with
            ' Maximum 100 becomes 100.
            m_Value = Math.Min(Math.Max(0, value), m_Maximum)
            Invalidate()
        End Set
    End Property

    <DefaultValue(1)> _
    Public Property [Step]() As Integer = 1

    Public Sub PerformStep()
        ' Going through Value keeps the result clamped: Value 98 with Step 5 ends at 100, not 103.
        Value = m_Value + [Step]
    End Sub

    Public Property GradientColor1() As Color = Color.PaleGreen
    Public Property GradientColor2() As Color = Color.LimeGreen
    Public Property GradientMode() As GradientModeEnum
    Public Property GradientPreset() As GradientPresetEnum
    Public Property OverlayStyle() As OverlayStyleEnum = OverlayStyleEnum.Text
    Public Property OverLayText() As String
    Public Property TextAlign() As TextAlignEnum = TextAlignEnum.Center
    Public Property RoundCorners() As Boolean
    Public Property Segmented() As Boolean
    Public Property SegmentGap() As Integer = 1
    Public Property SegmentSize() As Integer = 6
    Public Property BorderSides() As Border3DSide = Border3DSide.All
    Public Property BorderStyle() As Border3DStyle = Border3DStyle.Flat

    Private Function Percent() As Integer
        ' A Maximum of 0 would divide by zero, so it reports 0%.
        If m_Maximum = 0 Then Return 0
        ' The Long product avoids overflow for large values, and the integer division truncates: 2
        ' of 3 gives 66, not 67.
        Return CInt(m_Value * 100L \ m_Maximum)
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Dim rc As Rectangle = Me.ClientRectangle
        ' A client area under 2 pixels in either direction leaves nothing to draw.
        If rc.Width < 2 OrElse rc.Height < 2 Then Exit Sub
        g.SmoothingMode = SmoothingMode.AntiAlias
        ' The filled width is in the same proportion as Value: a 200-pixel width at 30 of 100
        ' gives 60 pixels; widening to Long keeps Width × Value from overflowing.
        Dim done As Integer = If(m_Maximum = 0, 0, CInt(CLng(rc.Width) * m_Value \ m_Maximum))
        If done > 0 Then
            Dim bar As New Rectangle(rc.X, rc.Y, done, rc.Height)
            Dim angle As Single = If(GradientMode = GradientModeEnum.Vertical, 90.0F, 0.0F)
            ' The brush spans the whole client area rather than the filled part, so the colour at
            ' a given x stays put as the bar grows.
            Using br As New LinearGradientBrush(rc, GradientColor1, GradientColor2, angle)
                If Segmented AndAlso SegmentSize > 0 Then
                    ' Each segment starts SegmentSize + SegmentGap pixels after the last: with 6
                    ' and 1 they start at 0, 7, 14 and so on, and the last one is cut at the bar's
                    ' end. The SegmentSize > 0 check keeps the loop step positive, and Segmented
                    ' takes precedence over RoundCorners.
                    For x As Integer = bar.Left To bar.Right - 1 Step SegmentSize + SegmentGap
                        g.FillRectangle(br, New Rectangle(x, bar.Top, Math.Min(SegmentSize, bar.Right - x), bar.Height))
                    Next
                ElseIf RoundCorners Then
                    ' The radius is half the height but at most 8: a 23-pixel bar gets 11, capped
                    ' to 8.
                    Using path As GraphicsPath = RoundedPath(bar, Math.Min(8, bar.Height \ 2))
                        g.FillPath(br, path)
                    End Using
                Else
                    g.FillRectangle(br, bar)
                End If
            End Using
        End If
        ' Only the edges: Border3DSide.All also holds Middle, which would paint over the bar.
        ControlPaint.DrawBorder3D(g, rc, BorderStyle, BorderSides And Not Border3DSide.Middle)

        Dim txt As String = Nothing
        Select Case OverlayStyle
            Case OverlayStyleEnum.Text
                txt = OverLayText
            Case OverlayStyleEnum.ValueAndPercent
                ' With Value 30 and Maximum 100 this reads "30 / 100 (30%)".
                txt = m_Value & " / " & m_Maximum & " (" & Percent() & "%)"
        End Select
        ' OverlayStyle None leaves txt empty, as does Text with no OverLayText, so no text is
        ' drawn.
        If String.IsNullOrEmpty(txt) Then Exit Sub
        Dim flags As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
        flags = flags Or If(TextAlign = TextAlignEnum.Left, TextFormatFlags.Left, TextFormatFlags.HorizontalCenter)
        TextRenderer.DrawText(g, txt, Me.Font, rc, Me.ForeColor, flags)
    End Sub

    Private Shared Function RoundedPath(ByVal r As Rectangle, ByVal radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath
        ' d is the corner's diameter, kept at least 1 so a zero radius still gives valid arcs.
        Dim d As Integer = Math.Max(1, radius * 2)
        ' The four quarter arcs run clockwise from the top-left corner, and CloseFigure joins the
        ' last one back to the first.
        path.AddArc(r.X, r.Y, d, d, 180, 90)
        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        path.CloseFigure()
        Return path
    End Function
End Class
