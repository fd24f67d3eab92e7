Public Class frmBaseMDI

    Protected Friend CurrentForm As frmBase
    Protected Friend PreviousForm As frmBase
    Protected Friend DefaultChild As frmBase


    ''' <summary>
    ''' Zozbiera zobrazené deti a ak sú odtienené sú zobrazené
    ''' Do úvahy berie hodnotu predchádzajúceho okna.
    ''' </summary>
    Public Sub EnsureFormVisible()

        '-grab shadowed forms so we make them visible
        Dim bFoundVisible As Boolean = False

        ' If any child is still visible, nothing needs showing.
        For Each child As Form In MdiChildren
            If child IsNot Nothing AndAlso Not child.IsDisposed AndAlso child.Visible Then
                Return
            End If
        Next

        If PreviousForm IsNot Nothing AndAlso Not PreviousForm.IsDisposed Then
            ' PreviousForm is typed frmBase, so this runs the tracking Show. The default child is
            ' only a fallback; with neither set, no screen is shown.
            PreviousForm.Show()
        ElseIf DefaultChild IsNot Nothing Then
            POSForms.ShowForm(DefaultChild, True)
        End If
    End Sub



    ''' <summary>
    ''' Hidden under ShowDialog, the window ends its dialog instead (see frmBase.EndDialog).
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not value AndAlso Me.DialogResult = DialogResult.None AndAlso frmBase.EndDialog(Me) Then Return
        MyBase.SetVisibleCore(value)
    End Sub

    ''' <summary>
    ''' Definovanie Rozmery podla nadstavenia
    ''' </summary>
    Private Sub POSInit()
        ' Debug runs in a sizable 784x562 window. Otherwise the window fills the primary working
        ' area, maximized and topmost. This runs from InitializeComponent.
        If Common.GAApplicationSettings.IsMasterDebug Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            Me.WindowState = FormWindowState.Normal
            Me.TopMost = False
            Me.ClientSize = New Size(784, 562)
        Else
            Me.ClientSize = Screen.PrimaryScreen.WorkingArea.Size
            Me.WindowState = FormWindowState.Maximized
            Me.TopMost = True
        End If
    End Sub
End Class
