' An admin control for creating, editing and deleting one gift card. The card being edited is held
' as the DataSource of GiftCardBindingSource, and the CrGFCard property reads it and replaces it,
' filling the code and phone boxes as it does. The constructors start from a blank card, a card
' loaded by ID or a card loaded by code. The save handlers copy the input fields onto the card
' through SaveMe before calling Save. Any failure shows a message and sets Cancel.
Imports Dramelio.Payments
Imports Dramelio.Data

Public Class GiftCardEditor
    Inherits Dramelio.POS.Controls.BaseAdminControl


    ''' <summary>
    ''' Returns Nothing when the binding source's DataSource is not a GiftCard.
    ''' </summary>
    Public Property CrGFCard() As GiftCard
        Get
            If TypeOf (GiftCardBindingSource.DataSource) Is GiftCard Then
                Return CType(GiftCardBindingSource.DataSource, GiftCard)
            Else
                Return Nothing
            End If

        End Get
        Set(ByVal value As GiftCard)
            GiftCardBindingSource.DataSource = value
            If Not value Is Nothing Then
                txtCardCode.Text = value.Code
                txtNumber.Text = value.PhoneNumber
                txtCardCode.Refresh()

                ' The code box is shown only for an unsaved card with ID 0, matching SaveMe, which
                ' copies the code only in that case.
                If value.GiftCardID = 0 Then
                    txtCardCode.Visible = True
                Else
                    txtCardCode.Visible = False
                End If

            End If
        End Set
    End Property


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        CrGFCard = New GiftCard
        KeyBoardUseLabels = True
    End Sub

    Public Sub New(ByVal GFID As Integer)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        CrGFCard = New GiftCard(GFID)
        ' A GiftCardID of 0 after loading is treated as not found, so the constructor throws
        ' rather than opening a blank editor.
        If CrGFCard.GiftCardID = 0 Then
            Throw New Exception("Gift Card Does not exist")
        End If
        KeyBoardUseLabels = True
    End Sub

    Public Sub New(ByVal GfCode As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        CrGFCard = New GiftCard(GfCode)
        If CrGFCard.GiftCardID = 0 Then
            Throw New Exception("Gift Card Does not exist")

        End If
        KeyBoardUseLabels = True
    End Sub

    Private Sub GiftCardEditor_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem

        Try

            CrGFCard.Delete()
            ParentForm.Dispose()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

            ' Setting Cancel reports to the base control that the delete did not complete.
            Cancel = True
        End Try

    End Sub

    Private Sub GiftCardEditor_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            ' SaveMe must run before Save so the card holds the values currently in the fields.
            SaveMe()
            CrGFCard.Save()
            Me.ParentForm.Dispose()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

            Cancel = True
        End Try
    End Sub

    Private Sub SaveMe()
        With CrGFCard
            ' An existing card keeps the code it was loaded with, even if the code box was
            ' changed.
            If .GiftCardID = 0 Then
                .Code = txtCardCode.Value
            End If

            .Balance = txtAmount.Value
            .MaxUsageDaily = txtLimitDaily.Value
            .MaxUsageWeekly = txtLimitWeekly.Value
            .MaxUsageMonthly = txtLimitMonthly.Value
            .MaxUsageYearly = txtLimitYearly.Value
            .MinSubTotal = txtMinSubTotal.Value
            .ExpireDate = txtExpireDate.Value
            .CardName = txtName.Text
            .PhoneNumber = txtNumber.Text
        End With
    End Sub

    Private Sub GiftCardEditor_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveMe()
            CrGFCard.Save()
            ' The saved card is replaced with a blank one, so the code box becomes visible again
            ' for the next entry.
            CrGFCard = New GiftCard
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

            Cancel = True
        End Try
    End Sub

End Class
