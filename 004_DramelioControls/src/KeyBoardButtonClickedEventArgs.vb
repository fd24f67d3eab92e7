' Carries a keyboard-button click to its handlers. Both constructors copy the button's key code
' and active control when the args are built, so later changes to the button do not show up here.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Design

#End Region

Public Class KeyBoardButtonClickedEventArgs
    Inherits EventArgs
    Public Sub New(ByVal key As gKeyboardButton)
        MyBase.New()
        m_KeyValue = key.KeyCode
        m_ActiveControl = key.ActiveControl
    End Sub
    Public Sub New(ByVal key As KeyBoatdButton)
        MyBase.New()
        m_KeyValue = key.KeyCode
        m_ActiveControl = key.ActiveControl
        ' Only this overload keeps the button itself. Args built from a gKeyboardButton return
        ' Nothing from KeyButton.
        m_KeyBtn = key
    End Sub
    Private m_KeyValue As Keys
    Private m_KeyBtn As KeyBoatdButton
    Private m_ActiveControl As Control
    Public ReadOnly Property ActiveControl() As Control
        Get
            Return m_ActiveControl
        End Get
    End Property
    Public ReadOnly Property KeyCode() As Keys
        Get
            Return m_KeyValue
        End Get
    End Property
    Public ReadOnly Property KeyButton() As KeyBoatdButton
        Get
            Return m_KeyBtn
        End Get
    End Property
End Class
