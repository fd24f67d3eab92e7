Imports Dramelio.Controls
Imports Xunit

''' <summary>
''' Each test shows real controls on a form on the shared UI thread. It drives them through their
''' protected mouse and click handlers instead of real input, and checks the text, events and
''' drawing that result.
''' </summary>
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
                    ' "a" types lowercase. Caps turns capitals on for "b" and off again. Shift
                    ' capitalises only the next key, "c", so "d" stays lowercase. BK then erases
                    ' the "7", which leaves "aBCd8".
                    For Each c In {"a", "Caps", "b", "Caps", "Shift", "c", "d", "7", "BK", "8"}
                        ' KeyOf finds the key by caption or tag, ignoring case. Release raises
                        ' OnMouseUp, which is where the on-screen keys act.
                        Release(KeyOf(Of KeyBoatdButton)(kb, c))
                    Next
                    Assert.Equal("aBCd8", lbl.Text)
                    ' Every release raises KeyClicked, including Caps, Shift and BK, so ten keys
                    ' give ten entries. The first entry carries Keys.A.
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
                    ' Every key is switched to the Attached style before any typing, so this is
                    ' the attach path the test checks.
                    For Each k In FindAll(Of KeyBoatdButton)(kb)
                        k.Style = gKeyPad.ControlAttachType.Attached
                    Next
                    tb.Focus()
                    ' Shift capitalises only "h" and Space adds a blank. BK drops the "8", so the
                    ' result is "Hi 9".
                    For Each c In {"Shift", "h", "i", "Space", "9", "8", "BK"}
                        Release(KeyOf(Of KeyBoatdButton)(kb, c))
                    Next
                    Assert.Equal("Hi 9", tb.Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AKeyboardButtonLinkedOnlyToATextBoxFillsIt()
        OnUiThread(Sub()
                Dim tb As New gTextBox With {.Text = "old", .Size = New Size(200, 30)}
                ' The button is linked to the text box and to nothing else.
                Dim btn As New Dramelio.POS.Controls.PKeyBoradButton With {.TextBox = tb, .Size = New Size(60, 40), .Location = New Point(0, 40)}
                Using f As Form = ShowOnForm(tb, btn)
                    Dim shown As String = Nothing
                    ' The handler sees the entry dialog the click opens. It records the value the
                    ' dialog started with, replaces it, and accepts with OK.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmKeyboardEntry)(Sub(k)
                                                                                                 shown = k.Value
                                                                                                 k.Value = "new"
                                                                                                 k.DialogResult = DialogResult.OK
                                                                                             End Sub)
                    Raise(btn, "OnClick", EventArgs.Empty)
                    ' One array comparison checks two things: the dialog opened with the box's old
                    ' text, and the accepted value was written back.
                    Assert.Equal({"old", "new"}, {shown, tb.Text})
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AKeysTextBeforeItsImageStopsShortOfTheImage()
        OnUiThread(Sub()
                ' A 120×60 key whose 32 px image sits at the middle right, with the text placed
                ' before the image.
                Dim k As New KeyBoatdButton With {.Text = "WW", .Size = New Size(120, 60), .Image = New Bitmap(32, 32), .ImageAlign = ContentAlignment.MiddleRight,
                    .TextAlign = ContentAlignment.MiddleRight, .TextImageRelation = TextImageRelation.TextBeforeImage, .BackColor = Color.White, .ForeColor = Color.Black}
                Using f As Form = ShowOnForm(k), bmp As New Bitmap(120, 60)
                    k.DrawToBitmap(bmp, New Rectangle(0, 0, 120, 60))
                    Dim ink As New List(Of Point)
                    For y = 0 To 59
                        For x = 0 To 119
                            Dim c As Color = bmp.GetPixel(x, y)
                            ' A pixel counts as ink when its channels sum below 300. CInt makes
                            ' the addition Integer, because adding two Byte values gives a Byte,
                            ' which cannot hold sums above 255.
                            If c.R + CInt(c.G) + c.B < 300 Then ink.Add(New Point(x, y))
                        Next
                    Next
                    ' The text keeps to the left of the 32 px image, in the middle of the key's height.
                    Assert.NotEmpty(ink)
                    ' 88 is 120 − 32, the image's left edge when it touches the right border. Rows
                    ' 15 to 45 bound the middle band of the 60 px height.
                    Assert.All(ink, Sub(p) Assert.True(p.X < 88 AndAlso p.Y > 15 AndAlso p.Y < 45, p.ToString()))
                End Using
            End Sub)
    End Sub
End Class
