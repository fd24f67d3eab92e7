' Collects a customer phone number on a keypad and decides whether the caller is known before a
' delivery or reservation goes ahead. Each change to the keypad text starts a background order
' search, which stores the matching orders and updates the history button caption on the UI
' thread. Pressing Enter looks up a billing client by phone. When neither a client nor orders were
' found, it either accepts a reservation as it is or opens a contact entry form. The shadowed
' Show, Hide and ShowDialog report visibility to POSForms, and ShowDialog asks listeners of a
' shared event for an owner window.
Imports System.Runtime.CompilerServices
Imports Dramelio.POS
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Data
Imports System.Data.SqlClient

Public Class frmDelveryBase
    Inherits frmBase
    Public PhoneNumber As String
    ''' <summary>
    ''' Zero after Enter means no billing client matched the phone, or the lookup failed.
    ''' </summary>
    Public ClientID As Integer
    Public IsReservation As Boolean = False
    Public Shared Event OwnerFormRequested(ByVal sender As Object, ByVal e As System.EventArgs, ByRef Owner As IWin32Window)
    ''' <summary>
    ''' Makes SearchLoader_DoWork return at once while a search is already running.
    ''' </summary>
    Private wait As Boolean = False
    Private HistCount As Integer = 0
    ''' <summary>
    ''' Filled only when a new contact is entered through the contact form and stays Nothing
    ''' otherwise.
    ''' </summary>
    Public CandInfo As AddressBook
    ''' <summary>
    ''' Set by the background search and read by the Enter and History handlers.
    ''' </summary>
    Private orders As Dramelio.POS.Tables.POSOrders
    ''' <summary>
    ''' Returns the ItemID of a client billing address with exactly this phone. It returns 0 when
    ''' nothing matches, the value is DBNull or the query throws, because the function then ends
    ''' without a Return and yields the Integer default.
    ''' </summary>
    Private Function SearchClients(ByVal PhoneNum As String) As Integer
        Try
            Dim res As Object
            Dim Sql As String = "Select ItemID from AddressBook where ItemType=" & CInt(ContactInfoType.Client) & " and Type=" & CInt(AddressType.Billing)
            ' Doubles single quotes so a phone such as O'1 stays inside the SQL string literal.
            Sql &= " And Phone ='" & Replace(PhoneNum, "'", "''") & "' And ItemID <> 0 "


            res = Dramelio.Data.Tools.DbTools.ExecuteScaller(Sql, Nothing, Dramelio.Common.Services.GetConnectionString)
            If Not res Is Nothing AndAlso Not IsDBNull(res) Then
                Return res
            End If
        Catch ex As Exception

        End Try
    End Function
    Private Sub KPPhone_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles KPPhone.EnterClicked
        Try
            PhoneNumber = KPPhone.Text
            ' Value is the numeric keypad value, so an empty or all-zero entry is rejected and
            ' reported through the catch below.
            If Value <= 0 Then
                Throw New Dramelio.Exceptions.TORVARAExecption("You must enter a phone number")
            End If
            ClientID = SearchClients(PhoneNumber)
            ' orders is set only by SearchLoader_DoWork; before the background search has finished
            ' it is Nothing and counts as no orders.
            If (orders Is Nothing OrElse orders.Count = 0) AndAlso ClientID = 0 Then
                If IsReservation Then
                    DialogResult = Windows.Forms.DialogResult.OK

                Else
                    ' With no known client and no order history, the operator enters contact
                    ' details, with the typed phone filled in already.
                    Dim Newform As New DelieryBlk
                    Newform.ContactInfo.Item.Phone = PhoneNumber
                    If Newform.ShowControlInForm("", True) = Windows.Forms.DialogResult.OK Then
                        DialogResult = Windows.Forms.DialogResult.OK
                        ' Copies the edited contact from the form's binding source, then puts back
                        ' the phone typed on the keypad.
                        CandInfo = Newform.ContactInfoItemBindingSource.DataSource
                        CandInfo.Phone = PhoneNumber
                    Else
                        DialogResult = Windows.Forms.DialogResult.Cancel
                    End If
                End If

            Else
                DialogResult = Windows.Forms.DialogResult.OK
            End If
            ' Disposing closes the dialog with the DialogResult set above; when an exception is
            ' thrown this is skipped and the form stays open after the message.
            Dispose()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Private Sub KPPhone_CancelClicked(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles KPPhone.CancelClicked
        DialogResult = Windows.Forms.DialogResult.Cancel
        Dispose()
    End Sub

    Private Sub gaPhone1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gaPhone10.Click, gaPhone6.Click, gaPhone7.Click, gaPhone9.Click, gaPhone5.Click, gaPhone3.Click, gaPhone2.Click, gaPhone1.Click
        KPPhone.Text = sender.text
        SendKeys.Send("{End}")
        KPPhone.Focus()
    End Sub

    Private Sub KPPhone_TextChanged(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles KPPhone.TextChanged
        ' Skips searching while the keypad holds zero or no text.
        If KPPhone.Value = 0 Then
            Return
        End If
        If KPPhone.Text = "" Then
            Return
        End If
        ' A change typed while a search is running does not queue another; the next change after
        ' it finishes starts one.
        If SearchLoader.IsBusy = False Then
            SearchLoader.RunWorkerAsync()
        End If
    End Sub
    Private Delegate Sub delg()
    ''' <summary>
    ''' Called from the worker thread, so it re-invokes itself on the button's thread before
    ''' touching its text; for example, HistCount 3 gives "History (3 Order(s))".
    ''' </summary>
    Private Sub SetHistoryCount()

        If gaHistory.InvokeRequired Then
            Dim d As New delg(AddressOf SetHistoryCount)

            gaHistory.Invoke(d)

        Else

            If HistCount > 0 Then
                gaHistory.Text = "History (" & HistCount & " Order(s))"

            Else
                gaHistory.Text = "History"

            End If

        End If
    End Sub
    ''' <summary>
    ''' Runs on a background thread; the Finally clears the flag even when the search throws.
    ''' </summary>
    Private Sub SearchLoader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles SearchLoader.DoWork
        If wait Then
            Return

        End If


        wait = True
        Try
            Dim Client As New Dramelio.Common.AddressBook
            Client.Phone = KPPhone.Text

            Dim Crit As New Dramelio.Order.JobCaseSearchParms
            Crit.ClientInfo.Value = Client
            orders = Dramelio.POS.Tables.POSOrders.Search(Crit)
            HistCount = orders.Count
            SetHistoryCount()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            wait = False
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Master debug mode returns here and skips the painting styles, title alignment and keypad
        ' setup below.
        If Dramelio.Common.GAApplicationSettings.IsMasterDebug Then

            Me.TopMost = False
            Me.WindowState = FormWindowState.Normal
            Return
        End If
        If Dramelio.Common.GAApplicationSettings.IsDebugingNoTopMost Then

            Me.TopMost = False
        Else


            Me.TopMost = True
        End If
        If Dramelio.Common.GAApplicationSettings.IsDebugingNoMax Then
        Else
        End If

        Me.WindowState = FormWindowState.Normal

        Me.SetStyle(
                    ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.UserPaint Or
                     ControlStyles.OptimizedDoubleBuffer, True)

        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        KPPhone.ShowDot = False

    End Sub

    Private Sub gaHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gaHistory.Click
        If orders Is Nothing OrElse orders.Count = 0 Then
            Return
        End If

        Dim frm = New DeliveryHistoryViewer()
        ' Opens history for the client of the last order in the search result.
        frm.ClientID = orders(orders.Count - 1).ClientID

        frm.ShowDialog()
    End Sub

    Private Sub frmDelveryBase_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then
            ' Hides done by setting Visible also reach POSForms, not only calls to the shadowed
            ' Hide.
            POSForms.FormHide(Me)
        End If
    End Sub
    Public Shadows Sub Hide()
        POSForms.FormHide(Me)
        MyBase.Hide()

    End Sub
    Public Shadows Sub Show()

        POSForms.FormShowed(Me)
        MyBase.Show()

    End Sub

    ''' <summary>
    ''' Shadows the base ShowDialog, so callers that hold a plain Form reference do not run this
    ''' code.
    ''' </summary>
    Public Shadows Function ShowDialog() As MsgBoxResult
        Dim owner As IWin32Window = Nothing
        POSForms.FormShowed(Me)

        ' Owner is passed ByRef so a handler can supply the window that will own the dialog;
        ' without handlers it stays Nothing and the dialog opens unowned.
        RaiseEvent OwnerFormRequested(Me, New EventArgs, owner)
        Me.KPPhone.Font = New Drawing.Font("Arial", 15, FontStyle.Bold)
        If Not owner Is Nothing AndAlso Not owner Is Me Then


            ' The owner may not be a Form, so a failed cast is ignored and the dialog still opens.
            Try
                CType(owner, Form).BringToFront()
            Catch ex As Exception
            End Try
            Dim ret = MyBase.ShowDialog(owner)
            Try
                CType(owner, Form).BringToFront()
            Catch ex As Exception
            End Try
            Return ret

        Else

            Return MyBase.ShowDialog()
        End If
    End Function
End Class
