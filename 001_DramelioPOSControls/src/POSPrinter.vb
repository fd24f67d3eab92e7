' Builds plain-text print jobs for a station's printer: credit-card slips, free-form reports,
' guest checks and reservation lists. Each public method joins the station's control-code lists
' with formatted text into one string, sends it once through PrintCommand to the station's
' PrinterPath, and then logs the print, except for the reservation list. The slip, the report and
' the check share one header block taken from basePOSPreferences.PrintHeader1 to PrintHeader4.
' Those three methods also run an employee authorization check before any text is built. Every job
' ends with reset codes and then cut codes.
Imports Dramelio.Order
Imports Dramelio.Templates
Imports Dramelio.Templates.PrinterFunctions
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.Tables
Imports Dramelio.POS.Tables.POSOrder
Imports Dramelio.Order.Expenses
Imports Dramelio.Payments
Imports Dramelio.Order.GuestComment
Imports Dramelio.POS.Reseources
Imports Dramelio.CreditCards
Imports Dramelio.Catalog

''' <summary>
''' Every member is Shared, so the class holds no state and reads all layout from the Station passed
''' in and from global preferences.
''' </summary>
Public Class POSPrinter

    ''' <summary>
    ''' Both copies go into one string with a cut between them, so a single job gives a merchant
    ''' slip followed by a customer slip. No Try surrounds this method, so any exception reaches the
    ''' caller and nothing is printed.
    ''' </summary>
    Public Shared Sub PrintCCReciept(ByVal CC As CreditCard, ByVal Stat As Catalog.Station, ByVal Amount As Decimal, ByVal Job As POSOrder, ByVal InvoiceID As Integer, ByVal ExPrintFields As IDictionary(Of String, Object))
        Dim emp As New Model.Employees.Employee
        emp.AuthorizationCheck(ActionType.Print, GetType(POSOrder).Name, 0)
        Dim Str As String
        Str = ""
        ' Reset comes first, then the header font, which covers only PrintHeader1. The reset that
        ' follows sends headers 2 to 4 in the normal font, and a header left empty is skipped.
        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= Stat.HeaderFontCodeList.GetCodes
        If basePOSPreferences.PrintHeader1 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader1, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        If basePOSPreferences.PrintHeader2 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader2, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        If basePOSPreferences.PrintHeader3 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader3, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        If basePOSPreferences.PrintHeader4 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader4, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine

        ' The merchant ID line appears only on the merchant copy. The customer copy goes straight
        ' from the headers to the rule.
        Str &= "Merchiant ID:" & GAApplicationSettings.GatewayMerchiantID & vbNewLine
        Str &= FillString("-", Stat.LineWidth) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= Stat.CCHeaderCodeList.GetCodes
        Str &= vbNewLine

        Str &= FormatString("Sale", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= vbNewLine
        Str &= Stat.CCCodesList.GetCodes
        Str &= CC.CardBillingInfo.FullName & vbNewLine
        Str &= CC.Type.ToString() & vbNewLine
        ' The card number prints in its masked form, and the expiry shows only month and two-digit
        ' year.
        Str &= CC.MaskedCCno.ToString() & "      Exp: " & CC.ExpDate.ToString("MM/yy") & vbNewLine
        ' The invoice line shows the order's ID. It is not repeated on the customer copy.
        Str &= "Invoice #: " & Job.ID.ToString() & vbNewLine
        Str &= "Entry Method:  Swiped" & vbNewLine
        Str &= "Approved:  Online" & vbNewLine
        ' The time comes from the local clock as the text is built, written in the current
        ' culture's short date and time formats.
        Str &= Now.ToShortDateString & " " & Now.ToShortTimeString & vbNewLine
        Str &= vbNewLine

        Str &= "Amount:                     " & FormatDecimal(Amount, 6, "") & vbNewLine
        Str &= vbNewLine
        ' The Tip and Total rows are blank rules for the guest to fill in by hand. Amount is the
        ' only printed figure.
        Str &= "Tip:" & vbNewLine
        Str &= "                          _____________" & vbNewLine
        Str &= vbNewLine
        Str &= "Total:" & vbNewLine
        Str &= "                          =============" & vbNewLine
        Str &= vbNewLine
        Str &= vbNewLine
        Str &= vbNewLine

        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= Stat.CommentCodeList.GetCodes

        ' The card-agreement wording appears only on the merchant copy, centred one phrase per
        ' line.
        Str &= FormatString("I agree to pay above total", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine

        Str &= FormatString("amount according to card issuer", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FormatString(" agreement (Merchant agrement if", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FormatString("credit voucher)", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine


        Str &= vbNewLine & vbNewLine & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        ' The signature line is an "X" followed by LineWidth - 3 fill characters. At width 42 that
        ' asks FillString for 39 underscores.
        Str &= "X" & FillString("_", Stat.LineWidth - 3) & vbNewLine
        Str &= "    " & CC.CardBillingInfo.FullName & vbNewLine
        Str &= vbNewLine
        Str &= FormatString("Merchant Copy", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FormatString("Thank You", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        ' This cut ends the merchant slip. The customer copy that follows starts again from the
        ' reset codes.
        Str &= Stat.CutCodeList.GetCodes

        Str &= Stat.ResetFontCodeList.GetCodes
        '''''''''''''''''''Customer Copy'''''''''''''''''
        Str &= Stat.HeaderFontCodeList.GetCodes
        If basePOSPreferences.PrintHeader1 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader1, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        If basePOSPreferences.PrintHeader2 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader2, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        If basePOSPreferences.PrintHeader3 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader3, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        If basePOSPreferences.PrintHeader4 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader4, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FillString("-", Stat.LineWidth) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= Stat.CCHeaderCodeList.GetCodes
        Str &= vbNewLine

        ' The customer copy adds a "Customer Copy" title above "Sale". It leaves out the merchant
        ' ID, the invoice number and the agreement text.
        Str &= FormatString("Customer Copy", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FormatString("Sale", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= vbNewLine
        Str &= Stat.CCCodesList.GetCodes
        Str &= CC.CardBillingInfo.FullName & vbNewLine
        Str &= CC.Type.ToString() & vbNewLine
        Str &= CC.MaskedCCno.ToString() & "      Exp: " & CC.ExpDate.ToString("MM/yy") & vbNewLine

        Str &= "Entry Method:  Swiped" & vbNewLine
        Str &= "Approved:  Online" & vbNewLine
        Str &= Now.ToShortDateString & " " & Now.ToShortTimeString & vbNewLine
        Str &= vbNewLine

        Str &= "Amount:                     " & FormatDecimal(Amount, 6, "") & vbNewLine
        Str &= vbNewLine
        Str &= "Tip:" & vbNewLine
        Str &= "                          _____________" & vbNewLine
        Str &= vbNewLine
        Str &= "Total:" & vbNewLine
        Str &= "                          =============" & vbNewLine
        Str &= vbNewLine
        Str &= vbNewLine
        Str &= vbNewLine

        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= Stat.CommentCodeList.GetCodes

        Str &= vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes
        Str &= "X" & FillString("_", Stat.LineWidth - 3) & vbNewLine
        Str &= "    " & CC.CardBillingInfo.FullName & vbNewLine
        Str &= vbNewLine
        Str &= FormatString("Customer Copy", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= FormatString("Thank You", Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
        Str &= Stat.ResetFontCodeList.GetCodes

        Str &= Stat.CutCodeList.GetCodes
        ' Both copies go to the printer in one call, and the log entry is written only after that
        ' call returns.
        PrintCommand(0, Str, Stat.PrinterPath)
        Logging.LogItems.Add("Printing CC Signature Slip", ActionType.Print, Job.ID)
    End Sub

    ''' <summary>
    ''' Prints the check on this machine's receipt station, with ignoreCopy set to False.
    ''' </summary>
    Public Shared Sub PrintCheck(ByVal job As Tables.POSOrder, ByVal ExPrintFields As IDictionary(Of String, Object))
        Call PrintCheck(job, thisMachineSettings.RecieptStation, ExPrintFields, False)
    End Sub
    ''' <summary>
    ''' Any exception, including one from the authorization check, is caught below and shown in a
    ''' critical message box. Nothing is printed or logged in that case.
    ''' </summary>
    Public Shared Sub PrintREport(ByVal Header As String, ByVal Footer As String, ByVal Text As String, ByVal Stat As Catalog.Station, ByVal ExPrintFields As IDictionary(Of String, Object), ByVal ignoreCopy As Boolean)
        Try
            Dim emp As New Model.Employees.Employee
            emp.AuthorizationCheck(ActionType.Print, GetType(POSOrder).Name, 0)
            Dim Str As String
            Str = ""

            ' A missing dictionary is swapped for an empty one, so the extra-field loop simply
            ' prints no lines.
            If ExPrintFields Is Nothing Then
                ExPrintFields = New Dictionary(Of String, Object)
            End If
            Str &= Stat.ResetFontCodeList.GetCodes
            Str &= Stat.HeaderFontCodeList.GetCodes
            If basePOSPreferences.PrintHeader1 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader1, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            Str &= Stat.ResetFontCodeList.GetCodes
            If basePOSPreferences.PrintHeader2 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader2, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            If basePOSPreferences.PrintHeader3 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader3, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            If basePOSPreferences.PrintHeader4 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader4, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            ' Header prints left as given in the normal font, unlike the centred preference
            ' headers above it.
            Str &= Header & vbNewLine
            Str &= Stat.ItemsFontCodeList.GetCodes
            Str &= vbNewLine
            Str &= FillString("-", Stat.LineWidth) & vbNewLine

            Dim itm As String
            For Each e As KeyValuePair(Of String, Object) In ExPrintFields
                ' Each entry prints as " key : value". A value of Nothing throws here and ends in
                ' the message box.
                itm = " " & e.Key & " : " & e.Value.ToString
                Str &= itm & vbNewLine
            Next
            ' Text is appended unchanged, so the caller must supply its own line breaks, including
            ' a final one.
            Str &= Text
            ' The loop runs from 0 to ExtrFeedLines inclusive, so a setting of 3 feeds 4 blank
            ' lines before the footer.
            For i As Integer = 0 To Stat.ExtrFeedLines
                Str &= vbNewLine
            Next
            Str &= Footer & vbNewLine
            Str &= Stat.ResetFontCodeList.GetCodes
            Str &= Stat.CutCodeList.GetCodes
            PrintCommand(0, Str, Stat.PrinterPath)
            Logging.LogItems.Add("Printing Report " & Header, ActionType.Print)
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' The order is read in this sequence: charges, header, items, expenses, payment totals,
    ''' optional tips and change, footers and an optional guest-comment card. Any exception shows in
    ''' a message box instead of reaching the caller.
    ''' </summary>
    Public Shared Sub PrintCheck(ByVal job As Tables.POSOrder, ByVal Stat As Catalog.Station, ByVal ExPrintFields As IDictionary(Of String, Object), ByVal ignoreCopy As Boolean)
        Try
            Dim emp As New Model.Employees.Employee
            emp.AuthorizationCheck(ActionType.Print, GetType(POSOrder).Name, 0)
            Dim Str As String
            Str = ""

            ' The table entry is added only when the caller passes no dictionary. A caller's
            ' dictionary is printed as it stands.
            If ExPrintFields Is Nothing Then
                ExPrintFields = New Dictionary(Of String, Object)
                ExPrintFields.Add("Table:", job.TableName)
            End If

            ' CheckCharges runs before any item, expense or total is read for printing.
            job.CheckCharges()
            Str &= Stat.ResetFontCodeList.GetCodes
            Str &= Stat.HeaderFontCodeList.GetCodes
            If basePOSPreferences.PrintHeader1 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader1, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            Str &= Stat.ResetFontCodeList.GetCodes
            If basePOSPreferences.PrintHeader2 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader2, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            If basePOSPreferences.PrintHeader3 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader3, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            If basePOSPreferences.PrintHeader4 <> "" Then Str &= FormatString(basePOSPreferences.PrintHeader4, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            Str &= Stat.ItemsFontCodeList.GetCodes
            Str &= vbNewLine
            Str &= FillString("-", Stat.LineWidth) & vbNewLine
            Str &= " " & job.TimeIn.ToString & vbNewLine
            Str &= " Guest Name :" & job.PersonName & vbNewLine
            Str &= " Check #:" & job.ID & vbNewLine
            ' With no employees on the order, the server line falls back to the creator's ID
            ' instead of a name.
            If job.Employees.Count > 0 Then
                Str &= " Server : " & job.Employees.MainEmployee.Name & vbNewLine
            Else
                Str &= " Server : " & job.CreatorID & vbNewLine
            End If
            Dim itm As String
            For Each e As KeyValuePair(Of String, Object) In ExPrintFields
                itm = " " & e.Key & " : " & e.Value.ToString
                Str &= itm & vbNewLine
            Next
            Str &= FillString("-", Stat.LineWidth) & vbNewLine

            ' The columns are set as percentages of the station width and held as Doubles. At
            ' width 42 they are 2.814, 26.208, 5.46 and 5.67, and they round when converted to
            ' Integer widths, so FormatNum's quantity width becomes 3.
            Dim ColumnSetup As New ArrayList
            ColumnSetup.Add(6.7 * Stat.LineWidth / 100) 'QTY
            ColumnSetup.Add(62.4 * Stat.LineWidth / 100) 'Name
            ColumnSetup.Add(13 * Stat.LineWidth / 100) 'EQTY
            ColumnSetup.Add(13.5 * Stat.LineWidth / 100) 'EPRICE
            For Each item In CType(job, Dramelio.Order.JobCase).Items

                ' Top-level items start hidden and print only when their line item carries a
                ' CheckPrint attribute that is true.
                Dim isVisible As Boolean = False
                If Not item.LineLineItem.Attributes("CheckPrint") Is Nothing Then
                    isVisible = item.LineLineItem.Attributes("CheckPrint").Value
                End If
                If isVisible = True Then
                Str &= FormatNum(item.Qty, ColumnSetup(0))
                Str &= FormatInt(item.DisplayName, ColumnSetup(1))
                Str &= " " & FormatDecimal(item.ExtendedPrice, ColumnSetup(2), "")
                Str &= " " & FormatDecimal(item.Amount, ColumnSetup(3), "")
                Str &= vbNewLine
                For Each child As Dramelio.Order.OrderItems.CaseItem In item.Children
                    ' A child without its own CheckPrint attribute follows its parent, so it
                    ' prints whenever its parent printed. A child that is visible
                    ' and has an extended price of zero or less is still left off.
                    isVisible = True
                    If Not child.LineLineItem.Attributes("CheckPrint") Is Nothing Then
                        isVisible = child.LineLineItem.Attributes("CheckPrint").Value
                    End If
                    If isVisible = True Then
                        If child.ExtendedPrice > 0 Then
                            ' A quantity of 0 formats as all spaces, so child rows leave the
                            ' quantity column blank. The child's name and amount use fixed widths
                            ' of 16 and 19, which do not change with the station width.
                            Str &= FormatNum(0, ColumnSetup(0))
                            Str &= "  " & FormatInt(child.DisplayName, 16)
                            Str &= " " & FormatDecimal(child.Amount, 19, "")
                            Str &= vbNewLine
                        End If
                    End If
                Next
                End If
            Next
            Str &= FillString("-", Stat.LineWidth) & vbNewLine

            For Each itm1 In CType(job, Dramelio.Order.JobCase).Expenses
                Dim expn = CType(itm1, Dramelio.Order.Expenses.CaseExpense)
                ' Only discounts with a zero value are left off the check. Every
                ' other expense prints, including zero values of other types.
                If expn.ItemType = Dramelio.Catalog.CaseExpenseItemType.Discount AndAlso expn.Value = 0 Then
                Else
                    Str &= FormatString("", ColumnSetup(0), HorizontalPrintAlignment.Left)
                    Str &= FormatInt(expn.Title, ColumnSetup(1))
                    ' The value spans both price columns plus the space between them on item rows.
                    ' At width 42 that is 5.46 + 5.67 + 1 = 12.13, stored as 12.
                    Dim valueWidth As Integer = ColumnSetup(2) + ColumnSetup(3) + 1
                    Str &= FormatDecimal(expn.Value, valueWidth, "$")
                    Str &= vbNewLine
                End If
            Next
            Dim ln As Integer
            Dim clmntot As Decimal
            Str &= FormatString("", ColumnSetup(0), HorizontalPrintAlignment.Left)
            Str &= FormatInt("Payments", ColumnSetup(1))
            ln = ColumnSetup(2) + ColumnSetup(3) + 1
            ' Payments is the net of all applied payments, and Balance is NetTotal minus that
            ' figure. For example, 50.00 - 30.00 = 20.00, and overpaying 60.00 gives -10.00.
            clmntot = job.AppliedPayments.NetTotalPayment
            Str &= FormatDecimal(clmntot, ln, "$")
            Str &= vbNewLine
            Str &= FormatString("", ColumnSetup(0), HorizontalPrintAlignment.Left)
            Str &= FormatInt("Balance", ColumnSetup(1))
            ln = ColumnSetup(2) + ColumnSetup(3) + 1
            clmntot = job.NetTotal - job.AppliedPayments.NetTotalPayment
            Str &= FormatDecimal(clmntot, ln, "$")
            Str &= vbNewLine

            If basePOSPreferences.PrintTipes Then
                For Each item In CType(job.AppliedPayments, Dramelio.Data.Common.GDataList(Of Dramelio.Payments.CasePayment))
                    ' Only tip payments (cash or card) are listed. The fixed widths give 1 + 20 + 24 =
                    ' 45 columns whatever the station width.
                    If item.PaymentType = Dramelio.Payments.PaymentOptionType.TipCard Or item.PaymentType = Dramelio.Payments.PaymentOptionType.TipCash Then
                        Str &= " " & FormatInt(item.PaymentType.ToString, 20)
                        Str &= FormatDecimal(item.Amount, 24, "$")
                        Str &= vbNewLine
                    End If

                Next
            End If

            ' Each payment with change above zero gets its own Change line. Two cash payments that
            ' both gave change produce two lines.
            If basePOSPreferences.PrintChange Then
                For Each item In CType(job.AppliedPayments, Dramelio.Data.Common.GDataList(Of Dramelio.Payments.CasePayment))
                    If item.Change > 0 Then
                        Str &= " " & FormatInt("Change", 20)
                        Str &= FormatDecimal(item.Change, 24, "$")
                        Str &= vbNewLine
                    End If

                Next
            End If

            Str &= vbNewLine
            Str &= FillString("=", Stat.LineWidth) & vbNewLine
            ' The comment font applies to both footers, and a footer left empty is skipped.
            Str &= Stat.CommentCodeList.GetCodes
            If basePOSPreferences.PrintFooter1 <> "" Then Str &= FormatString(basePOSPreferences.PrintFooter1, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine
            If basePOSPreferences.PrintFooter2 <> "" Then Str &= FormatString(basePOSPreferences.PrintFooter2, Stat.LineWidth, HorizontalPrintAlignment.Center) & vbNewLine

            Str &= vbNewLine

            If GAApplicationSettings.PrintGuestCommentOnCheck Then
                Str &= FillString("=", Stat.LineWidth)
                Str &= vbNewLine
                Str &= FormatString(GAApplicationSettings.GuestCommentTitle, Stat.LineWidth, HorizontalPrintAlignment.Left)
                Str &= vbNewLine
                Str &= FillString("-", Stat.LineWidth)
                Str &= vbNewLine
                ' The comment card lists the guest comments held in the current POS cache. An MSQ
                ' comment prints its options under the title, and every other type gets three blank
                ' rules to write on.
                For Each comment As Dramelio.Order.GuestComment.GuestComment In Common.Caching.CacheStorage.GetItem(Of GuestCommentCollection)(Common.Caching.CacheItemStatusType.Current_POS)
                    If comment.Type = Dramelio.Order.GuestComment.GuestCommentType.MSQ Then
                        ' The options line has no line break of its own. The blank line added
                        ' after each comment ends it.
                        Str &= comment.Title & ": " & vbNewLine & "  " & comment.Options.ToString
                    Else
                        Str &= comment.Title & ": " & vbNewLine
                        Str &= FillString("_", Stat.LineWidth) & vbNewLine
                        Str &= FillString("_", Stat.LineWidth) & vbNewLine
                        Str &= FillString("_", Stat.LineWidth) & vbNewLine
                    End If
                    Str &= vbNewLine
                Next

                ' This closing rule has no line break. The first feed line below ends it.
                Str &= FillString("=", Stat.LineWidth)
            End If


            ' As in the report, ExtrFeedLines + 1 blank lines are fed before the reset and cut
            ' codes.
            For i As Integer = 0 To Stat.ExtrFeedLines
                Str &= vbNewLine
            Next
            Str &= Stat.ResetFontCodeList.GetCodes
            Str &= Stat.CutCodeList.GetCodes
            PrintCommand(0, Str, Stat.PrinterPath)
            ' The log entry is written only once PrintCommand returns without an exception.
            Logging.LogItems.Add("Printing Check", ActionType.Print, job.ID)

        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Val parses the text, and "{0:00.##;-0.##}" pads a positive value to at least two digits,
    ''' keeping a minus sign and up to two decimals. Leading zero digits then
    ''' become spaces and the result is right-padded to the given length. For example, "3" gives
    ''' "03", then " 3", then " 3 " at length 3. Zero gives only spaces, and a result longer than
    ''' length is not trimmed.
    ''' </summary>
    Private Shared Function FormatNum(ByVal str As String, ByVal length As Integer) As String
        Dim ns As String = ""
        ' Val reads the leading number and ignores the rest, so "3abc" gives 3 and text with no
        ' number gives 0. A fraction keeps its padding zeros, so 0.5 formats as "00.5" and comes
        ' out as "  .5".
        ns = String.Format("{0:00.##;-0.##}", Val(str))
        FormatNum = ""
        Dim leading As Boolean = True
        For i As Integer = 0 To ns.Length - 1
            ' The leading flag clears at the first non-zero character, so zeros inside the number
            ' stay. For example, "10" and "-2" pass through unchanged.
            If leading AndAlso ns(i) = "0"c Then
                FormatNum &= " "
            Else
                leading = False
                FormatNum &= ns(i)
            End If
        Next
        If FormatNum.Length < length Then
            For i As Integer = FormatNum.Length To length - 1
                FormatNum &= " "
            Next
        End If
    End Function

    ''' <summary>
    ''' Unlike the other jobs, there is no authorization check and no log entry here.
    ''' </summary>
    Public Shared Sub PrintReservation(ByVal stat As Catalog.Station, ByVal ResList As Dramelio.Order.ReservationEntries)
        ' The title line is built before the Try, so an error here reaches the caller instead of
        ' the message box.
        Dim Str As String = FormatString(" Reservation List ", stat.LineWidth, HorizontalPrintAlignment.Left) & vbNewLine
        Str &= FillString("-", stat.LineWidth) & vbNewLine

        Try
            For Each Res As Dramelio.Order.ReservationEntry In ResList
                ' Hour and minute pad to two digits on a 24-hour clock, so 7:05 PM prints as
                ' "19:05".
                Str &= Res.ReservationTime.Hour.ToString("00") & ":" & Res.ReservationTime.Minute.ToString("00")
                Str &= " " & Res.Name & vbNewLine
                ' The second line is indented and shows the party size and phone number. A line
                ' holding one space then separates the entries.
                Str &= "    " & Res.PplCount & " PPL"
                Str &= " " & Res.Phone
                Str &= vbNewLine
                Str &= " " & vbNewLine
            Next
            ' With an empty list, only the title, the two rules and the feed lines print.
            Str &= FillString("=", stat.LineWidth) & vbNewLine

            ' Like the report and the check, this uses the given station's own ExtrFeedLines and
            ' feeds ExtrFeedLines + 1 lines.
            For i As Integer = 0 To stat.ExtrFeedLines
                Str &= vbNewLine
            Next

            Str &= stat.ResetFontCodeList.GetCodes
            Str &= stat.CutCodeList.GetCodes
            ' Text goes only to the given station's PrinterPath, and no log entry is written for
            ' this job.
            PrintCommand(0, Str, stat.PrinterPath)
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub


End Class
