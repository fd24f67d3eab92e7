' A user control that passes content and layout settings to its child parts. AddControl and
' ClearControls go to ScrollPanel1. The alphabet bar, docking, padding, margin and column count
' properties read and write scTb directly, so this control keeps no copy of them. ColorStyle is
' the only property with its own backing field. Setting it runs ApplyStyle, which recolors
' pnlControls and the scroll bar cursor and sets BackColor; the BackColorChanged handler then
' copies that color to the scroll bar and split container.
Imports System.ComponentModel

Public Class TabSelectorScroller

    Public Sub AddControl(ByVal ctl As Control)
        Me.ScrollPanel1.AddControl(ctl)
    End Sub
    Public Sub ClearControls()
        ScrollPanel1.ClearControls()
    End Sub
    <DefaultValue(False)> _
    Public Property ShowAlphabetBar() As Boolean
        Get
            Return Me.scTb.ShowAlphabetBar
        End Get
        Set(ByVal value As Boolean)
            Me.scTb.ShowAlphabetBar = value
        End Set
    End Property
    <DefaultValue(False)> _
    Public Property IsDocked() As Boolean
        Get
            Return Me.scTb.IsDocked
        End Get
        Set(ByVal value As Boolean)
            Me.scTb.IsDocked = value
        End Set
    End Property
    <DefaultValue("")> _
    Public Property ButtonPadding() As Padding
        Get
            Return Me.scTb.ButtonPadding
        End Get
        Set(ByVal value As Padding)
            Me.scTb.ButtonPadding = value
        End Set
    End Property
    <DefaultValue(5)> _
    Public Property ColumnCount() As Integer
        Get
            Return Me.scTb.ColumnCount
        End Get
        Set(ByVal value As Integer)
            Me.scTb.ColumnCount = value
        End Set
    End Property
    <DefaultValue("")> _
Public Property ButtonMargin() As Padding
        Get
            Return Me.scTb.ButtonMargin
        End Get
        Set(ByVal value As Padding)
            Me.scTb.ButtonMargin = value
        End Set
    End Property
    Public Enum TabSelColorStyle
        None = 0
        Style1 = 1
        Style2 = 2
    End Enum
    Private m_ColorStyle As TabSelColorStyle
    ''' <summary>
    ''' The default is given as the string "0" converted to the enum, so None is the designer
    ''' default and a None value is not serialized.
    ''' </summary>
    <DefaultValue(GetType(TabSelColorStyle), "0")> _
    Public Property ColorStyle() As TabSelColorStyle
        Get
            Return m_ColorStyle
        End Get

        Set(ByVal value As TabSelColorStyle)
            m_ColorStyle = value
            ' ApplyStyle runs on every assignment, even when the value is unchanged, so each set
            ' repaints the scroll panel.
            ApplyStyle()
        End Set
    End Property
    Private Sub ApplyStyle()
        ' None matches no case, so it keeps whatever colors an earlier style set; only the refresh
        ' below runs.
        Select Case Me.m_ColorStyle
            Case TabSelColorStyle.Style1
                Me.pnlControls.Parameters.BorderWidth = 2.0!
                Me.pnlControls.Parameters.Colors.BackColors = New Color() {Color.WhiteSmoke}
                Me.pnlControls.Parameters.Colors.BorderColor = Color.Black
                Me.pnlControls.Parameters.Colors.ForeColor = SystemColors.ControlText
                Me.pnlControls.Parameters.Colors.DrawLeftBorder = False
                Me.pnlControls.Parameters.MouseHoverColors.BackColors = Nothing
                Me.pnlControls.Parameters.MouseHoverColors.BorderColor = Color.Black


                ' Assigning BackColor raises BackColorChanged when the color actually changes, and
                ' that handler carries the color to the scroll bar and split container.
                Me.BackColor = Color.WhiteSmoke
                Me.ScrollPanel1.bar.CursorColor = Color.LightGray


            Case TabSelColorStyle.Style2
                Me.pnlControls.Parameters.BorderWidth = 2.0!
                Me.pnlControls.Parameters.Colors.BackColors = New Color() {Color.SlateGray}
                Me.pnlControls.Parameters.Colors.BorderColor = Color.White
                Me.pnlControls.Parameters.Colors.ForeColor = SystemColors.ControlText
                Me.pnlControls.Parameters.Colors.DrawLeftBorder = False
                Me.pnlControls.Parameters.MouseHoverColors.BackColors = Nothing
                Me.pnlControls.Parameters.MouseHoverColors.BorderColor = Color.White


                Me.BackColor = Color.SlateGray
                Me.ScrollPanel1.bar.CursorColor = Color.WhiteSmoke

        End Select
        Me.ScrollPanel1.Refresh()
    End Sub

    Private Sub TabSelector_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.BackColorChanged
        ' The bar and split container are recolored here rather than in ApplyStyle, so a BackColor
        ' set directly by a caller reaches them too.
        Me.ScrollPanel1.bar.BackColor = Me.BackColor
        Me.SplitContainer1.BackColor = Me.BackColor
        Me.pnlControls.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the live scTb instance, so callers can reach members that this control does not
    ''' wrap.
    ''' </summary>
    Public ReadOnly Property ScrollerTB() As ScrollTableLayout
        Get
            Return scTb
        End Get
    End Property

    Private Sub TabSelectorScroller_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub

    Private Sub pnlControls_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlControls.SizeChanged

    End Sub
End Class
