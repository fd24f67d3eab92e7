' Shared registry and helpers for the application's windows: the main and admin MDI parents, the
' home and login forms, and a list of shown top-level forms ordered by recency. FormShowed and
' FormHide keep that list with the newest form last, and GetParentForm searches it from the end to
' find an owner window. ShowForm places a frmBase inside the main MDI parent at the origin,
' copying its color, and remembers the child that was active before. HideForm sends the user home
' when that remembered form is hidden. The size helpers derive form sizes from the visible
' parent's display area or from fixed resolution settings.
Imports Dramelio.Common

Public Class POSForms
    Public Shared SpScreen As frmBaseSplash

#Region "MDI Parent"
    ''' <summary>
    ''' ShowForm dereferences this unconditionally, so it must be set before any form is shown.
    ''' </summary>
    Public Shared m_GlobalMDIParent As Form
    '--FOR ADMINISTRATION--
    Public Shared m_GlobalAdminMDIParent As Form
    Public Shared m_HomeForm As Form
    Public Shared m_Login As Form
    Public Shared m_Login2 As Form

#End Region

#Region "Form List"
    Public Shared ReadOnly Property Forms() As List(Of Form)
        Get
            Return m_Forms
        End Get
    End Property
    ''' <summary>
    ''' No duplicates; the last entry is the most recently shown form.
    ''' </summary>
    Private Shared m_Forms As New List(Of Form)

