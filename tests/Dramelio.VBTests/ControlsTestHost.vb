Imports System.Reflection

''' <summary>
''' Shows controls on a form under Xvfb and presses them the way the mouse and keyboard do.
''' </summary>
Friend Module ControlsTestHost

    Friend Function ShowOnForm(ParamArray ctls As Control()) As Form
        Dim f As New Form With {.Size = New Size(900, 500), .ShowInTaskbar = False}
        f.Controls.AddRange(ctls)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Friend Sub Raise(ByVal ctl As Control, ByVal method As String, ByVal arg As EventArgs)
        ctl.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {arg.GetType()}, Nothing).Invoke(ctl, {arg})
    End Sub

    ''' <summary>
    ''' A mouse release on a key, where the on-screen keys do their work.
    ''' </summary>
    Friend Sub Release(ByVal key As Control)
        Raise(key, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
    End Sub

    Friend Function FindAll(Of T As Control)(ByVal parent As Control) As List(Of T)
        Dim lst As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then lst.Add(DirectCast(c, T))
            lst.AddRange(FindAll(Of T)(c))
        Next
        Return lst
    End Function

    ''' <summary>
    ''' The key whose caption or tag is the text, ignoring case.
    ''' </summary>
    Friend Function KeyOf(Of T As Control)(ByVal parent As Control, ByVal text As String) As T
        Return FindAll(Of T)(parent).First(Function(k) String.Equals(k.Text.Trim, text, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(CStr(k.Tag), text, StringComparison.OrdinalIgnoreCase))
    End Function
End Module
