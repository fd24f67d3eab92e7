' Paints a PictureBox background as two stacked vertical gradients when fading is enabled: high to
' medium color on top, then medium to low color below. The three color properties only store
' values that are read at paint time, and only EnableFading forces a repaint when it changes. With
' fading off, the base class paints the background as usual.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design

Public Class GaPictureBox
    Inherits PictureBox

    Private m_InactiveGradiantMediumColor As Color
    ''' <summary>
    ''' Only the low color has a starting value; the medium and high colors keep the Color
    ''' structure's default until they are set.
    ''' </summary>
    Private m_InactiveGradiantLowColor As Color = Color.FromArgb(3, 55, 145)
    Private m_InactiveGradiantHightColor As Color


    Private m_EnableFading As Boolean


    Public Property InactiveGradientHighColor() As Color
        Get
            Return m_InactiveGradiantHightColor
        End Get
        Set(ByVal value As Color)
            m_InactiveGradiantHightColor = value
        End Set
    End Property
    Public Property InactiveGradiantMediumColor() As Color
        Get
            Return m_InactiveGradiantMediumColor
        End Get
        Set(ByVal value As Color)
            m_InactiveGradiantMediumColor = value
        End Set
    End Property
    Public Property InactiveGradientLowColor() As Color
        Get
            Return m_InactiveGradiantLowColor
        End Get
        Set(ByVal value As Color)
            m_InactiveGradiantLowColor = value
        End Set
    End Property

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        If EnableFading Then
            ' Both bands are sized from the clip rectangle, not the whole control. For example, a
            ' clip height of 100 gives a half of 50, so the top band is 52 high and the lower band
            ' starts 52 below the top and is 85 high.
            Dim lfloatHalf As Double = pevent.ClipRectangle.Height / 2
            Dim rect1 As New Rectangle(pevent.ClipRectangle.X, pevent.ClipRectangle.Y, pevent.ClipRectangle.Width, CInt(lfloatHalf + 2))
            Dim rect2 As New Rectangle(pevent.ClipRectangle.X, pevent.ClipRectangle.Y + rect1.Height, pevent.ClipRectangle.Width, CInt(lfloatHalf + 35))

            ' Each brush is disposed right after its single fill.
            Using brush1 As New System.Drawing.Drawing2D.LinearGradientBrush(rect1, InactiveGradientHighColor, InactiveGradiantMediumColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                pevent.Graphics.FillRectangle(brush1, rect1)
            End Using
            Using brush2 As New System.Drawing.Drawing2D.LinearGradientBrush(rect2, InactiveGradiantMediumColor, InactiveGradientLowColor, System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                pevent.Graphics.FillRectangle(brush2, rect2)
            End Using
        Else
            MyBase.OnPaintBackground(pevent)
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(pe)

    End Sub

    <DefaultValue(False)> _
    Public Property EnableFading() As Boolean
        Get
            Return m_EnableFading
        End Get
        Set(ByVal value As Boolean)
            m_EnableFading = value
            ' Invalidate repaints the control at once, so the background switches between the
            ' gradient and the base painting without waiting for another paint.
            Me.Invalidate()

        End Set
    End Property
End Class
