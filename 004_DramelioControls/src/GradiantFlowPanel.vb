' Paints a FlowLayoutPanel with a two-colour linear gradient in place of its normal paint when
' gradient mode is on. The colour setters keep a suspend flag that turns gradient mode off while
' both colours match. The IsGradiant getter reports that flag rather than the stored choice, and
' OnPaint reads it on each repaint.
Imports System.ComponentModel

Public Class GradiantFlowPanel
   Inherits FlowLayoutPanel


#Region " Members "

    Private m_IsGradiant As Boolean = False
    Private m_Color1 As Color = Color.SlateGray
    Private m_Color2 As Color = Color.SlateBlue
    Private m_GradStyle As System.Drawing.Drawing2D.LinearGradientMode
    ''' <summary>
    ''' Set by the colour setters whenever Color1 equals Color2; while True, IsGradiant reads False
    ''' even if m_IsGradiant is True.
    ''' </summary>
    Private m_SuspendGrad As Boolean = False

#End Region

#Region " Methods "

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            Me.SuspendLayout()
            If DoubleBuffered = False Then DoubleBuffered = True
            If IsGradiant Then
                e.Graphics.Flush()
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                ' The brush spans the whole client area but only the clip rectangle is filled, so
                ' a partial repaint draws the matching slice of one gradient rather than a fresh
                ' gradient squeezed into the invalid region.
                Using gradBrush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.Color1, Me.Color2, Me.GradStyle)
                    e.Graphics.FillRectangle(gradBrush, e.ClipRectangle)
                End Using
            Else
                ' Base painting, which raises the Paint event, runs only in this branch, so Paint
                ' handlers are not called while the gradient is drawn.
                MyBase.OnPaint(e)
            End If
        Catch ex As Exception
        Finally
            Me.ResumeLayout()
        End Try

    End Sub

#End Region

#Region " Properties "

    <DefaultValue(False)> _
      Public Property IsGradiant() As Boolean
        Get
            If m_SuspendGrad Then
                Return False
            Else
                Return m_IsGradiant
            End If

        End Get
        Set(ByVal value As Boolean)
            m_IsGradiant = value
        End Set
    End Property

    Public Property Color1() As Color
        Get
            Return m_Color1
        End Get
        Set(ByVal value As Color)
            m_Color1 = value
            If m_Color1 = m_Color2 Then
                m_SuspendGrad = True
            Else
                m_SuspendGrad = False
            End If
            Refresh()
        End Set
    End Property

    Public Property Color2() As Color
        Get
            Return m_Color2
        End Get
        Set(ByVal value As Color)
            m_Color2 = value
            If m_Color1 = m_Color2 Then
                m_SuspendGrad = True
            Else
                m_SuspendGrad = False
            End If
            Refresh()
        End Set
    End Property

    Public Property GradStyle() As Drawing2D.LinearGradientMode
        Get
            Return m_GradStyle
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            m_GradStyle = value

            Refresh()
        End Set
    End Property

#End Region

End Class
