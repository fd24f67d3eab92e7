''' <summary>
''' Host of BaseControl.ShowControlInForm: the Save/Save New/Delete/Cancel form of
''' frmControlKeyBoard with an on-screen keyboard below the control for touch entry.
''' </summary>
Public Class frmShow
    Inherits frmControlKeyBoard

    Public WithEvents KB As New Dramelio.Controls.KeyBoard

    Public Sub New()
        MyBase.New()
        KB.Dock = DockStyle.Bottom
        KB.Height = 250
        KB.ShowToggle = False
        Me.Controls.Add(KB)
    End Sub

    ''' <summary>
    ''' The Save And Close button, which hosted controls may restyle.
    ''' </summary>
    Public Shadows ReadOnly Property btnOk As Dramelio.Controls.gButton
        Get
            Return MyBase.btnOk
        End Get
    End Property
End Class
