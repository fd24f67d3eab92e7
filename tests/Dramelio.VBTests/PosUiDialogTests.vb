Imports Dramelio.Controls
Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' The POS dialogs give back what was pressed or typed on them.
''' </summary>
Public Class PosUiDialogTests

    ''' <summary>
    ''' Runs act once the modal dialog about to be shown is up.
    ''' </summary>
    Private Shared Sub OnceShown(ByVal act As Action)
        ' The timer ticks 300 ms later on the UI thread while the modal loop of ShowDialog or
        ' ShowMsgbox is running, so OnceShown must be called before that blocking call.
        Dim t As Timer = UiThread.Later(300)
        AddHandler t.Tick, Sub()
                               ' Stopping first makes act run once, since the dialog's loop keeps
                               ' delivering ticks.
                               t.Stop()
                               act()
                           End Sub
        t.Start()
    End Sub

    Private Shared Sub Press(ByVal parent As Control, ByVal caption As String)
        ' Only a visible button whose trimmed caption matches is taken, so a hidden button with
        ' the same caption is skipped; First throws, failing the test, when none matches.
        Raise(FindAll(Of gButton)(parent).First(Function(b) b.Visible AndAlso b.Text.Trim = caption), "OnClick", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub MessageBoxAnswersWithTheButtonPressed()
        OnUiThread(Sub()
                ' The press is scheduled before ShowMsgbox blocks and acts on the box that
                ' GAMsgBox.this refers to.
                OnceShown(Sub() Press(GAMsgBox.this, "No"))
                Assert.Equal(MsgBoxResult.No, GAMsgBox.ShowMsgbox("Save the check?", MsgBoxStyle.YesNo))
                ' The box after a Yes/No one names its second button Cancel again.
                OnceShown(Sub() Press(GAMsgBox.this, "Cancel"))
                Assert.Equal(MsgBoxResult.Cancel, GAMsgBox.ShowMsgbox("Void the check?", MsgBoxStyle.OkCancel))
                OnceShown(Sub() Press(GAMsgBox.this, "Retry"))
                ' With RetryCancel the first button reads Retry, and the press on it comes back as
                ' MsgBoxResult.Retry.
                Assert.Equal(MsgBoxResult.Retry, GAMsgBox.ShowMsgbox("No connection", MsgBoxStyle.RetryCancel))
            End Sub)
    End Sub

    <Fact>
    Public Sub EditorClosedByCancelOrSaveGivesItsOwnerBack()
        OnUiThread(Sub()
                Using owner As New Form
                    owner.Show()
                    ' Save And New keeps the editor open for the next record; its Cancel closes it.
                    For Each caption In {"Cancel", "Save And Close", "Save And New|Cancel"}
                        ' A fresh editor is made for each caption, and its OnceShown closure
                        ' captures this editor.
                        Dim editor As New frmControlKeyBoard
                        OnceShown(Sub()
                                      ' "Save And New|Cancel" splits into two presses made in
                                      ' order, so the editor stays open after the first and closes
                                      ' on the second.
                                      For Each c In caption.Split("|"c)
                                          Press(editor, c)
                                      Next
                                  End Sub)
                        ' ShowDialog with an owner disables the owner while the editor is up, and
                        ' the assertion checks it comes back enabled.
                        CType(editor, Form).ShowDialog(owner)
                        ' DoEvents lets pending messages run so the owner's re-enabling is seen;
                        ' the caption names the close path that failed.
                        Application.DoEvents()
                        Assert.True(owner.Enabled, caption)
                    Next
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub NumberEntryReturnsTheTypedValueAndNothingOnCancel()
        OnUiThread(Sub()
                Dim f As New frmNumEntry
                OnceShown(Sub()
                              ' Typing 1, 2, the point and 5 builds 12.5.
                              For Each c In {"1", "2", ".", "5"}
                                  KeyOf(Of gKeyboardButton)(f.KeyPad1, c).PerformClick()
                              Next
                              Raise(KeyOf(Of gKeyboardButton)(f.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                          End Sub)
                ' DialogResult.OK and MsgBoxResult.Ok share the value 1 (Cancel is 2 in both), so
                ' the result of ShowDialog compares equal.
                Assert.Equal(MsgBoxResult.Ok, f.ShowDialog())
                Assert.Equal(12.5D, f.ResultValue)

                Dim f2 As New frmNumEntry
                OnceShown(Sub()
                              KeyOf(Of gKeyboardButton)(f2.KeyPad1, "3").PerformClick()
                              Raise(KeyOf(Of gKeyboardButton)(f2.KeyPad1, "cancel"), "OnClick", EventArgs.Empty)
                          End Sub)
                Assert.Equal(MsgBoxResult.Cancel, f2.ShowDialog())
                ' The 3 typed before Cancel is dropped, and ResultValue stays 0.
                Assert.Equal(0D, f2.ResultValue)

                ' An empty numeric box opens the pad too and takes the number typed there.
                Dim typed As String = Nothing
                OnceShown(Sub()
                              ' The caller never gets a reference to the pad, so it is found as
                              ' the last open frmNumEntry.
                              Dim pad = Application.OpenForms.OfType(Of frmNumEntry)().Last()
                              KeyOf(Of gKeyboardButton)(pad.KeyPad1, "7").PerformClick()
                              Raise(KeyOf(Of gKeyboardButton)(pad.KeyPad1, "enter"), "OnClick", EventArgs.Empty)
                          End Sub)
                ' The call blocks until the pad closes, then hands back the typed digits as text
                ' through its ByRef argument.
                Dramelio.POS.Controls.BasePOSTools.GetKeyboardValue("Qty", New Dramelio.POS.UI.POSTextBox With {.Numeric = True}, typed)
                Assert.Equal("7", typed)
            End Sub)
    End Sub

    <Fact>
    Public Sub TextEntryReturnsTheTypedTextAndNothingOnCancel()
        OnUiThread(Sub()
                Dim te As New TextKeyboardEntry
                Dim got As TextKeyboardEntry.TextKeyboardEntryEventARgs = Nothing
                AddHandler te.Action, Sub(s, e) got = e
                Using f As Form = ShowOnForm(te)
                    For Each k In FindAll(Of KeyBoatdButton)(te.KP)
                        k.Style = gKeyPad.ControlAttachType.Attached   ' keys write into the box, as in ControlsKeyBoardTests
                    Next
                    For Each c In {"Shift", "h", "i"}
                        ' Shift applies to the next key only, so Shift, h, i gives "Hi".
                        Release(KeyOf(Of KeyBoatdButton)(te.KP, c))
                    Next
                    ' Each Action event replaces got, so the asserts after each press read that
                    ' press's arguments.
                    Press(te, "Continue")
                    Assert.False(got.Cancel)
                    Assert.Equal("Hi", got.Value)
                    Press(te, "Cancel")
                    Assert.True(got.Cancel)
                    Assert.Null(got.Value)
                End Using
            End Sub)
    End Sub
End Class
