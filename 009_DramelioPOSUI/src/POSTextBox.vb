''' <summary>
''' Text box of the POS screens. With OpenKeybaordOnFocus set, a click asks for the on-screen
''' keyboard through CommonPOSTools.RequestKeyBoardValue and takes the text typed there.
''' </summary>
Public Class POSTextBox
    Inherits BaseTextBox

    Private busyKeyboard As Boolean
    Public Property WaterMarkText As String

    Protected Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        If Not Me.OpenKeybaordOnFocus OrElse Me.busyKeyboard Then Exit Sub
        Try
            Me.busyKeyboard = True
            Dim txt As String = CommonPOSTools.KeyBoardNoValue
            CommonPOSTools.RaiseRequestKeyBoardValue(Me.KeyboardFormTitle, Me, txt)
            ' "NAN" means the keyboard was cancelled or nobody answered: the text stays.
            If Not txt = CommonPOSTools.KeyBoardNoValue Then Me.Text = txt
        Finally
            Me.busyKeyboard = False
        End Try
    End Sub
End Class
