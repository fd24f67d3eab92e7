' Makes sibling POSNavButton controls behave like tabs. Clicking one gives it its SelColor and
' shows its Panel and form. Every other POSNavButton in the same parent gets the clicked button's
' NormalColor and hides its own. The form is created on demand through FormNeeded and reused until
' it is disposed.
Imports System.Windows.Forms
Imports System.Drawing
Public Partial Class POSNavButton
    Inherits POSButton
    Private m_SelColor As Drawing.Color = Drawing.Color.Maroon
    Private m_NormalColor As Drawing.Color = Drawing.Color.Transparent
    Dim m_Panel As Panel
    Dim m_ButtonForm As Form
    Dim m_DockPanel As DockStyle = DockStyle.Fill
    Public Property SelColor() As Color
        Get
            Return Me.m_SelColor
        End Get
        Set(ByVal value As Color)
            Me.m_SelColor = value
        End Set
    End Property
    Public Property NormalColor() As Color
        Get
            Return Me.m_NormalColor
        End Get
        Set(ByVal value As Color)
            Me.m_NormalColor = value
        End Set
    End Property

    Public Property Panel() As Panel
        Get
            Return m_Panel
        End Get
        Set(ByVal value As Panel)
            m_Panel = value
        End Set
    End Property

    
    Public Property ButtonForm() As Form
        Get
            Return m_ButtonForm
        End Get
        Set(ByVal value As Form)
            m_ButtonForm = value
        End Set
    End Property

    Public Property DockPanel() As DockStyle
        Get
            Return m_DockPanel
        End Get
        Set(ByVal value As DockStyle)
            m_DockPanel = value
        End Set
    End Property
    ''' <summary>
    ''' Handlers receive a new empty Form by reference and may replace it, or set it to Nothing to
    ''' stop ShowPanel. ControlName is this button's Name.
    ''' </summary>
    Public Event FormNeeded(ByRef frm As Form, ByVal ControlName As String)
    Public Sub ShowPanel()
        If Not Me.m_Panel Is Nothing Then
            Me.m_Panel.Visible = True
            ' DockStyle.None leaves the panel's own Dock setting untouched.
            If Not Me.m_DockPanel = DockStyle.None Then
                Me.m_Panel.Dock = Me.m_DockPanel
            End If
        End If
        ' A hidden form is reused, while a disposed one is replaced. With no handler attached, the
        ' empty Form is kept and shown.
        If Me.m_ButtonForm Is Nothing OrElse Me.m_ButtonForm.IsDisposed Then
            Dim frm As New Form
            RaiseEvent FormNeeded(frm, Me.Name)
            Me.m_ButtonForm = frm
            If Not frm Is Nothing Then
            Else
                Exit Sub
            End If
        End If


        ' Inside a non-MDI form the window is not shown at all; a button not yet on any form shows
        ' it as a top-level window.
        If Not Me.FindForm Is Nothing Then
            If Me.FindForm.IsMdiContainer Then
                Me.m_ButtonForm.MdiParent = Me.FindForm
            Else
                Exit Sub
            End If
        End If
        Me.m_ButtonForm.Show()
    End Sub
    Public Sub HidePanel()
        If Not Me.m_Panel Is Nothing Then
            Me.m_Panel.Visible = False
        End If
        ' Hides without disposing, so the next ShowPanel reuses the same form.
        If Not Me.m_ButtonForm Is Nothing Then
            Me.m_ButtonForm.Visible = False
        End If
    End Sub

    Private Sub GANavButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        If Me.Parent Is Nothing Then Exit Sub
        For Each ctl As Control In Me.Parent.Controls

            If TypeOf ctl Is POSNavButton AndAlso ctl IsNot Me Then
                ' Uses the clicked button's NormalColor, not the sibling's own.
                ctl.BackColor = Me.NormalColor
                CType(ctl, POSNavButton).HidePanel()
            ElseIf TypeOf ctl Is POSNavButton AndAlso ctl Is Me Then
                ctl.BackColor = Me.SelColor
                CType(ctl, POSNavButton).ShowPanel()
            End If
        Next
    End Sub
End Class
