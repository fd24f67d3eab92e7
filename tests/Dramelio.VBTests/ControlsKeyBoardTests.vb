Imports Dramelio.Controls
Imports Xunit

Public Class ControlsKeyBoardTests

    <Fact>
    Public Sub KeysTypeIntoTheFocusedLabelWithCapsAndShift()
        OnUiThread(Sub()
                Dim kb As New KeyBoard With {.UseLabels = True, .Location = New Point(0, 60)}
                Dim lbl As New gLabel With {.Focusable = True, .Size = New Size(200, 30)}
                Dim clicked As New List(Of Keys)
                AddHandler kb.KeyClicked, Sub(s, e) clicked.Add(e.KeyCode)
                Using f As Form = ShowOnForm(lbl, kb)
                    lbl.Focus()
                    For Each c In {"a", "Caps", "b", "Caps", "Shift", "c", "d", "7", "BK", "8"}
                        Release(KeyOf(Of KeyBoatdButton)(kb, c))
                    Next
                    Assert.Equal("aBCd8", lbl.Text)
                    Assert.Equal(10, clicked.Count)
                    Assert.Equal(Keys.A, clicked(0))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AttachedKeysTypeIntoTheFocusedTextBox()
        OnUiThread(Sub()
                Dim kb As New KeyBoard With {.Location = New Point(0, 60)}
                Dim tb As New GATextBox With {.Size = New Size(200, 30)}
                Using f As Form = ShowOnForm(tb, kb)
                    For Each k In FindAll(Of KeyBoatdButton)(kb)
                        k.Style = gKeyPad.ControlAttachType.Attached
                    Next
                    tb.Focus()
                    For Each c In {"Shift", "h", "i", "Space", "9", "8", "BK"}
                        Release(KeyOf(Of KeyBoatdButton)(kb, c))
                    Next
                    Assert.Equal("Hi 9", tb.Text)
                End Using
            End Sub)
    End Sub
End Class
