' Gives a control a two-colour linear gradient background, drawn in OnPaint in place of base
' painting whenever IsGradiant reads True. Changing either colour or the gradient direction
' refreshes at once, and equal colours suspend the gradient until they differ again. Setting
' IsGradiant itself does not repaint.
Imports System.ComponentModel
Public Class GradiantUserControl
   Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
      Try
         Me.SuspendLayout()
         If DoubleBuffered = False Then DoubleBuffered = True
         ' Reads the property, not the field, so matching colours fall back to base painting.
         If IsGradiant Then
            e.Graphics.Flush()
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            Using gradBrush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.Color1, Me.Color2, Me.GradStyle)
               e.Graphics.FillRectangle(gradBrush, e.ClipRectangle)
            End Using
         Else
            MyBase.OnPaint(e)
         End If
      Catch ex As Exception
      Finally
         Me.ResumeLayout()
      End Try

   End Sub

#Region " Members "

   Private m_IsGradiant As Boolean = False
   Private m_Color1 As Color = Color.SlateGray
   Private m_Color2 As Color = Color.SlateBlue
   Private m_GradStyle As System.Drawing.Drawing2D.LinearGradientMode
   Private m_SuspendGrad As Boolean = False


#End Region

#Region " Properties "

   <DefaultValue(False)> _
   Public Property IsGradiant() As Boolean
      Get
         If m_SuspendGrad Then
            Return False
         Else
            Return m_IsGradiant
         End If

      End Get
      Set(ByVal value As Boolean)
         ' Only stores the choice; the control keeps its current look until something else
         ' invalidates it.
         m_IsGradiant = value
      End Set
   End Property

   Public Property Color1() As Color
      Get
         Return m_Color1
      End Get
      Set(ByVal value As Color)
         m_Color1 = value
         ' Example: with Color2 at SlateBlue, setting Color1 to SlateBlue sets the suspend flag
         ' and IsGradiant reads False; setting it back to SlateGray clears the flag and the
         ' gradient returns.
         If m_Color1 = m_Color2 Then
            m_SuspendGrad = True
         Else
            m_SuspendGrad = False
         End If
         Refresh()
      End Set
   End Property

   Public Property Color2() As Color
      Get
         Return m_Color2
      End Get
      Set(ByVal value As Color)
         m_Color2 = value
         If m_Color1 = m_Color2 Then
            m_SuspendGrad = True
         Else
            m_SuspendGrad = False
         End If
         Refresh()
      End Set
   End Property

   Public Property GradStyle() As Drawing2D.LinearGradientMode
      Get
         Return m_GradStyle
      End Get
      Set(ByVal value As Drawing2D.LinearGradientMode)
         m_GradStyle = value

         Refresh()
      End Set
   End Property


#End Region

End Class