#End Region

    Public Shared Sub CheckResolution(ByVal myForm As Form)
        ' With the main window visible, forms get a fixed border and no control box unless master
        ' debug is on; otherwise a standalone form is resized.
        If m_GlobalMDIParent IsNot Nothing AndAlso m_GlobalMDIParent.Visible Then
            If Not Dramelio.Common.GAApplicationSettings.IsMasterDebug Then ''debug
            myForm.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            myForm.ControlBox = False
            End If
        Else
            ' MDI children and maximized or minimized forms keep their size.
            If myForm.IsMdiChild Then
                Return
            End If
            If myForm.WindowState <> FormWindowState.Normal Then
                Return
            End If
            myForm.Size = GetPreferedFormSize()
            ' With no MDI parent the preferred size is 800 by 600, and frmMaster forms are then
            ' centered.
            If TypeOf myForm Is frmMaster Then
                frmMaster.CenterForm(myForm)
            End If
        End If
    End Sub

    Public Shared Function GetParentForm(ByVal F As Form) As IWin32Window
        ' Searching from the end picks the most recently shown visible top-level form other than
        ' F; Application.OpenForms is the fallback, and Nothing means no owner was found.
        For i As Integer = m_Forms.Count - 1 To 0 Step -1
            If Not m_Forms(i) Is Nothing AndAlso Not m_Forms(i).IsDisposed AndAlso Not m_Forms(i).IsMdiChild AndAlso Not m_Forms(i) Is F AndAlso m_Forms(i).Visible Then
                Return m_Forms(i)
            End If
        Next

        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If Not Application.OpenForms(i) Is Nothing AndAlso Not Application.OpenForms(i).IsDisposed AndAlso _
               Not Application.OpenForms(i).IsMdiChild AndAlso Not Application.OpenForms(i) Is F AndAlso Application.OpenForms(i).Visible Then

                Return Application.OpenForms(i)
            End If
        Next
        Return Nothing
    End Function

    Public Shared Sub FormShowed(ByVal F As Form)
        If Not F Is Nothing AndAlso Not F.IsDisposed Then
            If m_Forms.Contains(F) Then
                ' Removing and re-adding moves F to the end, keeping the order by last shown.
                m_Forms.Remove(F)
                m_Forms.Add(F)
            Else
                m_Forms.Add(F)
            End If
        End If
    End Sub

    Public Shared Sub FormHide(ByVal F As Form)
        If Not F Is Nothing AndAlso Not F.IsDisposed Then
            If m_Forms.Contains(F) Then m_Forms.Remove(F)
        End If
    End Sub

    Public Delegate Sub DebugMessageEventHandler(ByVal Msg As String)
    Public Shared Event DebugMessage As DebugMessageEventHandler

    ''' <summary>
    ''' The frmBase that was active before the last ShowForm call; HideForm compares against it.
    ''' </summary>
    Private Shared prevActiveForm As frmBase

    Public Shared Sub GoBackToLogin()
        ' The admin center is a window of its own over the main one: the login would show under it.
        If m_GlobalAdminMDIParent IsNot Nothing Then m_GlobalAdminMDIParent.Hide()
        POSForms.ShowForm(CType(m_Login, frmBase), True)
    End Sub

    Public Shared Sub ShowForm(ByVal F As frmBase, Optional ByVal AddToList As Boolean = True)
        ' Only records when switching to a different form with AddToList set. Example: with Home
        ' active, showing Sales stores Home, and a later HideForm(Home) goes back home instead of
        ' hiding Home.
        If Not F Is prevActiveForm And AddToList Then
            ' The CType requires every active MDI child of the main parent to be a frmBase, or it
            ' throws InvalidCastException.
            If Not m_GlobalMDIParent.ActiveMdiChild Is Nothing AndAlso Not CType(m_GlobalMDIParent.ActiveMdiChild, frmBase).ExcludeFromList Then
                prevActiveForm = CType(m_GlobalMDIParent.ActiveMdiChild, frmBase)
            End If
        End If
        If F.MdiParent IsNot m_GlobalMDIParent Then
            F.MdiParent = m_GlobalMDIParent
        End If

        ' Padding.All is -1 when the sides differ, so uneven padding also counts as nonzero. A
        ' form with a single child also has that child's padding cleared, so its content reaches
        ' the edges.
        If F.Padding.All <> 0 Then
            F.Padding = New Padding(0)
            If F.Controls.Count = 1 Then
                If F.Controls(0).Padding.All Then
                    F.Controls(0).Padding = New Padding(0)
                End If
            End If
        End If

        If F.BackColor <> m_GlobalMDIParent.BackColor Then
            F.BackColor = m_GlobalMDIParent.BackColor
        End If
        ' The origin together with Manual start position stops Windows from cascading the child.
        If F.Location.X <> 0 Or F.Location.Y <> 0 Then
            F.Location = New Point(0, 0)
        End If
        If F.StartPosition <> FormStartPosition.Manual Then
            F.StartPosition = FormStartPosition.Manual
        End If
        F.Show()
    End Sub

    Public Shared Sub HideForm(ByVal f As frmBase)
        If prevActiveForm Is f Then
            GoBackToHome()
        Else
            ' MDI children are only hidden so they can be shown again; top-level forms are also
            ' disposed and cannot be reused.
            If f.IsMdiChild Then
                f.Hide()
            Else
                f.Hide()
                f.Dispose()
            End If
        End If
    End Sub

    Public Shared Sub GoBackToHome()
        POSForms.ShowForm(CType(m_HomeForm, frmBase), True)

    End Sub

    Public Shared Sub InitForm(ByVal f As Form)
        f.Size = GetPreferedModalFormSize()
    End Sub

    Public Shared Sub InitMDIChildForm(ByVal f As frmBase)
        ' DisableFixedSize forms keep their size and lose any minimum; all others are forced to
        ' fill the MDI client area.
        If f.DisableFixedSize Then
            f.MinimumSize = New Size(0, 0)
        Else
            If f.Size <> GetPreferedFormSize() Then
                f.Size = GetPreferedFormSize()
            End If

            ' ClientSize is set after Size so the client area, not the outer frame, matches the
            ' preferred size; MinimumSize then stops the form from shrinking.
            f.ClientSize = GetPreferedFormSize()
            f.MinimumSize = GetPreferedFormSize()

            If f.Location.X <> 0 Then
                f.Location = New Point(0, 0)
            End If

            f.Dock = DockStyle.Fill
        End If
    End Sub

    ''' <summary>
    ''' Takes 4 pixels off each side of the visible parent's display area, with the admin parent
    ''' winning when shown. Example: a 1024 by 768 display area gives 1020 by 764.
    ''' </summary>
    Public Shared Function GetPreferedFormSize() As Size
        If m_GlobalMDIParent Is Nothing Then
            Return New Size(800, 600)
        Else
            If m_GlobalAdminMDIParent IsNot Nothing AndAlso m_GlobalAdminMDIParent.Visible Then
                Return New Size(m_GlobalAdminMDIParent.DisplayRectangle.Size.Width - 4, m_GlobalAdminMDIParent.DisplayRectangle.Size.Height - 4)
            Else
                Return New Size(m_GlobalMDIParent.DisplayRectangle.Size.Width - 4, m_GlobalMDIParent.DisplayRectangle.Size.Height - 4)
            End If
        End If
    End Function

    Public Shared Function GetPreferedModalFormSize() As Size
        ' The 1024 by 768 setting is checked first, so it wins if both flags are set; with neither
        ' set, the MDI-based size is used.
        If GAApplicationSettings.IsRes1024By768 Then
            Return New Size(1024, 768)
        ElseIf GAApplicationSettings.IsRes800By600 Then
            Return New Size(800, 600)
        End If
        Return GetPreferedFormSize()
    End Function
End Class
