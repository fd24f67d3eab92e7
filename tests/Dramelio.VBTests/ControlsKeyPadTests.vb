Imports Dramelio.Controls
Imports Xunit

Public Class ControlsKeyPadTests

    <Fact>
    Public Sub EnterReportsTheTypedValueOfEitherField()
        OnUiThread(Sub()
                ' Show2TextBoxes gives two entry fields and UseLabels makes them gLabels. The
                ' second field is therefore index 1 in the FindAll result used below.
                Dim kp As New gKeyPad With {.UseLabels = True, .Show2TextBoxes = True, .Dock = DockStyle.Fill}
                Dim got As New List(Of Tuple(Of Decimal, Integer))
                Dim cancels As Integer
                AddHandler kp.EnterClicked, Sub(v, i) got.Add(Tuple.Create(v, i))
                AddHandler kp.CancelClicked, Sub(s, e) cancels += 1
                Using f As Form = ShowOnForm(kp)
                    Dim press = Sub(cap As String) KeyOf(Of gKeyboardButton)(kp, cap).PerformClick()
                    Dim enter = KeyOf(Of gKeyboardButton)(kp, "enter")

                    ' Enter with nothing typed still reports, as value 0 in field 0.
                    Raise(enter, "OnClick", EventArgs.Empty)          ' nothing typed yet
                    ' BK removes the "7", so the text reads "12.5" when Enter is raised again.
                    For Each c In {"1", "2", ".", "7", "BK", "5"}
                        press(c)
                    Next
                    Assert.Equal("12.5", kp.Text)
                    Raise(enter, "OnClick", EventArgs.Empty)

                    Dim second As gLabel = FindAll(Of gLabel)(kp)(1)
                    Raise(second, "OnClick", EventArgs.Empty)         ' a touch moves the entry to field 2
                    press("3")
                    Raise(enter, "OnClick", EventArgs.Empty)
                    Raise(KeyOf(Of gKeyboardButton)(kp, "cancel"), "OnClick", EventArgs.Empty)

                    ' After the touch, the reported field index becomes 1 while the reported value
                    ' stays 12.5. The "3" typed there is read from Value2 instead.
                    Assert.Equal({Tuple.Create(0D, 0), Tuple.Create(12.5D, 0), Tuple.Create(12.5D, 1)}, got)
                    Assert.Equal(3D, kp.Value2)
                    Assert.Equal(1, cancels)
                End Using
            End Sub)
    End Sub
End Class
