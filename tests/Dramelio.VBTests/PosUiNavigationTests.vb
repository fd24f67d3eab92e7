Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' POSForms keeps one screen showing in the main window and goes back to the one before.
''' </summary>
Public Class PosUiNavigationTests

    <Fact>
    Public Sub OneScreenShowsAndHidingOneReturnsToThePreviousOrHome()
        OnUiThread(Sub()
                Dim main As New frmBaseMDI With {.IsMdiContainer = True}
                Dim home As New frmBase, orders As New frmBase, pay As New frmBase
                POSForms.m_GlobalMDIParent = main
                POSForms.m_HomeForm = home
                main.Show()
                Dim showing = Function() main.MdiChildren.Where(Function(c) c.Visible).ToArray()
                Try
                    POSForms.GoBackToHome()
                    Assert.Equal({home}, showing())
                    POSForms.ShowForm(orders)
                    POSForms.ShowForm(pay)
                    Assert.Equal({pay}, showing())
                    POSForms.HideForm(pay)
                    Assert.Equal({orders}, showing())
                    POSForms.ShowForm(pay)
                    POSForms.HideForm(orders)
                    Assert.Equal({home}, showing())
                Finally
                    main.Dispose()
                    POSForms.m_GlobalMDIParent = Nothing
                End Try
            End Sub)
    End Sub
End Class
