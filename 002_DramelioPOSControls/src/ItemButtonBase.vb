' A button built on RDButton that also serves as an IGCheckControl, so code working through that
' interface can hold it like any other check control. It keeps two pieces of state, a watermark
' text and one CheckedRenderParameters object tied to this button, and both are reached through
' the interface members.
Imports Dramelio.Controls

Public Class ItemButtonBase
    Inherits RDButton
    Implements IGCheckControl


    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Created on the first read of Parameters and kept for the button's lifetime, so every read
    ''' returns the same object.
    ''' </summary>
    Private m_FadeHandler As CheckedRenderParameters

    ''' <summary>
    ''' Starts as an empty string, so readers get Nothing only if Nothing is assigned.
    ''' </summary>
    Private m_WaterMarkText As String = ""

    Public Property WaterMarkText() As String Implements IGCheckControl.WaterMarkText
        Get
            Return m_WaterMarkText
        End Get
        Set(ByVal value As String)
            m_WaterMarkText = value
        End Set
    End Property

    Public ReadOnly Property Parameters() As CheckedRenderParameters Implements IGCheckControl.Parameters
        Get
            If m_FadeHandler Is Nothing Then
                ' The render parameters are bound to this button instance when they are created.
                m_FadeHandler = New CheckedRenderParameters(Me)
            End If

            Return m_FadeHandler
        End Get
    End Property

    Public Property AutoSize As Boolean Implements IGCheckControl.AutoSize
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property Focusable As Boolean Implements IGCheckControl.Focusable
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' These attributes put RenderType in the designer's Appearance group and give it a designer
    ''' default of "0".
    ''' </summary>
    <System.ComponentModel.DefaultValue("0")> _
<System.ComponentModel.Category("Appearance")> _
    Public Overloads Property RenderType As SelectionBoxRenderType
        Get

        End Get
        Set(ByVal value As SelectionBoxRenderType)

        End Set
    End Property

    Public Overloads Property Image As System.Drawing.Image Implements IGCheckControl.Image
        Get

        End Get
        Set(ByVal value As System.Drawing.Image)

        End Set
    End Property

    Public Overloads Property ImageAlign As System.Drawing.ContentAlignment Implements IGCheckControl.ImageAlign
        Get

        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)

        End Set
    End Property

    Public Sub InvPaint(c As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs) Implements IGCheckControl.InvPaint

    End Sub

    Public Sub InvPaintBack(c As System.Windows.Forms.Control, e As System.Windows.Forms.PaintEventArgs) Implements IGCheckControl.InvPaintBack

    End Sub

    ''' <summary>
    ''' IGControl also declares Parameters, so this member implements that one under a separate name
    ''' to avoid a clash with the IGCheckControl Parameters above.
    ''' </summary>
    Public ReadOnly Property Parameters1 As DefaultRenderParameters Implements IGControl.Parameters
        Get

        End Get
    End Property

    Public Overloads Property TextAlign As System.Drawing.ContentAlignment Implements IGCheckControl.TextAlign
        Get

        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)

        End Set
    End Property

    Public Overloads Property TextImageRelation As System.Windows.Forms.TextImageRelation Implements IGCheckControl.TextImageRelation
        Get

        End Get
        Set(ByVal value As System.Windows.Forms.TextImageRelation)

        End Set
    End Property

    Public Overloads Property UseCompatibletextRendering As Boolean Implements IGCheckControl.UseCompatibletextRendering
        Get

        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

End Class
