' Extends gLabel into a centred, non-numeric POS label that can obtain its text through a keyboard
' request. When OpenKeybaordOnFocus is set, a click calls
' CommonPOSTools.RaiseRequestLabelKeyBoardValue with KeyboardFormTitle and the label, then uses
' the value left in txt. The busyKeyboard flag guards this request against re-entry. The label
' also implements IPOSControl, but unlike the button and check box, its IsMarked defaults to
' False.
Imports Dramelio.Controls
Imports Dramelio.Data
Imports Dramelio.Tools
Imports System.Drawing
Imports System.ComponentModel
Imports Dramelio.POS.Common.POS
Imports Dramelio.POS.Tools
Public Class POSLabel
    Inherits gLabel
    Implements IPOSControl
    Private m_OpenKeyboardOnFocus As Boolean
    Public Property OpenKeybaordOnFocus() As Boolean
        Get
            Return Me.m_OpenKeyboardOnFocus
        End Get
        Set(ByVal value As Boolean)
            Me.m_OpenKeyboardOnFocus = value
        End Set
    End Property

    Private busyKeyboard As Boolean
    Private m_KeyboardFormTitle As String
    <DefaultValue("")> _
    Public Property KeyboardFormTitle() As String
        Get
            Return m_KeyboardFormTitle
        End Get
        Set(ByVal value As String)
            m_KeyboardFormTitle = value
        End Set
    End Property
    ''' <summary>
    ''' Base OnClick runs first so Click handlers fire before the keyboard request; the request is
    ''' made on click, not on focus.
    ''' </summary>
    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        If Me.m_OpenKeyboardOnFocus Then
            ' A click arriving while a request is still running is ignored.
            If Me.busyKeyboard Then Exit Sub
            Try
                Me.busyKeyboard = True
                Dim txt As String = Nothing
                CommonPOSTools.RaiseRequestLabelKeyBoardValue(Me.KeyboardFormTitle, Me, txt)
                ' A result equal to KeyBoardNoValue leaves Text unchanged; any other result
                ' replaces it.
                If Not txt = CommonPOSTools.KeyBoardNoValue Then Me.Text = txt
            Catch ex As Exception
            Finally
                ' Cleared even after an exception so later clicks still work.
                Me.busyKeyboard = False

            End Try
        End If

    End Sub
    Public Sub New()
        MyBase.New()
        ' Draws text with GDI+ (Graphics) rather than GDI.
        Me.UseCompatibleTextRendering = True
        Me.Numeric = False
        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    End Sub
    Private m_IsMarked As Boolean
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property IsMarked() As Boolean Implements IPOSControl.IsMarked
        Get
            Return Me.m_IsMarked
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsMarked = value
        End Set
    End Property

    Private m_TempColor1 As Drawing.Color
    <DefaultValue(GetType(System.Drawing.Color), ""), Browsable(False)> _
    Public Property TempColor1() As Drawing.Color Implements IPOSControl.TempColor1
        Get
            Return Me.m_TempColor1
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor1 = value
        End Set
    End Property
    <DefaultValue(GetType(System.Drawing.Color), ""), Browsable(False)> _
    Public Property TempColor2() As Drawing.Color Implements IPOSControl.TempColor2
        Get
            Return Me.m_TempColor2
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor2 = value
        End Set
    End Property
    Private m_TempColor2 As Drawing.Color
End Class
