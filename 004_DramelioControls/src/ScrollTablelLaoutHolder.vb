' Wraps an inner scrolling panel, pnl, in a user control and forwards most work to it: smooth
' scrolling, button size, page-wise movement and the Move commands pass straight through, while
' orientation is stored here and copied into the panel. Resizing the holder stretches the panel
' only across the scroll axis. The panel's ScrollChanged and ValidateScrollButtons events are
' re-raised as the holder's own, with ScrollChanged dropping its position argument.
Imports System.ComponentModel
Public Class ScrollTablelLaoutHolder

    Private m_Isvertical As Boolean
    <DefaultValue(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return m_Isvertical
        End Get
        Set(ByVal value As Boolean)
            Try
                ' Setting the same value returns early, so the panel is not moved back to the
                ' origin.
                If m_Isvertical = value Then Exit Property
                m_Isvertical = value
                pnl.m_IsVertical = value
                ' Changing orientation puts the panel back at the top-left corner, so scrolling
                ' starts over from the beginning.
                pnl.Top = 0
                pnl.Left = 0
            Catch ex As Exception
                ' Because equal values already exited above, negating the requested value here
                ' restores the previous flag when updating the panel throws.
                m_Isvertical = Not value
            End Try
        End Set
    End Property
    Public Sub ClearControls()
        pnl.ClearControls()
    End Sub
    Public Sub AddControl(ByVal ctl As Control)

        pnl.Controls.Add(ctl)

    End Sub

    <DefaultValue(False)> _
    Public Property EnableSmoothScroll() As Boolean
        Get
            Return pnl.EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            pnl.EnableSmoothScroll = value
        End Set
    End Property


    <DefaultValue(GetType(Size), "")> _
    Public Property ButtonSize() As System.Drawing.Size
        Get
            Return pnl.ButtonSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            pnl.ButtonSize = value
        End Set
    End Property
    <Browsable(False)> _
    Public ReadOnly Property ControlsPanel() As ScrollTableLayoutBase
        Get
            Return pnl
        End Get
    End Property

    Public Sub MoveRight()
        pnl.MoveRight()
    End Sub
    Public Sub MoveLeft()
        pnl.MoveLeft()

    End Sub

    <DefaultValue(False)> _
   Public Property MoveByPage() As Boolean
        Get
            Return pnl.MoveByPage
        End Get
        Set(ByVal value As Boolean)
            pnl.MoveByPage = value
        End Set
    End Property


    Public Sub MoveFirst()
        pnl.MoveFirst()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pnl.Top = 0
        pnl.Left = 0
        ' The panel starts at the holder's full size. Later resizes adjust only one dimension.
        pnl.Width = Width
        pnl.Height = Height

    End Sub

    ''' <summary>
    ''' Overloads hides the base method by signature, so a call made through a base-type reference
    ''' does not reach the inner panel.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        pnl.SuspendLayout()
    End Sub
    Public Event ValidateScrollButtons(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Overloads Sub ResumeLayout()
        MyBase.ResumeLayout()
        pnl.ResumeLayout()
    End Sub
    Public Overloads Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        pnl.ResumeLayout(performLayout)
    End Sub


    Private Sub ScrollTablelLaoutHolder_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        pnl.Margin = New Padding(0)
        ' In vertical mode only the width follows the holder and the panel's height is left
        ' unchanged. In horizontal mode only the height follows the holder.
        If IsVertical = True Then
            pnl.Width = Width
        Else
            pnl.Height = Height
        End If
    End Sub


    Public Event ScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Private Sub pnl_ScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pos As Double) Handles pnl.ScrollChanged
        RaiseEvent ScrollChanged(sender, e)
    End Sub

    Private Sub pnl_ValidateScrollButtons(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnl.ValidateScrollButtons
        RaiseEvent ValidateScrollButtons(sender, e)

    End Sub
End Class
