Imports System.ComponentModel

''' <summary>
''' Navigator button of a WeltevelTabPages page.
''' </summary>
Public Class ToolStripExcelMenuItem
    Inherits ToolStripButton
End Class

''' <summary>
''' A page that WeltevelTabPages hosts. The page's own menu (WeltevelMNU) is hidden while the tabs
''' show it; Save, Save and close and Print are the buttons a page offers to the tab menu.
''' </summary>
Public Class WeltevelPage
    Inherits UserControl

    Public ReadOnly WeltevelMNU As New MenuStrip

    Public Sub New()
        Controls.Add(WeltevelMNU)
    End Sub

    <Browsable(False)> _
    Public Property NavBtn As ToolStripExcelMenuItem
    <DefaultValue(GetType(Image), "")> _
    Public Property Image As Image
    <Browsable(False)> _
    Public Property SaveButton As Button
    <Browsable(False)> _
    Public Property SaveCloseButton As Button
    <Browsable(False)> _
    Public Property PrintButton As Button
    ''' <summary>
    ''' When set, WeltevelTabPages opens further pages of this type instead of activating the open
    ''' one.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property EnableMultiInstances As Boolean

    ''' <summary>
    ''' Called when the page becomes the active tab.
    ''' </summary>
    Public Overridable Sub ActivateMe()
        Focus()
    End Sub

    ''' <summary>
    ''' True keeps the page open when its tab is closed.
    ''' </summary>
    Public Overridable Function CanIClose() As Boolean
        Return False
    End Function
End Class

''' <summary>
''' A small box (BoxWidth x BoxHeight) that opens to HowveredWidth x HowveredHeight while the mouse
''' is over it, showing its controls, and closes again when the mouse leaves (BackToOrginal).
''' TipOrentation stacks the controls in a row or a column.
''' </summary>
Public Class TipHowver
    Inherits UserControl

    Private m_BoxWidth As Single = 23
    Private m_BoxHeight As Single = 23
    Private m_BoxVisible As Boolean = True
    Private m_TipOrentation As Orientation = Orientation.Horizontal

    <DefaultValue(23.0F)> _
    Public Property BoxWidth() As Single
        Get
            Return m_BoxWidth
        End Get
        Set(ByVal value As Single)
            m_BoxWidth = value
            BackToOrginal()
        End Set
    End Property

    <DefaultValue(23.0F)> _
    Public Property BoxHeight() As Single
        Get
            Return m_BoxHeight
        End Get
        Set(ByVal value As Single)
            m_BoxHeight = value
            BackToOrginal()
        End Set
    End Property

    ''' <summary>
    ''' Whether the closed box draws its frame.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property BoxVisible() As Boolean
        Get
            Return m_BoxVisible
        End Get
        Set(ByVal value As Boolean)
            m_BoxVisible = value
            Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Orientation), "0")> _
    Public Property TipOrentation() As Orientation
        Get
            Return m_TipOrentation
        End Get
        Set(ByVal value As Orientation)
            m_TipOrentation = value
            PerformLayout()
        End Set
    End Property

    Public Property HowveredWidth As Integer = 100
    Public Property HowveredHeight As Integer = 100

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        Size = New Size(Math.Max(HowveredWidth, CInt(m_BoxWidth)), Math.Max(HowveredHeight, CInt(m_BoxHeight)))
        BringToFront()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        If Not ClientRectangle.Contains(PointToClient(Control.MousePosition)) Then BackToOrginal()
    End Sub

    Public Sub BackToOrginal()
        Size = New Size(CInt(m_BoxWidth), CInt(m_BoxHeight))
    End Sub

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        MyBase.OnLayout(e)
        Dim pos As Integer = 0
        For Each c As Control In Controls
            If Not c.Visible OrElse c.Dock <> DockStyle.None Then Continue For
            If m_TipOrentation = Orientation.Vertical Then
                c.Location = New Point(0, pos) : pos += c.Height
            Else
                c.Location = New Point(pos, 0) : pos += c.Width
            End If
        Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If m_BoxVisible Then ControlPaint.DrawBorder(e.Graphics, New Rectangle(0, 0, CInt(m_BoxWidth), CInt(m_BoxHeight)), SystemColors.ControlDark, ButtonBorderStyle.Solid)
    End Sub
End Class

''' <summary>
''' Panel of HowverPanelLabel items stacked from the top (ReBuild).
''' </summary>
Public Class HowverPanel
    Inherits Panel

    Private m_Labels As HowverPanelLabels

    Public ReadOnly Property Labels() As HowverPanelLabels
        Get
            If m_Labels Is Nothing Then m_Labels = New HowverPanelLabels(Me)
            Return m_Labels
        End Get
    End Property

    Public Sub ReBuild()
        Dim y As Integer = 0
        For Each c As Control In Controls
            If TypeOf c Is HowverPanelLabel Then
                c.SetBounds(0, y, ClientSize.Width, c.Height)
                y += c.Height
            End If
        Next
    End Sub
