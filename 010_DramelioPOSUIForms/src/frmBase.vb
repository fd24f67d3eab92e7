''' <summary>
''' Base screen for the point-of-sale windows. Show and Hide are shadowed rather than overridden, so
''' screen tracking only happens when they are called through a frmBase-typed reference. A call
''' through a Form reference reaches the plain Form methods.
''' </summary>
Public Class frmBase

    Public Property ExcludeFromList() As Boolean
    Public Property DisableFixedSize() As Boolean


    Public Property SuspendLoggOff() As Boolean

    Private FirstWP As Boolean
    Protected prevSize, prevClSize As Size


    Private Sub baseShow()
        MyBase.Show()
    End Sub

    Private Sub baseHide()
        MyBase.Hide()
    End Sub


    ''' <summary>
    ''' Pôvodné Show povinné volanie
    ''' </summary>
    Public Shadows Sub Show()

        If Me.IsDisposed Then
            Exit Sub
        End If

        ' Tracking applies only inside a frmBaseMDI parent. Any other form is simply shown.
        If IsMdiChild AndAlso TypeOf Me.MdiParent Is frmBaseMDI Then
            Dim parentMdi As frmBaseMDI = Me.MdiParent

            If Me.MdiParent.ActiveMdiChild IsNot Nothing AndAlso Me.MdiParent.ActiveMdiChild IsNot Me Then
                Dim activeChild As Form = Me.MdiParent.ActiveMdiChild
                activeChild.Hide()
                If TypeOf activeChild Is frmBase AndAlso CType(activeChild, frmBase).SuspendLoggOff Then
                    CommonPOSTools.RaiseLoggOffTimerChanged(CType(activeChild, frmBase), True)
                End If
            End If

            If parentMdi.CurrentForm IsNot Me AndAlso parentMdi.CurrentForm IsNot Nothing AndAlso Not parentMdi.CurrentForm.IsDisposed Then

                ' An excluded form opens over the current screen without replacing it, so the
                ' current screen is kept visible. A listed form hides the current screen instead.
                If Me.ExcludeFromList Then
                    If Not parentMdi.CurrentForm.Visible Then
                        ' baseShow and baseHide go straight to the Form methods, so the other
                        ' form's shadowed Show/Hide logic, including EnsureFormVisible, is not
                        ' re-entered.
                        parentMdi.CurrentForm.baseShow()
                    End If
                Else
                    parentMdi.CurrentForm.baseHide()
                End If
            End If

            If SuspendLoggOff Then
                CommonPOSTools.RaiseLoggOffTimerChanged(Me, False)
            End If

            MyBase.Show()
            ' Under Mono a child shown again keeps its old place among the other windows, so bringing it to
            ' the front alone can leave it behind the current screen; sending it back first makes it move.
            Me.SendToBack()
            Me.BringToFront()

            ' CurrentForm must be read before it is reassigned. PreviousForm changes even for
            ' excluded forms, but only listed forms become CurrentForm.
            If parentMdi.CurrentForm IsNot Me Then
                parentMdi.PreviousForm = parentMdi.CurrentForm
            End If
            If Not Me.ExcludeFromList Then
                parentMdi.CurrentForm = Me
            End If

        Else
            MyBase.Show()
        End If
    End Sub

    ''' <summary>
    ''' Překrýva pôvodný Hide metódu
    '''  vrátane zaistenia toho aby sme neprevrtli
    ''' </summary>
    Public Shadows Sub Hide()

        If Me.IsMdiChild Then
            ' Hide first, so that EnsureFormVisible sees this form as hidden.
            MyBase.Hide()
            If SuspendLoggOff Then
                CommonPOSTools.RaiseLoggOffTimerChanged(Me, True)
            End If
            If Not Me.ParentForm Is Nothing AndAlso TypeOf Me.ParentForm Is frmBaseMDI Then
                CType(Me.ParentForm, frmBaseMDI).EnsureFormVisible()
            End If
        Else
            MyBase.Hide()
        End If

    End Sub


    ''' <summary>
    ''' Overkíl kvôli chybe VStudia
    ''' </summary>
    Protected Overrides Sub OnClientSizeChanged(ByVal e As System.EventArgs)
        ' skip change if same size
        If prevClSize.Equals(ClientSize) Then
        Else
            prevClSize = ClientSize
            MyBase.OnClientSizeChanged(e)
        End If
    End Sub

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' At the preferred size, an MDI child raises no SizeChanged, but prevSize still records
        ' the size.
        If IsMdiChild AndAlso Me.Size = POSForms.GetPreferedFormSize() Then
            prevSize = Size
            Return
        End If

        ' skip change if same size
        If prevSize.Equals(Size) Then
        Else
            prevSize = Size
            MyBase.OnSizeChanged(e)
        End If
    End Sub


    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            Return POSForms.GetPreferedFormSize()
        End Get
    End Property

    ''' <summary>
    ''' A form shown by ShowDialog that is hidden or disposed ends its dialog through DialogResult
    ''' instead, so that ShowDialog gives its owner back (Mono leaves the owner disabled when a dialog is
    ''' hidden or disposed inside ShowDialog). A dispose then follows once ShowDialog has returned.
    ''' </summary>
    Friend Shared Function EndDialog(ByVal f As Form) As Boolean
        If Not f.Modal Then Return False
        If f.DialogResult = DialogResult.None Then f.DialogResult = DialogResult.Cancel
        Return True
    End Function

    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not value AndAlso Me.DialogResult = DialogResult.None AndAlso EndDialog(Me) Then Return
        MyBase.SetVisibleCore(value)
    End Sub

    Private WithEvents DisposeTimer As System.Windows.Forms.Timer
    Private Function DeferDispose() As Boolean
        If Not EndDialog(Me) Then Return False
        If DisposeTimer Is Nothing Then
            DisposeTimer = New System.Windows.Forms.Timer With {.Interval = 1}
            DisposeTimer.Start()
        End If
        Return True
    End Function

    Private Sub DisposeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DisposeTimer.Tick
        If Me.Modal Then Return
        DisposeTimer.Dispose()
        Me.Dispose()
    End Sub

    Private LoadedSize, LoadedClientSize As Size
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        LoadedSize = Me.Size
        LoadedClientSize = Me.ClientSize
        MyBase.OnLoad(e)
    End Sub

    ''' <summary>
    ''' A window of its own keeps the client area it was laid out for once a window manager has put its
    ''' frame around it (Mono takes the frame out of the client area), and when it is then larger than
    ''' the screen it opens on (the font's scaling can make it so), it fills that screen instead, so all
    ''' its buttons can be reached.
    ''' </summary>
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        If Me.IsMdiChild OrElse Not Me.TopLevel OrElse Me.WindowState <> FormWindowState.Normal Then Return
        If Me.Size = LoadedSize AndAlso Me.ClientSize <> LoadedClientSize Then Me.ClientSize = LoadedClientSize
        Dim area As Rectangle = Screen.FromControl(Me).WorkingArea
        If Me.Width <= area.Width AndAlso Me.Height <= area.Height Then Return
        Me.Bounds = New Rectangle(area.Location, New Size(Math.Min(Me.Width, area.Width), Math.Min(Me.Height, area.Height)))
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
