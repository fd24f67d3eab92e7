Imports System.ComponentModel

''' <summary>
''' Radio button used with button appearance; while checked its text takes CheckedForeColor.
''' </summary>
Public Class RDButton
    Inherits RadioButton

    ''' <summary>
    ''' This is the colour shown while checked. Color.Empty turns the swap off, and ApplyForeColor
    ''' then only restores.
    ''' </summary>
    Private m_CheckedForeColor As Color
    ''' <summary>
    ''' Holds the fore colour from before the swap. It is empty whenever no swap is in force, and
    ''' that is how ApplyForeColor tells whether there is something to restore.
    ''' </summary>
    Private m_ForeColor As Color

    <DefaultValue(GetType(Color), "")> _
    Public Property CheckedForeColor() As Color
        Get
            Return m_CheckedForeColor
        End Get
        Set(ByVal value As Color)
            m_CheckedForeColor = value
            ApplyForeColor()
        End Set
    End Property

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ApplyForeColor()
        MyBase.OnCheckedChanged(e)
    End Sub

    Private Sub ApplyForeColor()
        If Checked AndAlso Not m_CheckedForeColor.IsEmpty Then
            ' The normal colour is saved only once, so later calls while still checked do not
            ' overwrite it with CheckedForeColor.
            If m_ForeColor.IsEmpty Then m_ForeColor = ForeColor
            ForeColor = m_CheckedForeColor
        ElseIf Not m_ForeColor.IsEmpty Then
            ' Reached on uncheck, or when CheckedForeColor is cleared while checked: the saved
            ' colour is put back and the save is emptied.
            ForeColor = m_ForeColor
            m_ForeColor = Color.Empty
        End If
    End Sub
End Class
