Imports System.ComponentModel
''' <summary>
''' Faded radio button that carries the marking and temporary colours of IPOSControl.
''' </summary>
Public Class POSRadioButton
    Inherits Dramelio.Controls.GARadioButton
    Implements IPOSControl

    Private m_IsMarked As Boolean = True
    <DefaultValue(GetType(Boolean), "True")> _
    Public Property IsMarked() As Boolean Implements IPOSControl.IsMarked
        Get
            Return m_IsMarked
        End Get
        Set(ByVal value As Boolean)
            m_IsMarked = value
        End Set
    End Property

    <DefaultValue(GetType(Color), ""), Browsable(False)> _
    Public Property TempColor1() As Color Implements IPOSControl.TempColor1
    <DefaultValue(GetType(Color), ""), Browsable(False)> _
    Public Property TempColor2() As Color Implements IPOSControl.TempColor2

    ''' <summary>
    ''' Takes over what another radio button shows: text, image, font, colours and size.
    ''' </summary>
    Public Overloads Sub CopyFrom(ByVal Control As Dramelio.Controls.GARadioButton)
        Me.Text = Control.Text
        Me.Image = Control.Image
        Me.ImageAlign = Control.ImageAlign
        Me.TextAlign = Control.TextAlign
        Me.TextImageRelation = Control.TextImageRelation
        Me.Font = Control.Font
        Me.ForeColor = Control.ForeColor
        Me.BackColor = Control.BackColor
        Me.Size = Control.Size
        Me.Tag = Control.Tag
    End Sub
End Class
