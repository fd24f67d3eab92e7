' Hosts child windows inside a main form. Like frmMaster it paints composited, but ShowInForm
' places it, putting it in front of the main form's active child form. Each parent change hands it
' to POSForms.InitMDIChildForm. Both ShowInForm overloads report failures in a message box rather
' than throwing.
Imports System.Windows.Forms
Public Class frmMasterChild
    Inherits frmBase

    Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Uses the same composited-style setup and fallback as the master window, including its error
    ''' text.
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

    ''' <summary>
    ''' Hides the inherited ClientSize with a SizeF that always reports POSForms' preferred form
    ''' size. Assignments through this property have no effect.
    ''' </summary>
    Public Overloads Property ClientSize() As System.Drawing.SizeF
        Get
            Dim WinSize As Drawing.Size = POSForms.GetPreferedFormSize
            Dim WinSizeF As New System.Drawing.SizeF(WinSize.Width, WinSize.Height)

            Return WinSizeF
        End Get
        Set(ByVal value As System.Drawing.SizeF)

        End Set
    End Property
    ''' <summary>
    ''' Without MainForm, a modal request on a form that is not an MDI child returns ShowDialog's
    ''' result, and every other path returns None. With MainForm, the active child form is sent back
    ''' and this one is shown, raised and made active, without setting MdiParent.
    ''' </summary>
    Public Function ShowInForm(Optional ByVal modal As Boolean = True, Optional ByVal Dispose As Boolean = True, Optional ByVal MainForm As Form = Nothing) As System.Windows.Forms.DialogResult
        Try
            Dim ActiveF As Form
            Try
                If MainForm Is Nothing Then
                    If modal AndAlso Not Me.IsMdiChild Then Return Me.ShowDialog() Else Me.Show()
                Else
                    If TypeOf MainForm.ActiveControl Is Form Then
                        ActiveF = CType(MainForm.ActiveControl, Form)
                        ActiveF.SendToBack()
                    End If
                    If Not Me.Visible Then Me.Show()
                    Me.BringToFront()
                    MainForm.ActiveControl = Me
                End If
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            End Try
        Finally
        End Try
        Return Windows.Forms.DialogResult.None
    End Function
    ''' <summary>
    ''' Unlike the optional overload, this one makes the form an MDI child of MainForm, but only
    ''' when MainForm's active control is a form. A missing MainForm ends in a message box and a
    ''' None result.
    ''' </summary>
    Public Function ShowInForm(ByVal MainForm As Form) As System.Windows.Forms.DialogResult
        Try
            Dim ActiveF As Form
            Try
                If MainForm Is Nothing Then
                    Throw New Exception("Main form is nothing")
                Else
                    If TypeOf MainForm.ActiveControl Is Form Then
                        ActiveF = CType(MainForm.ActiveControl, Form)
                        ActiveF.SendToBack()
                        Me.MdiParent = MainForm
                    End If
                    If Not Me.Visible Then Me.Show()
                    Me.BringToFront()
                    MainForm.ActiveControl = Me
                End If


            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            End Try
        Finally

        End Try
        Return Windows.Forms.DialogResult.None
    End Function

    Private Sub frmMasterChild_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        ' Runs on every parent change, including removal from a parent.
        POSForms.InitMDIChildForm(Me)
    End Sub

End Class
