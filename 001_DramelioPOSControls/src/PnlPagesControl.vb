' A Panel that works like a page container: it accepts only Panel children, docks them all to
' fill, and shows one at a time. Choosing a page through SelectedPanel or SelectedIndex hides the
' others, brings the chosen one to the front and raises SelectedIndexChanged.
Imports Dramelio.POS.UI.Forms
Public Class PnlPagesControl
    Inherits Panel

    Sub New()

    End Sub

    Public ReadOnly Property Panels() As System.Windows.Forms.Control.ControlCollection
        Get
            Return Controls
        End Get
    End Property

    Dim m_SelectedPanel As Panel
    Public Property SelectedPanel() As Panel
        Get
            Return m_SelectedPanel
        End Get
        Set(ByVal value As Panel)
            If value Is Nothing Then Return
            ' Nothing and the already selected panel are ignored, so no event is raised for them.
            If m_SelectedPanel Is value Then Return
            m_SelectedPanel = value
            SelectionChanged()
        End Set
    End Property
    Public Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    Dim m_SelectedIndex As Integer = -1
    Public Property SelectedIndex() As Integer
        Get
            Return m_SelectedIndex
        End Get
        Set(ByVal value As Integer)
            SelectedPanel = Controls.Item(value)
            ' The index is read after the move to the front, so setting SelectedIndex to 2 usually
            ' reads back 0.
            m_SelectedIndex = Controls.IndexOf(SelectedPanel)
        End Set
    End Property

    Private Sub SelectionChanged()
        ' When called off the UI thread, the method re-queues itself on the panel's thread and
        ' stops here.
        If SelectedPanel.InvokeRequired = True Then
            Dim d As New BaseControl.CommonDelegate(AddressOf SelectionChanged)
            SelectedPanel.BeginInvoke(d)
            Return
        End If
        SelectedPanel.Size = Size
        For Each p As Control In Controls
            If p IsNot SelectedPanel Then p.Visible = False
            If p.Dock <> DockStyle.Fill Then p.Dock = DockStyle.Fill
        Next
        SelectedPanel.BringToFront()
        ' BringToFront moves the panel to index 0 of Controls, so the index is read after that move.
        m_SelectedIndex = Controls.IndexOf(SelectedPanel)
        SelectedPanel.Visible = True

        RaiseEvent SelectedIndexChanged(Me, New EventArgs)
    End Sub

    Private Sub tempPMT_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ' A non-panel is removed before the exception, so the collection keeps holding only
        ' panels.
        If (TypeOf e.Control Is Panel) = False Then
            Me.Controls.Remove(e.Control)
            Throw New Exception("This Control Can Have only panels")
        End If
        e.Control.Dock = DockStyle.Fill
    End Sub
End Class
