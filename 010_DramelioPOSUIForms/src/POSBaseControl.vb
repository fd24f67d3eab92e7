' Lets one user control host another in place as a modal overlay, and holds the mark flag and two
' colors of IPOSControl. ShowControlModal disables the host's children, parents the guest on the
' host, shows it on top and subscribes to its DialogResultChanged. When the guest sets any result
' other than None or Retry, the handler re-enables the children, hides the guest and copies the
' result into the host's own DialogResult. That copy raises the host's event in turn, so results
' climb through nested hosts. SetEvents walks the whole child tree and hooks each input control's
' change event to Value_Changed.
Imports System.ComponentModel
Imports Dramelio.Common

Partial Public Class POSBaseControl
    Implements IPOSControl


#Region "IPOSControl"
    Private m_TempColor1 As Color
    Private m_TempColor2 As Color
    Private m_IsMarked As Boolean
    Public Property IsMarked As Boolean Implements IPOSControl.IsMarked
        Get
            Return m_IsMarked
        End Get
        Set(ByVal value As Boolean)
            m_IsMarked = value
        End Set
    End Property


    Public Property TempColor1 As System.Drawing.Color Implements IPOSControl.TempColor1
        Get
            Return m_TempColor1
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_TempColor1 = value
        End Set
    End Property


    Public Property TempColor2 As System.Drawing.Color Implements IPOSControl.TempColor2
        Get
            Return m_TempColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            m_TempColor2 = value
        End Set
    End Property
#End Region

#Region "Events"
    Public Event DialogResultChanged(ByVal sender As Object, ByVal e As EventArgs)
#End Region

#Region "Properties"
    Private m_DialogResult As DialogResult
    <Category("Action")> _
    Public Property DialogResult() As DialogResult
        Get
            Return m_DialogResult
        End Get
        Set(ByVal value As DialogResult)
            ' Assigning the same value raises nothing, so each distinct result is reported once.
            If value = m_DialogResult Then Exit Property
            ' At design time the value is neither stored nor reported.
            If DesignMode Then Exit Property

            m_DialogResult = value
            ' The sender is this control's own ModaledControl, not Me;
            ' ModeledControl_DialogResultChanged ignores sender and reads its host's
            ' ModaledControl instead.
            RaiseEvent DialogResultChanged(ModaledControl, New EventArgs())

        End Set
    End Property
#End Region

#Region "ShowControlModal"
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Function ShowControlModal(ByVal Ctl As POSBaseControl) As DialogResult
        ' Disable all child controls
        For Each Child As Control In Controls
            Child.Enabled = False
        Next

        ' Only a guest that is not already a direct child is reparented.
        If Not Controls.Contains(Ctl) Then
            Ctl.Parent = Me
        End If

        m_CrModaledControl = Ctl
        ' Resetting to None lets a later result equal to the previous one, such as OK twice, still
        ' count as a change.
        Ctl.DialogResult = DialogResult.None

        ' Remove then Add leaves exactly one subscription however often the same guest is shown,
        ' so a result is not handled twice.
        RemoveHandler Ctl.DialogResultChanged, AddressOf ModeledControl_DialogResultChanged
        AddHandler Ctl.DialogResultChanged, AddressOf ModeledControl_DialogResultChanged
        Ctl.BringToFront()
        Ctl.Visible = True
        Ctl.Enabled = True

        ' Returns None at once; the real result arrives later through the host's
        ' DialogResultChanged.
        Return DialogResult.None
    End Function

    Private Sub ModeledControl_DialogResultChanged(ByVal sender As Object, ByVal e As EventArgs)
        If ModaledControl.DialogResult = DialogResult.None Then Exit Sub
        Select Case ModaledControl.DialogResult
            ' Retry leaves the overlay open and the host disabled, so the guest can ask for
            ' another try without closing.
            Case DialogResult.Retry, DialogResult.None
            Case Else
                For Each Child As Control In Controls
                    Child.Enabled = True
                Next

                ModaledControl.Visible = False
                ' Assigning through the property raises the host's DialogResultChanged when the
                ' value differs.
                DialogResult = ModaledControl.DialogResult
        End Select

    End Sub
#End Region

    Private m_CrModaledControl As Control
    ''' <summary>
    ''' Holds the last guest passed to ShowControlModal; it is Nothing until then.
    ''' </summary>
    Protected Friend ReadOnly Property ModaledControl() As POSBaseControl
        Get
            Return CType(m_CrModaledControl, POSBaseControl)
        End Get
    End Property

#Region "IsModal"

    Dim m_IsModal As Boolean
    <Browsable(False)> _
   Public ReadOnly Property IsModal() As Boolean
        Get
            Return m_IsModal
        End Get
    End Property
#End Region

#Region "Events"
    ''' <summary>
    ''' Only direct children are checked here; the overload below recurses so controls inside panels
    ''' and group boxes at any depth are hooked too.
    ''' </summary>
    Private Overloads Sub SetEvents()

        For Each ctl As Control In Controls
            If TypeOf ctl Is CheckBox Then
                AddHandler DirectCast(ctl, CheckBox).CheckedChanged, AddressOf Value_Changed
            ElseIf TypeOf ctl Is TextBox Then
                AddHandler DirectCast(ctl, TextBox).TextChanged, AddressOf Value_Changed
            ElseIf TypeOf ctl Is ComboBox Then
                ' ComboBox uses TextChanged, which fires both for typing and for a selection that
                ' changes the text.
                AddHandler DirectCast(ctl, ComboBox).TextChanged, AddressOf Value_Changed
            ElseIf TypeOf ctl Is RadioButton Then
                AddHandler DirectCast(ctl, RadioButton).CheckedChanged, AddressOf Value_Changed
            ElseIf TypeOf ctl Is DateTimePicker Then
                AddHandler DirectCast(ctl, DateTimePicker).ValueChanged, AddressOf Value_Changed
            End If

            SetEvents(ctl)

        Next
    End Sub

    Private Overloads Sub SetEvents(ByVal ctl As Control)
        For Each c As Control In ctl.Controls
            If TypeOf c Is CheckBox Then
                AddHandler DirectCast(c, CheckBox).CheckedChanged, AddressOf Value_Changed
            ElseIf TypeOf c Is TextBox Then
                AddHandler DirectCast(c, TextBox).TextChanged, AddressOf Value_Changed
            ElseIf TypeOf c Is ComboBox Then
                AddHandler DirectCast(c, ComboBox).TextChanged, AddressOf Value_Changed
            ElseIf TypeOf c Is RadioButton Then
                AddHandler DirectCast(c, RadioButton).CheckedChanged, AddressOf Value_Changed
            ElseIf TypeOf c Is DateTimePicker Then
                AddHandler DirectCast(c, DateTimePicker).ValueChanged, AddressOf Value_Changed
            End If

            SetEvents(c)

        Next
    End Sub
#End Region

End Class
