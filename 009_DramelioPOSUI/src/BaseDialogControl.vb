''' <summary>
''' Hosts child dialog controls and shows one at a time as a modal overlay. ShowControlModal
''' disables the other children, centres the chosen control inside this one and stores the event
''' arguments on it. When the child's DialogResult is set, the child notifies its parent directly.
''' The parent then hides it and re-enables every child, unless the result is None or Retry.
''' CommonEvntArgs carries an item id, name, description and target object between these controls.
''' </summary>
Public Class BaseDialogControl

    Public Property DialogResult() As DialogResult
        Get
            Return m_DialogResult
        End Get
        Set(ByVal value As DialogResult)
            ' Changes made in the designer are dropped, so no event fires and no parent is touched
            ' while the form is being edited.
            If Me.DesignMode Then Exit Property
            m_DialogResult = value
            RaiseEvent DialogResultChanged(Me, creve)

            ' The parent is called directly, so a hosting BaseDialogControl closes this child even
            ' when it has not subscribed to DialogResultChanged.
            If Not Me.Parent Is Nothing AndAlso TypeOf Me.Parent Is BaseDialogControl Then
                CType(Me.Parent, BaseDialogControl).ModeledControl_DialogResultChanged(Me, creve)
            End If

        End Set
    End Property
    Public Event DialogResultChanged(ByVal sender As Object, ByVal e As CommonEvntArgs)
    Private m_DialogResult As DialogResult
    Public Function ShowControlModal(ByVal Ctl As BaseDialogControl, ByVal e As CommonEvntArgs) As DialogResult
        Try

            m_IsModal = True
            ' Every child except the one being shown is disabled, including any child shown
            ' modally earlier.
            For Each c As Control In Me.Controls
                If Not c Is Ctl Then
                    c.Enabled = False
                End If
            Next
            ' Docking is removed so that the Left and Top values set below take effect.
            Ctl.Dock = DockStyle.None
            If Not Me.Controls.Contains(Ctl) Then
                Ctl.Parent = Me
            End If
            ' A child larger than the host is shrunk to 10 pixels less than the host; a 500-wide
            ' child in a 400-wide host becomes 390 wide.
            If Ctl.Width > Me.Width Then
                Ctl.Width = Me.Width - 10
            End If
            If Ctl.Height > Me.Height Then
                Ctl.Height = Me.Height - 10
            End If
            ' Centring subtracts half the child's size from half the host's; a 390-wide child in a
            ' 400-wide host gets Left 200 - 195 = 5.
            Ctl.Left = Me.Width / 2 - Ctl.Width / 2
            Ctl.Top = Me.Height / 2 - Ctl.Height / 2
            m_CrModaledControl = Ctl
            ' The child keeps these arguments and passes them back to its parent when its
            ' DialogResult changes.
            m_CrModaledControl.creve = e
            m_CrModaledControl.BringToFront()
            m_CrModaledControl.Visible = True
        Catch ex As Exception

            Throw
        End Try

    End Function
    Private Sub ModeledControl_DialogResultChanged(ByVal sender As Object, ByVal e As CommonEvntArgs)
        If Not TypeOf sender Is BaseDialogControl Then Throw New Exception("Sender is not a dialog base control")
        Dim ctl = CType(sender, BaseDialogControl)
        ' A Retry result leaves the child shown and the host still modal, so the dialog can be
        ' tried again.
        If ctl.DialogResult = DialogResult.None Then Exit Sub
        Select Case ctl.DialogResult
            Case DialogResult.None, DialogResult.Retry
                Exit Sub
        End Select
        Try
            ctl.Visible = False
            For Each c As Control In Me.Controls
                c.Enabled = True
            Next
            m_IsModal = False
        Catch

            For Each c As Control In Me.Controls
                c.Enabled = False
            Next
            ctl.Visible = True
        End Try

    End Sub
    Protected Friend ReadOnly Property ModaledControl() As BaseDialogControl
        Get
            Return m_CrModaledControl
        End Get
    End Property
    Public ReadOnly Property IsModal() As Boolean
        Get
            Return m_IsModal
        End Get
    End Property
    Dim m_IsModal As Boolean
    Dim m_CrModaledControl As BaseDialogControl
    Dim creve As CommonEvntArgs
End Class

Public Class CommonEvntArgs
    Private m_itemName As String
    Private m_TargetObject As Object
    Private m_Description As String
    Public ReadOnly Property ItemID() As Integer
        Get
            Return m_ItemID
        End Get
    End Property
    Public ReadOnly Property Description() As String
        Get
            Return m_Description
        End Get
    End Property
    Public ReadOnly Property ItemName() As String
        Get
            Return m_itemName
        End Get
    End Property
    Public ReadOnly Property TargetObject() As Object
        Get
            Return m_TargetObject
        End Get
    End Property
    Public Sub New()
    End Sub
    ''' <summary>
    ''' The value -1 is the ItemID for arguments built without an id, as with New() or
    ''' New(ItemName).
    ''' </summary>
    Private m_ItemID As Integer = -1

    Public Sub New(ByVal ItemID As Integer)
        m_ItemID = ItemID
    End Sub
    Public Sub New(ByVal ItemName As String)
        m_itemName = ItemName

    End Sub
    Public Sub New(ByVal ItemID As Integer, ByVal ItemName As String, ByVal Desc As String)
        m_ItemID = ItemID
        m_itemName = ItemName
        m_Description = Desc
    End Sub
    Public Sub New(ByVal ItemID As Integer, ByVal ItemName As String, ByVal Desc As String, ByVal TargetObj As Object)
        m_ItemID = ItemID
        m_itemName = ItemName
        m_Description = Desc
        m_TargetObject = TargetObj
    End Sub
End Class
