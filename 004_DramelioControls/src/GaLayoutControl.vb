Imports System.Drawing.Design
Imports System.Drawing
Public Class GALayoutControl
    Inherits TableLayoutPanel
    Private m_BorderWidth As Integer
    Private m_BorderColor As Color
    Public Sub New()
        MyBase.New()
    End Sub
    'Property Int32
    Public Property BorderWidth() As Integer
        Get
            Return m_BorderWidth
        End Get
        Set(ByVal value As Integer)
            ' All four sides become the top padding without the previous width, plus value. Top 3 with width 2 gives 5
            ' everywhere, and each further set replaces the previous width.
            Me.Padding = New Padding(Padding.Top - m_BorderWidth + value)
            m_BorderWidth = value
        End Set
    End Property
    Public Property BorderColor() As Color
        Get
            Return m_BorderColor
        End Get
        Set(ByVal value As Color)
            m_BorderColor = value
        End Set
    End Property


End Class
