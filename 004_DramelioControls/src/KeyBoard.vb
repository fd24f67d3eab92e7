Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KeyBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects such
            ' as the container must not be touched. components can be Nothing, so it is checked
            ' before use.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal sits in Finally so the UserControl is always disposed, even if
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in this class attach through Handles clauses. Assigning another
    ''' instance to one of these fields moves those handlers to the new button, and the old button
    ''' no longer raises them.
    ''' </summary>
    Friend WithEvents Button8 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn0 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn1 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn2 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn3 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn4 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn5 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn6 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn7 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn9 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn8 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tblRow1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbRow2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnU As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnY As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button14 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnP As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnO As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnW As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnQ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnTab As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnT As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnR As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnE As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button34 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button35 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button23 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button24 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAlt As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnSpace As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnCtrl As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnM As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnN As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button42 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button43 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button44 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnB As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnZ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnShift As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnX As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnV As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnC As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnH As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnJ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnL As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnK As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnG As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnCaps As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnF As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnKepP As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button33 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button36 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnA As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button38 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TBALL As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button39 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents KeyBoatdButton2 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnEnter As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnBackSpace As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnArrow As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnEsc As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnToggle As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents pcMin As Dramelio.Controls.KeyBoatdButton

#Region " Members "

    ''' <summary>
    ''' These Boolean flags all start as False until they are set.
    ''' </summary>
    Private m_Caps As Boolean, m_Shift As Boolean
    Public Event ToggleClicked As ToggleClickedEventHandler
    Private m_ShowToggle As Boolean
    Private m_UseLabels As Boolean, m_ShowShift As Boolean, m_ShowCaps As Boolean
    Private m_ShowEnter As Boolean
    Private m_ShowColorChanger As Boolean
    Private m_ShowEscape As Boolean
    Private m_MiddleButons As Control.ControlCollection
    Private m_IsShift As Boolean

    ''' <summary>
    ''' An array declared without bounds starts as Nothing, so m_BtnCtls must be assigned before it
    ''' is indexed or looped over.
    ''' </summary>
    Private m_BtnCtls() As Control
    ''' <summary>
    ''' Color is a structure, so each of these fields starts as Color.Empty until it is set, not as
    ''' a visible colour.
    ''' </summary>
    Private m_KeysBackColor As Color
    Private m_KeysForeColor As Color
    Private m_KeysBackColor2 As Color
    Private m_KeysCheckedColor As Color
    Private m_KeysUnCheckedColor As Color
    Private m_KeysFunctionColor1 As Color
    Private m_KeysFunctionColor2 As Color
    Private m_KeysTransparentPercentage As Integer
    Private m_ColorStyle As FadedColorStyle
    Private m_FunctionColorStyle As FadedColorStyle
    Private m_SendMainFunctionKeys As Boolean
    ''' <summary>
    ''' Reference fields such as m_KeysFont and m_MiddleButons start as Nothing until they are
    ''' assigned.
    ''' </summary>
    Private m_KeysFont As Font

#End Region

#Region " Events "

    Public Event KeyBoardColorChanged As KeyBoardColorChangedEventHandler
    Public Event ActiveControlChanged As ActiveControlChangedEventHandler

    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so code raising these events need not
    ''' check for subscribers first.
    ''' </summary>
    Public Event KeyClicked As KeyClickedEventHandler
    Public Event KeyNumricClicked As KeyNumricClickedEventHandler
    Public Event KeyFunctionClicked As KeyFunctionClickedEventHandler


#End Region

#Region " Constructors "

    Private crStyle As Integer
    Private m_Toggled As Boolean
#End Region

End Class
