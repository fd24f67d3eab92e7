' Wires shared POS events to admin screens. The shared constructor subscribes the handlers once,
' so buttons from both the common header and the MDI switcher open the same price, preferences,
' gift card or address book forms. Selector requests for a new item open a guest comment editor,
' and menu cache resets are received too. The button and selector handlers start by calling
' basePOSPreferences.ResetTimer and keep no state of their own.
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Controls.Admin


Public Class POSAdminTools
    Inherits POSTools

    ''' <summary>
    ''' A Shared constructor runs once, before the class is first used, so the handlers attach only
    ''' after POSAdminTools has been touched and are never added twice.
    ''' </summary>
    Shared Sub New()   'Must have trigger in a constructor
        AddHandler Dramelio.Common.Caching.CacheStorage.CacheItemReset, AddressOf ResetCache
        AddHandler CommonHeader.CommonButtonClicked, AddressOf CommonHeader_CommonButtonClicked
        AddHandler MDISwitcher.CommonButtonClicked, AddressOf CommonHeader_CommonButtonClicked
        AddHandler Controls.SelectorBLK.RequestingNewItem, AddressOf Selector_AddNewItem

    End Sub


    Private Shared Sub ResetCache(ByVal itemtype As Dramelio.Common.Caching.CacheItemStatusType)
        If itemtype = Dramelio.Common.Caching.CacheItemStatusType.Menu Then
            For Each frm As Windows.Forms.Form In Windows.Forms.Application.OpenForms
            Next
        End If
    End Sub


    Private Shared Sub CommonHeader_CommonButtonClicked(ByVal Sender As Object, ByVal type As CommonHeaderButtonType)
        Try
            basePOSPreferences.ResetTimer()
            Select Case type
                Case CommonHeaderButtonType.PriceManager
                    Dim frm As New PriceManager
                    frm.ShowDialog()
                    ' Forms shown with ShowDialog are not disposed when closed, so each modal form
                    ' is disposed here after it returns.
                    frm.Dispose()

                Case CommonHeaderButtonType.Preferences
                    Dim frm As New CompanyInfoBLK
                    frm.ShowKeyBoardForm("Preferences", True)


                Case CommonHeaderButtonType.GiftCardMgr
                    Dim frm As New GiftCardHome
                    frm.ShowDialog()
                    frm.Dispose()

                Case CommonHeaderButtonType.Addressbook
                    Dim frm As New AddressBook
                    frm.ShowDialog()
                    frm.Dispose()

            End Select
        Catch ex As Exception
            ' Exceptions from any opened form are shown here rather than returned to whichever
            ' control raised the event.
            GAMsgBox.ShowMsgbox(ex)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Values return to the raiser through ByRef result and newitemid; unhandled types,
    ''' including PriceLists, leave both unchanged.
    ''' </summary>
    Private Shared Sub Selector_AddNewItem(ByRef Sender As Object, ByVal type As Dramelio.POS.UI.SelectionListType, _
                                           ByRef result As Windows.Forms.DialogResult, ByRef newitemid As Integer)
        basePOSPreferences.ResetTimer()
        Select Case type
            Case SelectionListType.PriceLists

            Case SelectionListType.GuestComment
                Dim frm As New GuestCommentBLK
                ' The dialog's result goes back to the selector, and newitemid is read from the
                ' control's GuestComment whatever that result was.
                result = frm.ShowControlInForm("", True)
                newitemid = frm.GuestComment.GuestCommentID

        End Select
    End Sub

End Class
