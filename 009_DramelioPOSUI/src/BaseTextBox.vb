' A text box for point-of-sale screens that holds the IPOSControl marking state and two temporary
' colours. It also stores settings for opening an on-screen keyboard on focus, with a title for
' that keyboard form. Its border style is kept in a field and forced back onto the base control,
' starting as a single fixed border. The box is set to non-numeric when it is created.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class BaseTextBox
    Inherits Dramelio.Controls.GATextBox
    Implements IPOSControl

    ''' <summary>
    ''' Controls start marked, matching the DefaultValue attribute on IsMarked.
    ''' </summary>
    Private m_IsMarked As Boolean = True
    Private m_TempColor1 As Color
    Private m_TempColor2 As Color
    Public m_BorderStyle As BorderStyle = BorderStyle.FixedSingle
    Private m_OpenKeyboardOnFocus As Boolean
    Private m_KeyboardFormTitle As String

    Public Sub New()
        MyBase.New()
        Me.Numeric = False
        MyBase.BorderStyle = m_BorderStyle
    End Sub

    <DefaultValue(GetType(Boolean), "True")> _
    Public Property IsMarked() As Boolean Implements IPOSControl.IsMarked
        Get
            Return m_IsMarked
        End Get
        Set(ByVal value As Boolean)
            m_IsMarked = value
        End Set
    End Property

    ''' <summary>
    ''' The default "1" is BorderStyle.FixedSingle, the field's initial value, so the designer does
    ''' not serialize the unchanged style.
    ''' </summary>
    <DefaultValue(GetType(BorderStyle), "1")> _
    Public Overloads Property BorderStyle() As BorderStyle
        Get
            ' Reading the property reapplies the stored style if the base value was changed
            ' elsewhere, so the field always wins.
            If MyBase.BorderStyle <> m_BorderStyle Then
                MyBase.BorderStyle = m_BorderStyle
            End If
            Return m_BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            m_BorderStyle = value
            MyBase.BorderStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) keeps the temporary colours out of the designer's property grid, since they
    ''' are set only from code.
    ''' </summary>
    <DefaultValue(GetType(Color), ""), Browsable(False)> _
    Public Property TempColor1() As Color Implements IPOSControl.TempColor1
        Get
            Return m_TempColor1
        End Get
        Set(ByVal value As Color)
            m_TempColor1 = value
        End Set
    End Property

    <DefaultValue(GetType(Color), ""), Browsable(False)> _
    Public Property TempColor2() As Color Implements IPOSControl.TempColor2
        Get
            Return m_TempColor2
        End Get
        Set(ByVal value As Color)
            m_TempColor2 = value
        End Set
    End Property

    Public Property OpenKeybaordOnFocus() As Boolean
        Get
            Return m_OpenKeyboardOnFocus
        End Get
        Set(ByVal value As Boolean)
            m_OpenKeyboardOnFocus = value
        End Set
    End Property
    <DefaultValue("")> _
    Public Property KeyboardFormTitle() As String
        Get
            Return m_KeyboardFormTitle
        End Get
        Set(ByVal value As String)
            m_KeyboardFormTitle = value
        End Set
    End Property
End Class
