' Subclasses a text box's window handle through NativeWindow. On each WM_PAINT (&HF) message it
' invalidates the text box and then passes the message to default processing.
Namespace TextBoxRenders
    Public Class TextBoxNATRenderer
        Inherits System.Windows.Forms.NativeWindow

        Private currentControl As TextBox
        Private txtboxGrp, bufferGraphics As Graphics

        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

            Select Case m.Msg
                Case &HF
                    currentControl.Invalidate()
                    MyBase.WndProc(m)
                Case Else
                    MyBase.WndProc(m)
            End Select
        End Sub


    End Class

End Namespace
