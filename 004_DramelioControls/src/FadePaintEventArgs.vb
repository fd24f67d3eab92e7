' Extends PaintEventArgs with what a fade renderer needs for one paint pass: mouse status, the
' appearance object, the inner rectangle, buffer offsets, a color table and a list of rectangles.
' The short constructor sets only graphics, clip, mouse status, appearance and inner rectangle. It
' leaves the color table and rectangle list as Nothing and both buffers at 0. Setting
' InnerRectangle also writes the value into the appearance, so the two stay in step. ColorData is
' built from the appearance's control on first read and then cached.
#Region "Namespace Imports"

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel.Design.Serialization
Imports System.ComponentModel.Design
Imports System.Runtime.InteropServices
Imports System.Security.Permissions.SecurityPermissionAttribute
Imports System.Resources
Imports System.Security
Imports System.Security.Permissions
Imports System.Collections

#End Region

''' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'''
''' Summary:
'''     Centralizes all painting Operation On a Base Fader Control
'''     Base Painter
'''
''' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
Public Class FadePaintEventArgs
    Inherits PaintEventArgs


#Region " Base PaintArgs Brushes "

    Dim m_Recs As ArrayList
    Dim m_PassChar As String = ""

    ''' <summary>
    ''' Per-edge border flags, each starting True for every new instance.
    ''' </summary>
    Friend DrawBottomBorder As Boolean = True, DrawRightBorder As Boolean = True,
    DrawleftBorder As Boolean = True, DrawTopBorder As Boolean = True
#End Region

#Region " Text Formating "

    Dim m_Contr As IFadeControl
    ''' <summary>
    ''' Read through ActualRec. No constructor sets it, so it stays an empty Rectangle until Friend
    ''' or derived code assigns it.
    ''' </summary>
    Protected Friend m_ActRec As Rectangle
    Friend TextFormat As StringFormat
    Friend WaterMarkFormat As StringFormat

#End Region

#Region " Image Rectangeles "

    Friend ImageRectangle As RectangleF ' Gets or Sets the image Rectangle

    Dim m_MouseStatus As MouseStatusType

#End Region


    ''' <summary>
    ''' Stored as Object and cast back to ColorsStyle by CTable; only the long constructor assigns
    ''' it.
    ''' </summary>
    Dim m_ColorTable As Object
    Dim m_FadeApperance As IFadedBase ' Gets Of Sets the Faders Apperance
    Dim m_InnerRectangle As Rectangle
    Dim m_BufferX As Integer
    Dim m_BufferY As Integer
    Dim m_ColorData As ColorData
    ''' <summary>
    ''' Guards the one-time build of m_ColorData in the ColorData property.
    ''' </summary>
    Dim IsColordataInit As Boolean

    Friend Property PasswordChar() As String
        Get
            Return m_PassChar
        End Get
        Set(ByVal value As String)
            m_PassChar = value
        End Set
    End Property

    Friend Property Control() As IFadeControl
        Get
            Return m_Contr
        End Get
        Set(ByVal Value As IFadeControl)
            m_Contr = Value
        End Set
    End Property

    Public ReadOnly Property ActualRec() As Rectangle
        Get
            ' Control must be assigned before this is read, or it throws, even though the returned
            ' rectangle does not come from m_Contr.
            If m_Contr Is Nothing Then Throw New Exception("Base control is not set")
            Return m_ActRec
        End Get
    End Property

    ' Constructors 
    Public Sub New(ByVal graphics As Graphics, ByVal cliprec As Rectangle, ByVal MStatus As MouseStatusType, _
                   ByVal FApperance As IFadedBase, ByVal InnerRect As Rectangle)
        MyBase.New(graphics, cliprec)
        m_InnerRectangle = InnerRect
        m_FadeApperance = FApperance
        m_MouseStatus = MStatus
    End Sub

    Public Sub New(ByVal graphics As Graphics, ByVal cliprec As Rectangle, ByVal cTable As ColorsStyle, ByVal MStatus _
                   As MouseStatusType, ByVal FApperance As IFadedBase, ByVal InnerRect As Rectangle, ByVal BufferX As Integer,
                    ByVal bufferY As Integer, ByVal Rectangles As ArrayList)
        MyBase.New(graphics, cliprec)
        m_InnerRectangle = InnerRect
        m_FadeApperance = FApperance
        m_MouseStatus = MStatus
        m_ColorTable = cTable
        m_BufferX = BufferX
        m_BufferY = bufferY
        m_Recs = Rectangles
    End Sub

    Friend Property Rectangles() As ArrayList
        Get
            Return Me.m_Recs
        End Get
        Set(ByVal Value As ArrayList)
            m_Recs = Value
        End Set
    End Property

    Public ReadOnly Property CTable() As ColorsStyle
        Get
            Return CType(m_ColorTable, ColorsStyle)
        End Get
    End Property

    Public ReadOnly Property MouseStatus() As MouseStatusType
        Get
            Return m_MouseStatus
        End Get
    End Property

    Public ReadOnly Property FadeApperance() As IFadedBase
        Get
            Return Me.m_FadeApperance
        End Get
    End Property

    Friend Property InnerRectangle() As Rectangle
        Get
            Return Me.m_InnerRectangle
        End Get
        Set(ByVal Value As Rectangle)
            Me.m_InnerRectangle = Value
            ' Mirrors the new rectangle into the appearance. The cast requires FadeApperance to be
            ' a BaseFader, or CType throws InvalidCastException; a Nothing appearance throws
            ' NullReferenceException. Either way the local field has already changed.
            CType(Me.FadeApperance, BaseFader).m_InnerRect = Me.m_InnerRectangle
        End Set
    End Property

    Public ReadOnly Property BufferX() As Integer
        Get
            Return Me.m_BufferX
        End Get
    End Property

    Friend ReadOnly Property ColorData() As ColorData
        Get
            ' Built lazily from the appearance's control, cast to a Windows Forms Control. Later
            ' color changes on that control are not picked up, because the flag stays True for the
            ' life of this object.
            If Not IsColordataInit Then
                m_ColorData = Global.Dramelio.Controls.ColorData.GetCommonCD(CType(FadeApperance.Control, System.Windows.Forms.Control))
                IsColordataInit = True
            End If
            Return m_ColorData
        End Get
    End Property

    Public ReadOnly Property BufferY() As Integer
        Get
            Return Me.m_BufferY
        End Get
    End Property


End Class
