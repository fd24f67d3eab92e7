' Builds a selector made of a scrolling strip of controls (ScrollPanel1) next to a content panel
' (pnlControls) that hosts a main control. ColorStyle picks one of two colour presets for the
' content panel's border, background and hover colours and for the scroll bar cursor. Whenever the
' selector's BackColor changes, the new colour is passed on to the scroll bar and the split
' container, so the presets only need to set BackColor once.
Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports system.Drawing

Public Class TabSelector
    Public Enum TabSelColorStyle
        None
        Style1
        Style2
    End Enum
    Dim m_ColorStyle As TabSelColorStyle = TabSelColorStyle.None
    Public Sub AddControl(ByVal ctl As Control)
        ScrollPanel1.AddControl(ctl)
    End Sub
    Public Sub ClearControls()
        ScrollPanel1.ClearControls()
    End Sub
    Public Sub AddChildControl(ByVal ctl As Control)
        ' Transparent lets the content panel's own drawing show behind the child; controls that
        ' do not support it keep their own background.
        Try
            ' Some controls reject a transparent back colour by throwing ArgumentException, and
            ' the catch keeps adding the control from failing in that case.
            ctl.BackColor = Color.Transparent
        Catch ex As ArgumentException
        End Try
        pnlControls.Controls.Add(ctl)
        ' The padding is set again on every add and keeps the child 4 pixels inside the content
        ' panel's border.
        pnlControls.Padding = New Padding(4)
    End Sub
    <System.ComponentModel.DefaultValue(GetType(TabSelColorStyle), "0")> _
        Public Property ColorStyle() As TabSelColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal Value As TabSelColorStyle)
            m_ColorStyle = Value
            ApplyStyle()
        End Set
    End Property
    ''' <summary>
    ''' Style1 and Style2 set the same fields and differ only in their colours. None leaves the
    ''' current settings as they are but still refreshes the scroll panel.
    ''' </summary>
    Private Sub ApplyStyle()
        Select Case m_ColorStyle
            Case TabSelColorStyle.Style1
                pnlControls.Parameters.BorderWidth = 2
                pnlControls.Parameters.Colors.BackColors = New Color() {Color.WhiteSmoke}
                pnlControls.Parameters.Colors.BorderColor = Color.Black
                pnlControls.Parameters.Colors.ForeColor = SystemColors.ControlText
                pnlControls.Parameters.Colors.DrawLeftBorder = False
                pnlControls.Parameters.MouseHoverColors.BackColors = Nothing
                pnlControls.Parameters.MouseHoverColors.BorderColor = Color.Black
                ' Setting BackColor fires TabSelector_BackColorChanged, which copies the colour to
                ' the scroll bar and the split container.
                BackColor = Color.WhiteSmoke
                ScrollPanel1.bar.CursorColor = Color.DarkGray
            Case TabSelColorStyle.Style2
                pnlControls.Parameters.BorderWidth = 2
                pnlControls.Parameters.Colors.BackColors = New Color() {Color.SlateGray}
                pnlControls.Parameters.Colors.BorderColor = Color.White
                pnlControls.Parameters.Colors.ForeColor = SystemColors.ControlText
                pnlControls.Parameters.Colors.DrawLeftBorder = False
                pnlControls.Parameters.MouseHoverColors.BackColors = Nothing
                pnlControls.Parameters.MouseHoverColors.BorderColor = Color.White
                BackColor = Color.SlateGray
                ScrollPanel1.bar.CursorColor = Color.WhiteSmoke
        End Select
        ScrollPanel1.Refresh()
    End Sub

    Private Sub TabSelector_BackColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.BackColorChanged
        ScrollPanel1.bar.BackColor = BackColor
        SplitContainer1.BackColor = BackColor
        pnlControls.Refresh()
        Refresh()
    End Sub

    Dim m_MainControl As Control
    <System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.Control), "")> _
        Public Property MainControl() As Control
        Get
            Return m_MainControl
        End Get
        Set(ByVal Value As Control)
            ' A new control is added alongside any children already in pnlControls. Assigning
            ' Nothing clears every child of pnlControls, including controls added directly through
            ' AddChildControl.
            m_MainControl = Value
            If Not Value Is Nothing Then
                AddChildControl(Value)
            Else
                pnlControls.Controls.Clear()
            End If
        End Set
    End Property

End Class
