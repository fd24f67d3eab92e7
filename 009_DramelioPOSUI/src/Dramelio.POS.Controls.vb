Imports System.Windows.Forms.DateTimePicker
Imports Dramelio.POS.Reseources
Imports Dramelio.Controls

''' <summary>
''' Each override only calls the base, so behaviour matches DateTimePicker; they are points to
''' extend.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class GADatePicker
    Inherits DateTimePicker

#Region "DateTimePicker_Redux"
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' You have to add this statement everytime you call it!
        MyBase.OnPaint(e) 'paints the original DateTimePicker object
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        ' You have to add this statement everytime you call it!

        MyBase.OnPaintBackground(pevent) 'paints the original DateTimePicker object
    End Sub

    Protected Overrides Sub OnValueChanged(ByVal eventargs As System.EventArgs)
        MyBase.OnValueChanged(eventargs)
    End Sub
#End Region
End Class

''' <summary>
''' The grey faded look, image and caption are set in the designer part over POSButton.
''' </summary>
Public Class POSAdminButton
End Class
