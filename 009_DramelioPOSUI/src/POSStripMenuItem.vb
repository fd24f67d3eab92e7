''' <summary>
''' Menu item that takes the hover colours while the mouse is over it.
''' </summary>
Public Class POSStripMenuItem
    Inherits ToolStripMenuItem

    Public Property HovwerBackColor As Color = Color.LightSteelBlue
    Public Property HowverForeColor As Color = Color.Yellow

    Private m_BackColor, m_ForeColor As Color

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        m_BackColor = Me.BackColor
        m_ForeColor = Me.ForeColor
        Me.BackColor = HovwerBackColor
        Me.ForeColor = HowverForeColor
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        Me.BackColor = m_BackColor
        Me.ForeColor = m_ForeColor
        MyBase.OnMouseLeave(e)
    End Sub
End Class
