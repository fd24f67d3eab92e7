<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class gKeyBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing flag is False when called from the finalizer, when other managed
            ' objects must not be touched, so the container is disposed only on an explicit
            ' Dispose. components stays Nothing until the designer adds a component that needs it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose sits in Finally so the base control is still disposed even when
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, each key field moves any Handles-clause handlers to whatever button is
    ''' assigned to it. Replacing a key through its field keeps those handlers, but a button added
    ''' straight to a row panel gets none.
    ''' </summary>
    Friend WithEvents Button8 As gKeyboardButton
    Friend WithEvents btn0 As gKeyboardButton
    Friend WithEvents btn1 As gKeyboardButton
    Friend WithEvents btn2 As gKeyboardButton
    Friend WithEvents btn3 As gKeyboardButton
    Friend WithEvents btn4 As gKeyboardButton
    Friend WithEvents btn5 As gKeyboardButton
    Friend WithEvents btn6 As gKeyboardButton
    Friend WithEvents btn7 As gKeyboardButton
    Friend WithEvents btn9 As gKeyboardButton
    Friend WithEvents btn8 As gKeyboardButton
    Friend WithEvents tblRow1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbRow2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnU As gKeyboardButton
    Friend WithEvents btnY As gKeyboardButton
    Friend WithEvents Button14 As gKeyboardButton
    Friend WithEvents btnP As gKeyboardButton
    Friend WithEvents btnO As gKeyboardButton
    Friend WithEvents btnW As gKeyboardButton
    Friend WithEvents btnQ As gKeyboardButton
    Friend WithEvents btnTab As gKeyboardButton
    Friend WithEvents btnT As gKeyboardButton
    Friend WithEvents btnR As gKeyboardButton
    Friend WithEvents btnE As gKeyboardButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button34 As gKeyboardButton
    Friend WithEvents Button35 As gKeyboardButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button23 As gKeyboardButton
    Friend WithEvents Button24 As gKeyboardButton
    Friend WithEvents tbRow5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAlt As gKeyboardButton
    Friend WithEvents btnSpace As gKeyboardButton
    Friend WithEvents btnCtrl As gKeyboardButton
    Friend WithEvents tbRow4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnM As gKeyboardButton
    Friend WithEvents btnN As gKeyboardButton
    Friend WithEvents Button42 As gKeyboardButton
    Friend WithEvents Button43 As gKeyboardButton
    Friend WithEvents Button44 As gKeyboardButton
    Friend WithEvents btnB As gKeyboardButton
    Friend WithEvents btnZ As gKeyboardButton
    Friend WithEvents btnShift As gKeyboardButton
    Friend WithEvents btnX As gKeyboardButton
    Friend WithEvents btnV As gKeyboardButton
    Friend WithEvents btnC As gKeyboardButton
    Friend WithEvents tbRow3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnH As gKeyboardButton
    Friend WithEvents btnJ As gKeyboardButton
    Friend WithEvents btnL As gKeyboardButton
    Friend WithEvents btnK As gKeyboardButton
    Friend WithEvents btnG As gKeyboardButton
    Friend WithEvents btnCaps As gKeyboardButton
    Friend WithEvents btnF As gKeyboardButton
    Friend WithEvents btnKepP As gKeyboardButton
    Friend WithEvents Button33 As gKeyboardButton
    Friend WithEvents Button36 As gKeyboardButton
    Friend WithEvents btnA As gKeyboardButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button38 As gKeyboardButton
    Friend WithEvents TBALL As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button39 As gKeyboardButton
    Friend WithEvents KeyBoatdButton2 As gKeyboardButton
    Friend WithEvents btnEnter As gKeyboardButton
    Friend WithEvents btnBackSpace As gKeyboardButton
    Friend WithEvents btnArrow As gKeyboardButton
    Friend WithEvents btnEsc As gKeyboardButton
    Friend WithEvents btnToggle As gKeyboardButton
    Friend WithEvents pcMin As gKeyboardButton

    ''' <summary>
    ''' Both flags start False, so the keyboard begins unshifted with Caps off.
    ''' </summary>
    Private m_Caps As Boolean
    Private m_Shift As Boolean
    Public Event ToggleClicked As ToggleClickedEventHandler
    Public Event KeyBoardColorChanged As KeyBoardColorChangedEventHandler
    Private m_ShowToggle As Boolean
    Private m_ShowAltCtrl As Boolean
    Private m_UseLabels As Boolean
    Private m_ShowEnter As Boolean
    Private m_ShowColorChanger As Boolean
    Private m_ShowEscape As Boolean
    Private m_MiddleButons As Control.ControlCollection
    Private m_IsShift As Boolean
    Private m_BtnCtls() As Control
    ''' <summary>
    ''' Drawing.Color is a structure, so these colours start as Color.Empty, not Nothing, until they
    ''' are set.
    ''' </summary>
    Private m_KeysBackColor As Drawing.Color
    Private m_KeysForeColor As Drawing.Color
    Private m_KeysBackColor2 As Drawing.Color
    Private m_KeysCheckedColor As Drawing.Color
    Private m_KeysUnCheckedColor As Drawing.Color
    Private m_KeysFunctionColor1 As Drawing.Color
    Private m_KeysFunctionColor2 As Drawing.Color
    ''' <summary>
    ''' This Integer starts at 0 until assigned.
    ''' </summary>
    Private m_KeysTransparentPercentage As Integer
    Private m_ColorStyle As FadedColorStyle
    Private m_FunctionColorStyle As FadedColorStyle
    Public Event ActiveControlChanged As ActiveControlChangedEventHandler
    Private m_SendMainFunctionKeys As Boolean
    ''' <summary>
    ''' The font starts as Nothing until one is assigned.
    ''' </summary>
    Private m_KeysFont As Drawing.Font

    Public Event KeyClicked As KeyClickedEventHandler
    Public Event KeyNumricClicked As KeyNumricClickedEventHandler
    Public Event KeyFunctionClicked As KeyFunctionClickedEventHandler
    ''' <summary>
    ''' This style number starts at 0 until assigned.
    ''' </summary>
    Private crStyle As Integer
    Private m_Toggled As Boolean
End Class
