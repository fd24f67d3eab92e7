' Hosts other screens in a dialog-style window with an MDISwitcher header docked at the top.
' ShowDialog can remember a default form, registers the holder with POSForms, then shows it
' modally. Visibility changes toggle the shared BasePOSTools.SuspendProcess and
' frmNumEntry.GlobalUseLabels flags, so they keep their shown-state values only while the holder
' is visible.
Imports Dramelio.POS.UI.Forms

Public Class frmAdminHolder3

#Region "Members Procedures and functions"

    Private mydefForm As Form
#End Region
#Region "Shared Procedures"

    Public Shadows Function ShowDialog(ByVal DefForm As Form) As DialogResult
        ' A Nothing argument leaves any stored form in place, so the parameterless overload never
        ' clears it.
        If Not DefForm Is Nothing Then
            mydefForm = DefForm
        End If

        POSForms.FormShowed(Me)
        Return MyBase.ShowDialog()
    End Function
#End Region
#Region "Overriden Procedures"
    Public Shadows Function ShowDialog() As DialogResult
        Return Me.ShowDialog(Nothing)
    End Function
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Try
                ' In the designer the base parameters are returned unchanged.
                If Me.DesignMode Then
                    Return MyBase.CreateParams
                End If
                Dim params As System.Windows.Forms.CreateParams = MyBase.CreateParams
                Try
                    ' Adds one extended window style bit to the base parameters; if that fails,
                    ' the unmodified base parameters are returned instead.
                    params.ExStyle = params.ExStyle Or &H2000000
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox("Error creating the custom parm of the master window", MsgBoxStyle.Critical)
                    Return MyBase.CreateParams
                End Try
                Return params
            Catch ex As Exception
                GAMsgBox.ShowMsgbox("Error creating the base parms of the master window", MsgBoxStyle.Critical)
                Return MyBase.CreateParams
            End Try
        End Get
    End Property

#End Region

    Public Sub New()
        MyBase.New()

        'Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.BackColor = UI.basePOSPreferences.DefaultBackColor
        ' The header: its window buttons are this holder's MDI children, and it hides the holder
        ' once the last one closes.
        Me.Controls.Add(New MDISwitcher With {.Dock = DockStyle.Top})

        BasePOSTools.CheckResolution(Me)
        frmMaster.AfterInit(Me)

    End Sub

    Private Sub frmMaster_VisibleChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.DesignMode Then
            Exit Sub
        End If

        ' Hiding reverses the settings made on show and unregisters the form from POSForms.
        If Not Me.Visible Then
            POSForms.FormHide(Me)
            BasePOSTools.SuspendProcess = False
            frmNumEntry.GlobalUseLabels = True
        Else
            BasePOSTools.SuspendProcess = True
            frmNumEntry.GlobalUseLabels = False
        End If
    End Sub


End Class