End Class

Public Class HowverPanelLabel
    Inherits Label
    Friend myParent As HowverPanel
End Class

''' <summary>
''' Label that shows VText bottom to top, with its Image drawn at ImageWidth x ImageHeight above
''' the text.
''' </summary>
Public Class VerticalLabel
    Inherits Label

    Public Property VText As String = ""
    Public Property ImageWidth As Integer = 16
    Public Property ImageHeight As Integer = 16

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim top As Integer = 0
        If Image IsNot Nothing Then
            e.Graphics.DrawImage(Image, (Width - ImageWidth) \ 2, 0, ImageWidth, ImageHeight)
            top = ImageHeight
        End If
        Dim st As Drawing2D.GraphicsState = e.Graphics.Save()
        e.Graphics.TranslateTransform(0, Height)
        e.Graphics.RotateTransform(270)
        Using br As New SolidBrush(ForeColor)
            e.Graphics.DrawString(VText, Font, br, New RectangleF(0, 0, Height - top, Width))
        End Using
        e.Graphics.Restore(st)
    End Sub
End Class

''' <summary>
''' The gradient user control under its GA name.
''' </summary>
Public Class GAUserControl
    Inherits GradiantUserControl
    Public Property Render As ContainerRenders.IGContainerRender
    Public Property WaterMarkImage As Image
End Class

''' <summary>
''' Combo box that changes its colours on focus, like the GA text boxes.
''' </summary>
Public Class GaComboBox
    Inherits ComboBox

    <DefaultValue(GetType(Color), "")> Public Property FocussedColor As Color
    <DefaultValue(GetType(Color), "")> Public Property FocussedForeColor As Color
    <DefaultValue(GetType(Color), "")> Public Property NotFocussedColor As Color
    <DefaultValue(GetType(Color), "")> Public Property NotFocussedForeColor As Color
    <DefaultValue(False)> Public Property UseFocusColors As Boolean

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        If UseFocusColors Then
            If Painter.IsClrExist(FocussedColor) Then BackColor = FocussedColor
            If Painter.IsClrExist(FocussedForeColor) Then ForeColor = FocussedForeColor
        End If
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        MyBase.OnLeave(e)
        If UseFocusColors Then
            If Painter.IsClrExist(NotFocussedColor) Then BackColor = NotFocussedColor
            If Painter.IsClrExist(NotFocussedForeColor) Then ForeColor = NotFocussedForeColor
        End If
    End Sub
End Class

