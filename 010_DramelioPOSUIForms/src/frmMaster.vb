' Provides a base window for the POS forms. It turns on composited painting, makes MDI children
' borderless and docked to fill their parent, and makes top-level windows topmost and maximized
' according to the debug settings. AfterInit applies that layout and runs from both the
' constructor and HandleCreated. Showing and hiding go through POSForms: ShowDialog registers the
' form with FormShowed and takes its owner from GetParentForm, while Hide, FormClosing and
' VisibleChanged each call FormHide, so one close can notify it more than once. User-started
' closes of top-level windows are cancelled, so such windows leave the screen through CloseMe,
' Hide or a dialog result.
Imports System.Windows.Forms
Imports Dramelio.Common


Public Class frmMaster
    Inherits frmBase
    Implements IThemeObject

    ''' <summary>
    ''' The form must not be maximized
    ''' </summary>
    Protected NoMax As Boolean

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Adds the composited extended style, which makes Windows paint the form and all its children
    ''' bottom-to-top with double buffering to cut flicker. The designer gets the base parameters
    ''' unchanged, and any failure shows a message and falls back to the base parameters as well.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Try
                If Me.DesignMode Then Return MyBase.CreateParams
                Dim cp As CreateParams = MyBase.CreateParams
                Try
                    cp.ExStyle = cp.ExStyle Or &H2000000    'COMPOSITED
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox("Error creating the custom parm of the master window", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
                    Return MyBase.CreateParams
                End Try
                Return cp
            Catch ex As Exception
                GAMsgBox.ShowMsgbox("Error creating the base parms of the master window", MsgBoxStyle.OkOnly Or MsgBoxStyle.Critical)
                Return MyBase.CreateParams
            End Try
        End Get
    End Property

#End Region

    ''' <summary>
    ''' MDI children are made borderless, lose their control box and are docked to fill their
    ''' parent. Each property is written only when it differs, avoiding needless relayout. Top-level
    ''' windows get TopMost and, unless excluded, a maximized or sizable state from the debug
    ''' settings, and are then repainted at once.
    ''' </summary>
    Public Shared Sub AfterInit(ByVal form As Form)
        If form.IsMdiChild Then
            If form.FormBorderStyle <> FormBorderStyle.None Then form.FormBorderStyle = FormBorderStyle.None
            If form.ControlBox Then form.ControlBox = False
            If form.Dock <> DockStyle.Fill Then form.Dock = DockStyle.Fill
            form.ValidateChildren()
        Else
            ' In master debug mode a top-level window is left exactly as the designer built it.
            If GAApplicationSettings.IsMasterDebug Then Exit Sub
            If GAApplicationSettings.IsDebugingNoTopMost Then
                form.TopMost = False
            Else : form.TopMost = True
            End If

            Dim F As frmMaster = TryCast(form, frmMaster)
            ' The loop runs at most once and acts as a guarded block for frmMaster instances whose
            ' NoMax is False. The constructor's call sees NoMax at its default False because
            ' subclass initializers have not run yet, while the call from HandleCreated sees the
            ' subclass's value.
            While F IsNot Nothing AndAlso Not F.NoMax
                If GAApplicationSettings.IsDebugingNoMax Then
                    form.WindowState = FormWindowState.Normal
                    form.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                    form.ControlBox = True
                Else
                    ' A window opened while the global MDI parent exists and is visible keeps its
                    ' designed size and position.
                    If POSForms.m_GlobalMDIParent Is Nothing OrElse Not POSForms.m_GlobalMDIParent.Visible Then
                        form.WindowState = FormWindowState.Maximized
                        form.StartPosition = FormStartPosition.CenterScreen
                    End If
                End If
                Exit While
            End While

            ' Invalidate followed by Update paints the new state synchronously rather than on a
            ' later message-loop pass.
            form.Invalidate()
            form.Update()
        End If
    End Sub
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        If Me.DesignMode Then Exit Sub

        ' Layout is suspended around AfterInit so its border, dock and state changes apply as one
        ' batch. ResumeLayout(False) does not force an immediate layout pass.
        Me.SuspendLayout()
        Me.ShowInTaskbar = False
        AfterInit(Me)
        Me.ResumeLayout(False)
    End Sub

#Region " Events "

    ''' <summary>
    ''' close the form event
    ''' </summary>
    ''' <param name="sender">Form</param>
    ''' <param name="Cancel">Cancel parm to see if the form is needed to be closed or not</param>
    Public Event SaveClose(ByVal sender As Object, ByRef Cancel As Boolean)
    ''' <summary>
    ''' save and add a new event to the form
    ''' </summary>
    Public Event SaveNew(ByVal sender As Object, ByRef Cancel As Boolean)
    ''' <summary>
    ''' cancel changes event to the form
    ''' </summary>
    Public Event CacnelChanges(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' delete item event on the form
    ''' </summary>
    Public Event DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Occurs when the presenter needs to know which owner form 
    ''' It is used when the page calls one of the showdialog methods
    ''' </summary>
    Public Shared Event OwnerFormRequested(ByVal sender As Object, ByVal e As EventArgs, ByRef Owner As IWin32Window)

#End Region

#Region " Property"
    Private m_IsGlobalFormUsed As Boolean = True
    Protected Friend Property IsGlobalFormUsed() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            m_IsGlobalFormUsed = value
        End Set
    End Property
#End Region

#Region " Methods "

    ''' <summary>
    ''' Being Shadows, this Hide only runs when called through a frmMaster reference. POSForms is
    ''' told first, even for a disposed form, and any error from the base Hide is discarded.
    ''' </summary>
    Public Shadows Sub Hide()
        POSForms.FormHide(Me)
        If Me.IsDisposed Then Exit Sub
        Try
            MyBase.Hide()
        Catch ex As Exception
        End Try
    End Sub
    Private m_IsModal As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsModal() As Boolean
        Get
            Return m_IsModal
        End Get
        Set(ByVal value As Boolean)
            m_IsModal = value
        End Set
    End Property
    Public Shadows Sub Show()
        MyBase.Show()
    End Sub
    Public Shadows Sub Show(ByVal MDIFrm As Form)
        Me.MdiParent = MDIFrm
        MyBase.Show()
    End Sub

    Protected Friend Function BaseShowDialog() As MsgBoxResult
        Return CType(MyBase.ShowDialog, MsgBoxResult)
    End Function
    ''' <summary>
    ''' Returns the dialog result cast to MsgBoxResult, whose OK through No values match
    ''' DialogResult's. A DialogResult of None becomes zero, which matches no button.
    ''' </summary>
    Public Shadows Function ShowDialog() As MsgBoxResult
        POSForms.FormShowed(Me)

        Dim ParentForm As System.Windows.Forms.Form = CType(POSForms.GetParentForm(Me), Form)
        ' A child dialog inherits IsModal from a frmMaster parent, so the flag follows a chain of
        ' nested dialogs.
        If TypeOf ParentForm Is frmMaster Then IsModal = CType(ParentForm, frmMaster).IsModal

        Try
            If IsGlobalFormUsed AndAlso ParentForm Is POSForms.m_GlobalMDIParent Then
                Me.MdiParent = POSForms.m_GlobalMDIParent
                MyBase.Show()
                ' In this branch the form is shown as a non-modal MDI child, and the caller gets
                ' Nothing, the enum's zero value, instead of an answer.
                Return Nothing
            End If

            Dim ActiveWin32Form As System.Windows.Forms.IWin32Window = Nothing
            ActiveWin32Form = ParentForm

            Me.Refresh()

            If ActiveWin32Form IsNot Nothing AndAlso ActiveWin32Form IsNot Me Then
                Try
                    ' If showing with that owner throws, the dialog is retried without an owner so
                    ' that it still opens.
                    Return CType(MyBase.ShowDialog(ActiveWin32Form), MsgBoxResult)
                Catch ex As Exception
                    Return CType(MyBase.ShowDialog(), MsgBoxResult)
                End Try
            Else
                Return CType(MyBase.ShowDialog(), MsgBoxResult)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Reads the second-screen flag from the application settings and passes it to the two-argument
    ''' overload.
    ''' </summary>
    Public Shared Sub CenterForm(ByVal F As Form)
        If GAApplicationSettings.IsUseSecondScreen Then CenterForm(F, True) Else CenterForm(F, False)
    End Sub
    Private m_DisposeForm As Boolean
    Public Property DisposeForm() As Boolean
        Get
            Return m_DisposeForm
        End Get
        Set(ByVal value As Boolean)
            m_DisposeForm = value
        End Set
    End Property
    ''' <summary>
    ''' Hide runs before Dispose so POSForms is notified while the form is still intact. Without
    ''' DisposeForm the instance stays alive, only hidden.
    ''' </summary>
    Public Shadows Sub CloseMe()
        If DisposeForm Then
            Hide()
            Dispose()
        Else : Hide()
        End If
    End Sub
    ''' <summary>
    ''' Only a maximized top-level form is affected: it gets a manual start position at the screen
    ''' origin. MDI children and forms in the normal state are left where they are.
    ''' </summary>
    Public Shared Sub CenterForm(ByVal F As Form, ByVal UseSecondScreen As Boolean)
        'Center Default
        If F.IsMdiChild Then Exit Sub
        If F.WindowState = FormWindowState.Maximized Then
            F.StartPosition = FormStartPosition.Manual
            F.Location = New Point(0, 0)
        Else
        End If
    End Sub
    ''' <summary>
    ''' Steps from 0.8 to full opacity in 0.01 increments, about twenty synchronous repaints, and
    ''' blocks the UI thread until done.
    ''' </summary>
    Public Sub FadeIn()
        Me.Opacity = 0.8
        While (Me.Opacity < 1)
            Me.Opacity += 0.01
            Me.Refresh()
        End While
    End Sub

    Public Sub FadeOut()
        ' Runs down to zero in 0.01 steps, up to a hundred repaints from full opacity.
        ' Form.Opacity clamps values to the 0–1 range, so the loop ends even when floating-point
        ' steps overshoot.
        While (Me.Opacity > 0)
            Me.Opacity -= 0.01
            Me.Refresh()
        End While
    End Sub
    Public Sub Juggle()

    End Sub
#End Region

#Region " Themes "
    Private m_ThemeObjectKey As String
    Public Property ThemeObjectKey() As String Implements IThemeObject.ThemeObjectKey
        Get
            Return m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            ' Each assignment reapplies the theme at once, even when the key is unchanged.
            m_ThemeObjectKey = value
            ThemeController.ApplyTheme(Me)
        End Set
    End Property
#End Region

#Region " Labeling "

    Public Const Title As String = ""

    Private m_FormPrefix As String = ""
    <System.ComponentModel.DefaultValue(GetType(String), "")> _
    Public Property FormPrefix() As String
        Get
            Return m_FormPrefix
        End Get
        Set(ByVal value As String)
            m_FormPrefix = value
        End Set
    End Property
#End Region

    Protected Friend CancelClosing As Boolean
    Private m_InProgress As Boolean
    Public Property InProgress() As Boolean
        Get
            Return m_InProgress
        End Get
        Set(ByVal value As Boolean)
            m_InProgress = value
        End Set
    End Property
    Private Sub frmMaster_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.DesignMode Then Exit Sub
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            ' Mono also reports UserClosing when a modal dialog closes on its DialogResult; that
            ' is the dialog's answer, which Windows reports as no close reason, so it may close.
            If Not Me.IsMdiChild AndAlso Not (Me.Modal AndAlso Me.DialogResult <> DialogResult.None) Then
                e.Cancel = True
            End If
        End If
        ' CancelClosing vetoes every close, whatever its reason.
        If CancelClosing Then e.Cancel = True
        ' POSForms is told even when the close was cancelled.
        POSForms.FormHide(Me)
    End Sub

    Private Sub frmMaster_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

        ' Reapplies the layout whenever a handle is created, including one recreated after a style
        ' change, so border, dock and state settings survive.
        AfterInit(Me)

    End Sub

    Private Sub frmMaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub frmMaster_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' When the form is embedded in another form, it fills that form.
        If Me.ParentForm IsNot Nothing Then
            Me.Dock = DockStyle.Fill
        End If

    End Sub

    Private Sub frmMaster_RegionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.RegionChanged
    End Sub

    Private Sub frmMaster_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub frmMaster_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
    End Sub

    Private Sub frmMaster_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
    End Sub

    Private Sub frmMaster_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub
    Private busyText As Boolean
    Private Sub frmMaster_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' Setting Text below raises TextChanged again, and this flag stops that nested call from
        ' adding the prefix twice.
        If busyText Then Exit Sub
        Try
            busyText = True
            ' For example, with FormPrefix "POS - " and Text "Sales ", Text becomes "POS - Sales".
            ' A title that already contains the prefix anywhere is left unchanged.
            If ((Text.IndexOf(FormPrefix) = -1)) AndAlso Text <> "" Then
                Me.Text = FormPrefix & Text.Trim
            End If
        Catch ex As Exception

        Finally
            busyText = False
        End Try
    End Sub

    Private Sub frmMaster_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating

    End Sub

    ''' <summary>
    ''' Centred on a parent smaller than itself, a window would start above the screen: Windows
    ''' keeps it on the screen, Mono does not.
    ''' </summary>
    Private Sub frmMaster_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        ' Only the vertical position is corrected, against the working area of the screen holding
        ' the form. Horizontal placement and the bottom edge are not checked.
        If TopLevel AndAlso Top < Screen.FromControl(Me).WorkingArea.Top Then Top = Screen.FromControl(Me).WorkingArea.Top
    End Sub

    Private Sub frmMaster_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.DesignMode Then Exit Sub
        ' Each time the form becomes visible, including a re-show after Hide, the resolution check
        ' runs again.
        If Not Me.Visible Then POSForms.FormHide(Me) Else POSForms.CheckResolution(Me)
    End Sub

End Class
