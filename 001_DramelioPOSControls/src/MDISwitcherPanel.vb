' Keeps a strip of radio-style buttons, one per MDI child of the form that hosts this panel, and
' switches between those children. On load, or when Forms is first read, SetParentForm finds the
' host form, makes it an MDI container and hooks its events. Each child activation runs AddForm,
' which either checks the child's existing button or makes the child borderless and fill-docked
' and adds a new checked button tagged with it. Clicking a button activates the tagged child.
' Hiding any child except Defaultform removes its button, so its next activation builds a fresh
' one.
Imports System.ComponentModel
Imports Dramelio.API
Imports Dramelio.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI.Reports
Public Class MDISwitcherPanel
  Inherits ScrollPanelBlock

  Private myform As Form
  Friend Defaultform As Form
  Private oldsize As Size

  ''' <summary>
  ''' Runs its body only once: after myform is set it returns at once, and while the panel is not
  ''' yet on a form it does nothing, so a later call can try again. Children that already exist get
  ''' buttons right away.
  ''' </summary>
  Private Sub SetParentForm()
    If myform IsNot Nothing Then Exit Sub
    If FindForm() Is Nothing Then Exit Sub
    myform = FindForm()
    If Not myform.IsMdiContainer Then myform.IsMdiContainer = True
    AddHandler myform.MdiChildActivate, AddressOf form_added
    AddHandler myform.ControlRemoved, AddressOf Form_Removed
    AddHandler myform.SizeChanged, AddressOf form_SizeChanged
    For Each frm As Form In myform.MdiChildren
      AddForm(frm)
    Next
  End Sub

  <Browsable(False)> _
  Friend ReadOnly Property Forms() As Form()
    Get
      ' Asked for before the panel has loaded (a login rebuilds the menu), it finds its form first.
      SetParentForm()
      Return Me.myform.MdiChildren
    End Get
  End Property

  Private Sub CheckMe()
    If myform Is Nothing Then
    End If
  End Sub

  Private Sub MDISwitcherPanel_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.HandleCreated

  End Sub

  Private Sub MDISwitcherPanel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    SetParentForm()
    CheckMe()
  End Sub

  Private Sub MDISwitcherPanel_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ParentChanged

  End Sub

  ''' <summary>
  ''' The Tag holds the form, and GetButton, AddForm and btn_Clicked use that Tag to match a button
  ''' to its child. The later slate-gray assignments replace the checked dark and medium colours set
  ''' a few lines earlier.
  ''' </summary>
  Private Function GetNewButton(ByVal ctl As Form) As POSRadioButton
    Dim btn As New POSRadioButton
    btn.AutoSize = True
    btn.Height = Me.Height
    btn.TextAlign = ContentAlignment.MiddleCenter
    btn.Tag = ctl
    btn.Margin = New Padding(1, 0, 1, 0)
    btn.Padding = New Padding(0, 0, 0, 0)
    btn.Text = ctl.Text
    btn.FadeApperance.ColorStyle = FadedColorStyle.Vertical
    btn.FadeApperance.CheckedColors.ForeColor = Color.White
    btn.FadeApperance.CheckedColors.BackColor = basePOSPreferences.DefaultBackColor
    btn.FadeApperance.CheckedColors.BackColorMedium = basePOSPreferences.DefaultBackColor
    btn.FadeApperance.CheckedColors.BackColorDark = basePOSPreferences.DefaultLighterBackColor
    btn.FadeApperance.BorderColor = basePOSPreferences.DefaultLighterBackColor
    btn.FadeApperance.BorderMouseOverColor = basePOSPreferences.DefaultLighterBackColor
    btn.FadeApperance.GradientCenterAlignment = ContentAlignment.BottomRight
    btn.FadeApperance.UsePathPainting = True
    btn.FadeApperance.CheckedColors.BackColorDark = Color.SlateGray
    btn.FadeApperance.CheckedColors.BackColorMedium = Color.LightSlateGray

    btn.Refresh()
    AddHandler btn.CheckedChanged, AddressOf btn_CheckedChanged
    AddHandler btn.Click, AddressOf btn_Clicked
    Return btn
  End Function

  ''' <summary>
  ''' Restyles a button whenever it is checked or unchecked. Checked buttons get bold white text.
  ''' Unchecked buttons get regular black text, a fill of RGB 221,236,255 and RGB 178,211,255 as the
  ''' dark shade.
  ''' </summary>
  Private Sub btn_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim btn As POSRadioButton = DirectCast(sender, POSRadioButton)
    Dim ColorBorder As Color = Color.FromArgb(178, 211, 255)
    Dim ColorBack As Color = Color.FromArgb(221, 236, 255)
    Dim oldFont As Font = btn.Font
    If btn.Checked = True Then
      btn.Font = New Font(btn.Font, FontStyle.Bold)
      btn.FadeApperance.BorderColor = basePOSPreferences.DefaultLighterBackColor
      btn.FadeApperance.BorderWidth = 1
      btn.ForeColor = Color.White
    Else
      btn.Font = New Font(btn.Font, FontStyle.Regular)
      btn.FadeApperance.BackColorDark = ColorBorder
      btn.FadeApperance.BackColorMedium = Color.Empty
      btn.ForeColor = Color.Black
      btn.FadeApperance.BackColor = ColorBack
      btn.FadeApperance.BorderColor = Color.WhiteSmoke
      btn.FadeApperance.BorderWidth = 1
      btn.FadeApperance.UsePathPainting = False

    End If
    ' The previous font is released unless it is the shared default or the parent's font.
    If oldFont IsNot Control.DefaultFont AndAlso (btn.Parent Is Nothing OrElse oldFont IsNot btn.Parent.Font) Then oldFont.Dispose()
    ' Copying the border colour into the hover colour keeps the border unchanged under the mouse.
    btn.FadeApperance.BorderMouseOverColor = btn.FadeApperance.BorderColor
    btn.Refresh()
  End Sub

  Private Sub btn_Clicked(ByVal sender As Object, ByVal e As System.EventArgs)
    If sender Is Nothing Then Exit Sub
    Dim btn As POSRadioButton = DirectCast(sender, POSRadioButton)
    ActivateControl(CType(btn.Tag, Form))
  End Sub

  Private Delegate Sub ActivateControlDelegate(ByVal ctl As Form)
  ''' <summary>
  ''' When called off the child's UI thread, it re-enters itself through Invoke on that form. Any
  ''' exception is discarded, so a failed activation leaves whichever child was already in front.
  ''' </summary>
  Private Sub ActivateControl(ByVal ctl As Form)
    Try
      If ctl.InvokeRequired = True Then
        Dim d As New ActivateControlDelegate(AddressOf ActivateControl)
        ctl.Invoke(d, New Object() {ctl})
      Else
        ctl.BringToFront()
        ctl.Activate()
      End If
    Catch ex As Exception
    End Try

  End Sub

  ''' <summary>
  ''' Compares and stores the panel's own Size, not the host form's. It records nothing while the
  ''' host is hidden.
  ''' </summary>
  Private Sub form_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    If oldsize = Size Then Exit Sub
    If myform.Visible = False Then Exit Sub
    oldsize = Size
  End Sub

  Private Sub AddForm(ByVal f As Form)
    ' A Nothing form means no child is active, so it checks whether the host should be hidden.
    If f Is Nothing Then CheckEmptyForm() : Exit Sub
    For Each c As Control In MyControls
      If c.Tag Is f Then
        CType(c, POSRadioButton).Checked = True
        Exit Sub
      End If
    Next

    For Each c As Control In MyControls
      If c.Tag Is f Then
        Exit Sub
      End If
    Next


    ' The window state is reset to Normal before docking, because the child is about to be shown
    ' filling the MDI area.
    If f.WindowState <> FormWindowState.Normal Then f.WindowState = FormWindowState.Normal

    Dim bt As POSRadioButton = GetNewButton(f)
    ' Removing the handler before adding it leaves only one subscription when a form is added
    ' again.
    RemoveHandler f.VisibleChanged, AddressOf form_VisbilityChanged
    AddHandler f.VisibleChanged, AddressOf form_VisbilityChanged
    f.Dock = DockStyle.Fill
    If f.FormBorderStyle <> System.Windows.Forms.FormBorderStyle.None Then f.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    If f.ControlBox Then f.ControlBox = False
    AddControl(bt)

    ' Checking the new button marks its form as the current one.
    bt.Checked = True

  End Sub

  ''' <summary>
  ''' Hides the host form when it has no MDI children or when none of them is visible.
  ''' </summary>
  Private Sub CheckEmptyForm()
    If myform.MdiChildren.Count = 0 Then myform.Hide()
    For Each frm As Form In myform.MdiChildren
      If frm.Visible Then Exit Sub
    Next
    myform.Hide()
  End Sub

  Private Sub form_VisbilityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim frm As Form = DirectCast(sender, Form)
    ' Defaultform keeps its button while hidden. Any other hidden child loses its button and its
    ' handler, and it gets both back through AddForm when it is next activated.
    If frm.Visible = False Then
      If frm IsNot Defaultform Then
        Dim b As Control = GetButton(frm)
        MyControls.Remove(b)
        RemoveHandler frm.VisibleChanged, AddressOf form_VisbilityChanged
        If frm Is Nothing Then
          CheckEmptyForm()
        End If
      End If
    End If

  End Sub

  Private Sub form_added(ByVal sender As Object, ByVal e As System.EventArgs)
    ' ActiveMdiChild can be Nothing here, and AddForm handles that case.
    Me.AddForm(myform.ActiveMdiChild)
  End Sub

  Private Sub Form_Removed(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
    ' A removed control whose Tag is no control (an owned pop-up has none) has no button.
    RemoveBtn(TryCast(e.Control.Tag, Control))
  End Sub

  ''' <summary>
  ''' Returns the first button whose Tag is this exact form instance, or Nothing if there is none.
  ''' </summary>
  Private Function GetButton(ByVal frm As Form) As Control
    For Each btn As Control In MyControls
      If btn.Tag Is frm Then Return btn
    Next
    Return Nothing
  End Function

End Class