''' <summary>
''' The GA text box: NumericTextBoxWeltevel with the shared default focus colours and the entry
''' point of the on-screen keys (SendToTextBox).
''' </summary>
Public Class GATextBox
    Inherits NumericTextBoxWeltevel

    Public Shared Property DefaultFocusColor As Color
    Public Shared Property DefaultFocusForeColor As Color
    Public Shared Property DefaultNotFocusColor As Color
    Public Shared Property DefaultNotFocusForeColor As Color

    Private m_UseDefaultsColors As Boolean

    ''' <summary>
    ''' Takes the shared Default* colours as the focus colours.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property UseDefaultsColors() As Boolean
        Get
            Return m_UseDefaultsColors
        End Get
        Set(ByVal value As Boolean)
            m_UseDefaultsColors = value
            If value Then
                FocussedColor = DefaultFocusColor
                FocussedForeColor = DefaultFocusForeColor
                NotFocussedColor = DefaultNotFocusColor
                NotFocussedForeColor = DefaultNotFocusForeColor
                UseFocusColors = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Types one on-screen key into the focused GATextBox of the key's form: Back removes the
    ''' selection or the character before the caret, other keys replace the selection with their
    ''' text. The caret is kept while the numeric format rewrites the text.
    ''' </summary>
    Public Shared Sub SendToTextBox(ByVal btn As Control, ByVal key As Keys)
        Dim tb As GATextBox = TryCast(KeyTarget.FocusedControl(btn), GATextBox)
        If tb Is Nothing Then Return
        Dim add As String = ""
        If key <> Keys.Back Then
            add = KeyTarget.KeyText(btn, key)
            If add = "" Then Return
        End If
        tb.IsAttachSync = True
        Try
            If key = Keys.Back AndAlso tb.SelectionLength = 0 Then
                If tb.SelectionStart = 0 Then Return
                tb.SelectionStart -= 1
                tb.SelectionLength = 1
            End If
            tb.SelectedText = add
        Finally
            tb.IsAttachSync = False
        End Try
    End Sub
End Class

''' <summary>
''' Scroll holder with a position bar beside the scrolled panel.
''' </summary>
Public Class ScrollPanel
    Inherits ScrollPanelBaseHolder

    Private WithEvents m_Bar As New ScrollPositionBar

    Public Sub New()
        MyBase.New()
        m_Bar.Dock = DockStyle.Right
        m_Bar.Width = 7
        Controls.Add(m_Bar)
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property bar() As ScrollPositionBar
        Get
            Return m_Bar
        End Get
    End Property

    Public Shadows ReadOnly Property pnl() As ScrollPanelBase
        Get
            Return MyBase.pnl
        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Holder() As ScrollPanelBaseHolder
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Width of the bar when vertical, height when horizontal.
    ''' </summary>
    Public Property BarSize() As Size
        Get
            Return m_Bar.Size
        End Get
        Set(ByVal value As Size)
            m_Bar.Size = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property HideScrollBar() As Boolean
        Get
            Return Not m_Bar.Visible
        End Get
        Set(ByVal value As Boolean)
            m_Bar.Visible = Not value
        End Set
    End Property

    <DefaultValue(30)> _
    Public Property NavigationButtonSize() As Integer
        Get
            Return NavigationSize
        End Get
        Set(ByVal value As Integer)
            NavigationSize = value
            ValidatePanel()
        End Set
    End Property

    Private Sub ScrollPanel_ScrollChanged(sender As Object, e As EventArgs, pos As Double) Handles Me.ScrollChanged
        m_Bar.IsVertical = IsVertical
        m_Bar.Dock = If(IsVertical, DockStyle.Right, DockStyle.Bottom)
        m_Bar.Position = pos
    End Sub
End Class

''' <summary>
''' The thin bar of a ScrollPanel: a cursor in CursorColor at Position percent of its length.
''' </summary>
Public Class ScrollPositionBar
    Inherits Control

    Private m_Position As Double

    Public Property IsVertical As Boolean
    Public Property CursorColor As Color = Color.DarkGray

    <Browsable(False)> _
    Public Property Position() As Double
        Get
            Return m_Position
        End Get
        Set(ByVal value As Double)
            m_Position = Math.Max(0, Math.Min(100, value))
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Using br As New SolidBrush(CursorColor)
            If IsVertical Then
                Dim h As Integer = Math.Max(Width, Height \ 10)
                e.Graphics.FillRectangle(br, 0, CInt((Height - h) * m_Position / 100), Width, h)
            Else
                Dim w As Integer = Math.Max(Height, Width \ 10)
                e.Graphics.FillRectangle(br, CInt((Width - w) * m_Position / 100), 0, w, Height)
            End If
        End Using
    End Sub
End Class

Namespace Containers
    ''' <summary>
    ''' The GA tab control; myBackColor is the colour behind the tabs.
    ''' </summary>
    Public Class FlatTabControl
        Inherits GATabControl

        Public Property myBackColor() As Color
            Get
                Return BackColor
            End Get
            Set(ByVal value As Color)
                BackColor = value
                Invalidate()
            End Set
        End Property
    End Class
End Namespace

''' <summary>
''' DataGridView base of the report grids.
''' </summary>
Public Class ExtendedDataGridView
    Inherits DataGridView
End Class
