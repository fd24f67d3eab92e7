' Turns the invoices of the job cases held in this collection into printable output. Print writes
' a PDF to disk one object at a time: a header first, then an optional fax cover page from
' PrintCoverFax and an optional invoice page from PrintInv for each invoice of each case, and
' finally the catalog, page tree, fonts, info, cross-reference table and trailer. Print creates
' the font dictionaries and the page tree once and shares them across every page, so each page
' must register the fonts its content draws with. PrintDebugTest works differently: it gathers
' each invoice's template and exports them all in one call.
Imports System.IO
Imports Dramelio.PdfLibrary.Formating
Imports Dramelio.PdfLibrary.Page
Imports Dramelio.PdfLibrary
Imports Dramelio.Invoices
Imports Dramelio.Common


Namespace Dramelio.Commerce
''' <summary>
''' A collection of job cases whose print routines read each case's client, contact, items and
''' invoices, reloading the client record inside each page routine.
''' </summary>
Public Class JobCasesQB
    Inherits Dramelio.Order.JobCaseCollection

    ''' <summary>
    ''' Returns False with no output when no user is signed in or the collection is empty. Otherwise
    ''' it adds the template of the given type for each invoice, case by case in index order, and
    ''' exports them together to path in the chosen format (PDF unless told otherwise).
    ''' </summary>
    Public Function PrintDebugTest(ByVal path As String, ByVal options As Dramelio.Templates.TemplateType, Optional ByVal PrintUnprintedBills As Boolean = False, Optional ByVal temp As Dramelio.Templates.TemplateExportType = Dramelio.Templates.TemplateExportType.Pdf) As Boolean
        Dim current As Dramelio.Model.Employees.Employee = Common.Services.CurrentUser
        If current Is Nothing Then Return False
        If Count = 0 Then Return False
        If PrintUnprintedBills Then PrintUnbilled(Nothing)

        Dim cCase As Dramelio.Order.JobCase
        Dim cInv As Dramelio.Invoices.Invoice

        Dim BT As New BaseTemplatePrintings
        For c As Integer = 0 To Me.Count - 1
            cCase = Me(c)
            For Each cInv In cCase.Invoices
                BT.Add(cInv.GetTemplate(options))
            Next
        Next
        BT.Export(path, temp)
        Return True
    End Function
    ''' <summary>
    ''' Builds the same fax cover layout as PrintCoverFax, except that the top heading is the text
    ''' of a BaseTemplate holding the case instead of the fixed letterhead block; the finished text
    ''' becomes the Content stream.
    ''' </summary>
    Private Sub PrintCoverDebugTest(ByVal Cruser As Dramelio.Model.Employees.Employee, ByVal Bill As Dramelio.Invoices.Invoice, ByVal crContact As Dramelio.Clients.ClientUser, ByVal crCase As Order.JobCase, ByVal Page As Page.PageDict, ByVal Content As Page.ContentDict)


        'CoverPage
        Dim FontSize As Integer = 12
        Dim PSJuris As New PageSize(612, 792)
        Dim y As Integer = 50
        PSJuris.SetMargins(10, 10, 10, 10)
        Dim TC As New TextAndTables(PSJuris)

        ' Loads the client record by ClientID before its name, fax and address fields are read
        ' below.
        crCase.Client.Load(crCase.ClientID)


        Dim newdate As String
        newdate = Bill.InvDate.ToString("MM dd yyyy")

        'cover date
        Dim headingTemplate As New Dramelio.Templates.BaseTemplate(1)
        ' The case is put into the template's inner objects, and the template's ToString text is
        ' drawn centred at y 50 as the heading.
        headingTemplate.InnerObjects.Add(crCase)

        TC.AddText(290, y, headingTemplate.ToString(), 18, "H1", Align.Center)

        ' Nothing is drawn while y moves from 50 to 215, which leaves the band where PrintCoverFax
        ' places its letterhead lines.
        y = y + 20
       
        y = y + 20
        y = y + 20
        y = y + 15

        y = y + 90


        y = y + 15
        ' A blank string acts as a spacer at y 230; y then jumps 40 to 270 for the title.
        TC.AddText(55, y, "                               ", FontSize, "H2", Align.Left)
        y = y + 40
        TC.AddText(55, y, "FAX TRANSMISSION cover page", 14, "H1", Align.Left)
        y = y + 25
        TC.AddText(55, y, "Recipient:                ", FontSize, "H1", Align.Left)
        ' The recipient is the client's official name, or Name when the official name is blank or
        ' whitespace.
        Dim SipToName As String = crCase.Client.OfficialName
        If SipToName.Trim = "" Then SipToName = crCase.Client.Name
        TC.AddText(135, y, SipToName, FontSize, "T1", Align.Left)

        y = y + 15
        TC.AddText(55, y, "                          ", 10, "H1", Align.Left)
        TC.AddText(135, y, "Attn: " & crCase.ClientContactName, FontSize, "T1", Align.Left)

        y = y + 25
        TC.AddText(55, y, "Sender:", FontSize, "H1", Align.Left)
        TC.AddText(135, y, crCase.Employees.MainEmployee.UserName, FontSize, "T1", Align.Left)

        'Phone tel
        y = y + 25
        Dim crClientContact As New Dramelio.Clients.ClientUser
        Dim FaxTo As String = ""
        ' The contact is loaded only for a non-zero id. Its fax is used when it has non-whitespace
        ' text; otherwise the client's fax is used, and the chosen value is printed trimmed.
        If crCase.ClientContactID <> 0 Then
            crClientContact.Load(crCase.ClientContactID)
        End If
        If crClientContact.Fax.Trim <> "" Then
            FaxTo = crClientContact.Fax
        Else
            FaxTo = crCase.Client.Fax
        End If
        TC.AddText(55, y, "Facsimile No.: ", FontSize, "H1", Align.Left)
        TC.AddText(135, y, FaxTo.Trim, FontSize, "T1", Align.Left)

        'Email
        y = y + 25
        TC.AddText(55, y, "Email: ", FontSize, "H1", Align.Left)
        ' The email comes from the contact passed in, not from the one reloaded just above.
        TC.AddText(135, y, crContact.Email, FontSize, "T1", Align.Left)

        'Reference
        y = y + 25
        TC.AddText(55, y, "Reference:", FontSize, "H1", Align.Left)
        Dim Reference As String = ""
        ' The reference comes from the first case item only: its Name, plus " : Description" when
        ' there is a description and no sub-item text, or plus " : SubItemDesc" when sub-item text
        ' exists, so at most one suffix is added. Example: Name "Scan", SubItemDesc "A4" gives
        ' "Scan : A4".
        If crCase.Items.Count > 0 Then
            Reference = crCase.Items(0).Name
            If crCase.Items(0).Description <> "" And crCase.Items(0).SubItemDesc = "" Then
                Reference += " : " & crCase.Items(0).Description
            End If
            If crCase.Items(0).SubItemDesc <> "" Then
                Reference += " : " & crCase.Items(0).SubItemDesc
            End If
        End If
        TC.AddText(135, y, Reference, FontSize, "T1", Align.Left)


        'Date
        y = y + 25
        TC.AddText(55, y, "Date:", FontSize, "H1", Align.Left)
        TC.AddText(135, y, Bill.InvDate.ToString("MMMM dd, yyyy"), FontSize, "T1", Align.Left)

        'Date
        y = y + 25
        TC.AddText(55, y, "Number of Pages (including cover page):", FontSize, "H1", Align.Left)

        y = y + 20
        TC.AddText(55, y, "-------------------------------------------------------------------------------------------------------------------------------------------------------", 10, "H1", Align.Left)

        y = y + 60
        'ship to
        TC.AddText(55, y, crCase.Client.Address1, FontSize, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, crCase.Client.Address2, FontSize, "T1", Align.Left)
        If crCase.Client.Address3.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address3, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address4.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address4, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address5.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address5, FontSize, "T1", Align.Left)
        End If
        y = y + 15

        ' City, state, postal code and country are joined into one line. Example: "Lyon", "ARA",
        ' "69001", "France" gives "Lyon, ARA 69001 , France "; with only a state set the result is
        ' "ARA ".
        Dim cicaTo As String = ""
        If crCase.Client.City <> "" Then cicaTo += crCase.Client.City
        If crCase.Client.State <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.State & " "
        End If
        If crCase.Client.PostalCode <> "" Then
            cicaTo += crCase.Client.PostalCode & " "
        End If
        If crCase.Client.Country <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.Country & " "
        End If

        TC.AddText(55, y, cicaTo, FontSize, "T1", Align.Left)

        y = y + 60

        TC.AddText(55, y, "-------------------------------------------------------------------------------------------------------------------------------------------------------", 10, "H1", Align.Left)
        y = y + 20


        'confiendientilidad

        TC.AddText(55, y, "The information contained in this facsimile may contain privileged and confidential information intended only for the use  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "of the above-referenced individual or entity.  If the reader of this message is not the intended recipient, or the individual  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "responsible to deliver it to the intended recipient, you are hereby notified that any dissemination, distribution, or copying of ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "this communication is prohibited.  If you have received this communication in error, please notify us by telephone  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "immediately and return the original message to us at the above address.  Thank you ", 10, "T1", Align.Left)


        ' EndText closes the text block, and its result becomes this page's content stream.
        Content.SetStream(TC.EndText())
    End Sub

    ''' <summary>
    ''' Returns False before touching the file when no user is signed in or the collection is empty.
    ''' The options value decides which pages each invoice gets: Bill gives the invoice page,
    ''' Coverpage gives a cover page, and Bill_CoverPage gives both. A cover page also requires the
    ''' contact's CoverFax flag.
    ''' </summary>
    Public Function Print(ByVal path As String, ByVal options As Order.PrintOptions, Optional ByVal PrintUnprintedBills As Boolean = False) As Boolean

        Dim current As Dramelio.Model.Employees.Employee = Common.Services.CurrentUser
        If current Is Nothing Then Return False
        If Count = 0 Then Return False
        If PrintUnprintedBills Then PrintUnbilled(Nothing)
        'Hacer impresion de bills



        Dim utl As New Utility
        ' FileMode.Create truncates any existing file. The stream is closed after the header and
        ' reopened in Append mode for each invoice and again for the closing objects.
        Dim fs As New FileStream(path, FileMode.Create)

        ' Each Get call fills these with the byte length of the buffer it returns. VB evaluates
        ' Write's arguments left to right, so the count argument is read only after the call has
        ' set it.
        Dim TotalLengthc As Integer = 0
        Dim LengthaddC As Integer = 0


        ' The catalog is written only after all pages, with the page tree's object number.
        Dim ca As New CatalogDict


        Dim FontSize As Integer = 12
        ' A single page tree serves every page: each page is created with the tree's object number
        ' and then registered through AddPage.
        Dim tree As New Page.PageTreeDict


        'Fonts bellow
        Dim fontT1 As New Formating.FontDict
        Dim fontT2 As New Formating.FontDict


        Dim info As New InfoDict(), strDate As String

        Dim fontH1 As New FontDict
        Dim fontH2 As New FontDict
        Dim fontH3 As New FontDict

        Dim fontT3 As New FontDict
        Dim fontT4 As New FontDict


        ' Each font is created under the key that the drawing code passes to AddText and AddRow,
        ' mapped to a standard Times face.
        fontH1.CreateFontDict("H1", "Times-BoldItalic")
        fontH2.CreateFontDict("H2", "Times-Bold")
        fontH3.CreateFontDict("H3", "Times-Roman")

        fontT1.CreateFontDict("T1", "Times-Roman")
        fontT2.CreateFontDict("T2", "Times-Bold")
        fontT3.CreateFontDict("T3", "Times-Italic")
        fontT4.CreateFontDict("T4", "Times-Roman")


        ' Document info metadata, written near the end with the other shared objects.
        info.SetInfo("Search Invoices", "Jane Doe", "Contoso")


        ' The file header is written first, at offset 0, before any other object.
        fs.Write(utl.GetHeader("1.5", TotalLengthc), 0, TotalLengthc)
        fs.Close()


        Dim crCase As Order.JobCase
        Dim crInv As Invoices.Invoice
        For Each crCase In Me
            For Each crInv In crCase.Invoices

                Dim crClientContact As New Dramelio.Clients.ClientUser
                ' The contact is loaded for every invoice, whatever its id, because its CoverFax
                ' flag decides whether a cover page is made.
                crClientContact.Load(crCase.ClientContactID)


                Dim CoverPage As Page.PageDict = Nothing
                Dim cCover As ContentDict = Nothing
                ' The cover page registers all seven fonts because PrintCoverFax draws with H1, H2
                ' and T1.
                If crClientContact.CoverFax And (options = Order.PrintOptions.Coverpage Or options = Order.PrintOptions.Bill_CoverPage) Then
                    CoverPage = New PageDict()
                    cCover = New ContentDict()
                    Dim PSJuris As New PageSize(612, 792)
                    PSJuris.SetMargins(10, 10, 10, 10)
                    CoverPage.CreatePage(tree.objectNum, PSJuris)

                    CoverPage.AddResource(fontT1, cCover.objectNum)
                    CoverPage.AddResource(fontT2, cCover.objectNum)

                    CoverPage.AddResource(fontT4, cCover.objectNum)
                    CoverPage.AddResource(fontT3, cCover.objectNum)

                    CoverPage.AddResource(fontH1, cCover.objectNum)
                    CoverPage.AddResource(fontH2, cCover.objectNum)
                    CoverPage.AddResource(fontH3, cCover.objectNum)

                    ' The cover is added to the tree before the invoice page, so it comes first in
                    ' the tree's page order for that invoice.
                    tree.AddPage(CoverPage.objectNum)
                    PrintCoverFax(current, crInv, crClientContact, crCase, CoverPage, cCover)
                End If


                Dim MainPage As Page.PageDict = Nothing
                Dim cMain As ContentDict = Nothing

                If options = Order.PrintOptions.Bill Or options = Order.PrintOptions.Bill_CoverPage Then

                    MainPage = New PageDict()
                    cMain = New ContentDict()
                    Dim PSJuris As New PageSize(612, 792)
                    PSJuris.SetMargins(10, 10, 10, 10)
                    MainPage.CreatePage(tree.objectNum, PSJuris)
                    ' The invoice page registers only T1 to T4, which covers the keys PrintInv
                    ' draws with (T1, T2, T3).
                    MainPage.AddResource(fontT1, cMain.objectNum)
                    MainPage.AddResource(fontT2, cMain.objectNum)
                    MainPage.AddResource(fontT4, cMain.objectNum)
                    MainPage.AddResource(fontT3, cMain.objectNum)
                    tree.AddPage(MainPage.objectNum)
                    PrintInv(current, crInv, crCase, crClientContact, MainPage, cMain)
                End If

                ' Reset for each invoice; every Get call overwrites it with the size of its own
                ' buffer.
                LengthaddC = 0

                ' fs.Length is the offset where the next object will start, and it is passed to
                ' each Get call before that buffer is written. Within the file the order is
                ' invoice page, its content, cover page, its content, whatever the order in the
                ' tree.
                fs = New FileStream(path, FileMode.Append)
                If MainPage IsNot Nothing Then
                    fs.Write(MainPage.GetPageDict(fs.Length, LengthaddC), 0, LengthaddC)
                    fs.Write(cMain.GetContentDict(fs.Length, LengthaddC), 0, LengthaddC)
                End If
                ' CoverPage is non-Nothing only when CoverFax was true, so this test matches the
                ' condition under which the cover was created.
                If crClientContact.CoverFax AndAlso CoverPage IsNot Nothing Then
                    fs.Write(CoverPage.GetPageDict(fs.Length, LengthaddC), 0, LengthaddC)
                    fs.Write(cCover.GetContentDict(fs.Length, LengthaddC), 0, LengthaddC)
                End If
                fs.Close()

            Next
        Next

        ' After all pages come the catalog, the page tree, the seven fonts, the info dictionary,
        ' then the cross-reference table and the trailer. The trailer receives the catalog and
        ' info object numbers, so those objects must already exist.
        fs = New FileStream(path, FileMode.Append)
        fs.Write(ca.GetCatalogDict(tree.objectNum, fs.Length, TotalLengthc), 0, TotalLengthc)
        fs.Write(tree.GetPageTree(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(fontT1.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(fontH1.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)
        fs.Write(fontH2.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(fontT3.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)
        fs.Write(fontT4.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(fontH3.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(fontT2.GetFontDict(fs.Length, TotalLengthc), 0, TotalLengthc)

        fs.Write(info.GetInfoDict(fs.Length, TotalLengthc), 0, TotalLengthc)
        fs.Write(utl.CreateXrefTable(fs.Length, TotalLengthc), 0, TotalLengthc)
        fs.Write(utl.GetTrailer(ca.objectNum, info.objectNum, TotalLengthc), 0, TotalLengthc)
        fs.Close()


        Return True
    End Function


    ''' <summary>
    ''' Draws the fax cover page into Content: a centred letterhead, a title, label and value rows,
    ''' the client's address block and a fixed confidentiality notice, all placed on a 612 by 792
    ''' page with labels at x 55 and values at x 135.
    ''' </summary>
    Private Sub PrintCoverFax(ByVal Cruser As Dramelio.Model.Employees.Employee, ByVal Bill As Dramelio.Invoices.Invoice, ByVal crContact As Dramelio.Clients.ClientUser, ByVal crCase As Order.JobCase, ByVal Page As Page.PageDict, ByVal Content As Page.ContentDict)


        'CoverPage
        Dim FontSize As Integer = 12
        Dim PSJuris As New PageSize(612, 792)
        Dim y As Integer = 50
        PSJuris.SetMargins(10, 10, 10, 10)
        Dim TC As New TextAndTables(PSJuris)

        crCase.Client.Load(crCase.ClientID)


        Dim newdate As String
        newdate = Bill.InvDate.ToString("MM dd yyyy")

        ' Trace of y: letterhead lines at 50, 70, 90 and 110, then the phone and fax row at 125,
        ' then +90 and +15 reach 230 for a spacer and +40 reaches 270 for the title.
        TC.AddText(290, y, "CONTOSO LTD ", 18, "H1", Align.Center)

        y = y + 20

        TC.AddText(294, y, "100 Example Street", 14, "H2", Align.Center)

        y = y + 20

        TC.AddText(300, y, "Suite 200", 15, "H2", Align.Center)

        y = y + 20

        TC.AddText(296, y, "Springfield, ST 00000", 15, "H2", Align.Center)
        y = y + 15
        TC.AddText(150, y, "Tel :(555) 010-0100 ", FontSize, "H2", Align.Left)
        TC.AddText(260, y, "Fax :(555) 010-0101 ,(555) 010-0102", FontSize, "H2", Align.Left)

        y = y + 90


        y = y + 15
        TC.AddText(55, y, "                               ", FontSize, "H2", Align.Left)
        y = y + 40
        TC.AddText(55, y, "FAX TRANSMISSION cover page", 14, "H1", Align.Left)
        y = y + 25
        ' The rows continue from 295: attention at 310, sender 335, fax 360, email 385, reference
        ' 410, date 435, page-count label 460, rule 480, and the address block from 540.
        TC.AddText(55, y, "Recipient:                ", FontSize, "H1", Align.Left)
        Dim SipToName As String = crCase.Client.OfficialName
        If SipToName.Trim = "" Then SipToName = crCase.Client.Name
        TC.AddText(135, y, SipToName, FontSize, "T1", Align.Left)

        y = y + 15
        TC.AddText(55, y, "                          ", 10, "H1", Align.Left)
        TC.AddText(135, y, "Attn: " & crCase.ClientContactName, FontSize, "T1", Align.Left)

        y = y + 25
        TC.AddText(55, y, "Sender:", FontSize, "H1", Align.Left)
        TC.AddText(135, y, crCase.Employees.MainEmployee.UserName, FontSize, "T1", Align.Left)

        'Phone tel
        y = y + 25
        Dim crClientContact As New Dramelio.Clients.ClientUser
        Dim FaxTo As String = ""
        ' The fax choice works as on the other cover: the contact's fax first, with the client's
        ' fax as the fallback.
        If crCase.ClientContactID <> 0 Then
            crClientContact.Load(crCase.ClientContactID)
        End If
        If crClientContact.Fax.Trim <> "" Then
            FaxTo = crClientContact.Fax
        Else
            FaxTo = crCase.Client.Fax
        End If
        TC.AddText(55, y, "Facsimile No.: ", FontSize, "H1", Align.Left)
        TC.AddText(135, y, FaxTo.Trim, FontSize, "T1", Align.Left)

        'Email
        y = y + 25
        TC.AddText(55, y, "Email: ", FontSize, "H1", Align.Left)
        TC.AddText(135, y, crContact.Email, FontSize, "T1", Align.Left)

        'Reference
        y = y + 25
        TC.AddText(55, y, "Reference:", FontSize, "H1", Align.Left)
        Dim Reference As String = ""
        If crCase.Items.Count > 0 Then
            Reference = crCase.Items(0).Name
            If crCase.Items(0).Description <> "" And crCase.Items(0).SubItemDesc = "" Then
                Reference += " : " & crCase.Items(0).Description
            End If
            If crCase.Items(0).SubItemDesc <> "" Then
                Reference += " : " & crCase.Items(0).SubItemDesc
            End If
        End If
        TC.AddText(135, y, Reference, FontSize, "T1", Align.Left)


        'Date
        y = y + 25
        TC.AddText(55, y, "Date:", FontSize, "H1", Align.Left)
        TC.AddText(135, y, Bill.InvDate.ToString("MMMM dd, yyyy"), FontSize, "T1", Align.Left)

        'Date
        y = y + 25
        TC.AddText(55, y, "Number of Pages (including cover page):", FontSize, "H1", Align.Left)

        y = y + 20
        TC.AddText(55, y, "-------------------------------------------------------------------------------------------------------------------------------------------------------", 10, "H1", Align.Left)

        y = y + 60
        'ship to
        TC.AddText(55, y, crCase.Client.Address1, FontSize, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, crCase.Client.Address2, FontSize, "T1", Align.Left)
        If crCase.Client.Address3.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address3, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address4.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address4, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address5.Trim <> "" Then
            y = y + 15
            TC.AddText(55, y, crCase.Client.Address5, FontSize, "T1", Align.Left)
        End If
        y = y + 15

        Dim cicaTo As String = ""
        If crCase.Client.City <> "" Then cicaTo += crCase.Client.City
        If crCase.Client.State <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.State & " "
        End If
        If crCase.Client.PostalCode <> "" Then
            cicaTo += crCase.Client.PostalCode & " "
        End If
        If crCase.Client.Country <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.Country & " "
        End If

        TC.AddText(55, y, cicaTo, FontSize, "T1", Align.Left)

        y = y + 60

        TC.AddText(55, y, "-------------------------------------------------------------------------------------------------------------------------------------------------------", 10, "H1", Align.Left)
        y = y + 20


        'confiendientilidad

        TC.AddText(55, y, "The information contained in this facsimile may contain privileged and confidential information intended only for the use  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "of the above-referenced individual or entity.  If the reader of this message is not the intended recipient, or the individual  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "responsible to deliver it to the intended recipient, you are hereby notified that any dissemination, distribution, or copying of ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "this communication is prohibited.  If you have received this communication in error, please notify us by telephone  ", 10, "T1", Align.Left)
        y = y + 15
        TC.AddText(55, y, "immediately and return the original message to us at the above address.  Thank you ", 10, "T1", Align.Left)


        Content.SetStream(TC.EndText())
    End Sub

    ''' <summary>
    ''' Draws one invoice page into Content: a header block whose height depends on the data, a
    ''' payment footer at fixed positions, and a table of the case's items with the total. Y starts
    ''' at 170, and the invoice title sits 20 above it, at 150.
    ''' </summary>
    Private Sub PrintInv(ByVal Cruser As Dramelio.Model.Employees.Employee, ByVal Bill As Dramelio.Invoices.Invoice, ByVal crCase As Order.JobCase, ByVal CrContact As Dramelio.Clients.ClientUser, ByVal Page As Page.PageDict, ByVal Content As Page.ContentDict)

        Dim FontSize As Integer = 12

        Dim PSJuris As New PageSize(612, 792)
        PSJuris.SetMargins(10, 10, 10, 10)
        Dim TC As New TextAndTables(PSJuris)

        crCase.Client.Load(crCase.ClientID)

        '  BillCOVER PAGE
        Dim strDate As String = Bill.InvDate.ToString("MMMM dd, yyyy")


        Dim Y As Integer = 170

        TC.AddText(260, Y - 20, "Invoice # " & Bill.Code, 14, "T2", Align.Center)

        Y = Y + 25

        TC.AddText(55, Y, "DATED :", FontSize, "T1", Align.Left)
        TC.AddText(160, Y, strDate, FontSize, "T1", Align.Left)

        ' After the date, Y is 200; each optional row below adds 15, so where the header ends
        ' depends on the contact name, address lines, email and user-defined fields.
        Y = Y + 5


        ' The REQUESTED BY row appears only when the contact name is non-blank.
        If crCase.ClientContactName.Trim <> "" Then
            Y = Y + 15
            TC.AddText(55, Y, "REQUESTED BY :", FontSize, "T1", Align.Left)
            TC.AddText(160, Y, crCase.ClientContactName, FontSize, "T1", Align.Left)

        End If

        Y = Y + 15
        TC.AddText(55, Y, "TO :", FontSize, "T1", Align.Left)
        TC.AddText(160, Y, crCase.Client.Address1, FontSize, "T1", Align.Left)


        Y = Y + 15
        TC.AddText(160, Y, crCase.Client.Address2, FontSize, "T1", Align.Left)
        If crCase.Client.Address3.Trim <> "" Then
            Y = Y + 15
            TC.AddText(160, Y, crCase.Client.Address3, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address4.Trim <> "" Then
            Y = Y + 15
            TC.AddText(160, Y, crCase.Client.Address4, FontSize, "T1", Align.Left)
        End If
        If crCase.Client.Address5.Trim <> "" Then
            Y = Y + 15
            TC.AddText(160, Y, crCase.Client.Address5, FontSize, "T1", Align.Left)
        End If

        Y = Y + 15
        Dim cicaTo As String = ""
        If crCase.Client.City <> "" Then cicaTo += crCase.Client.City
        If crCase.Client.State <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.State & " "
        End If
        If crCase.Client.PostalCode <> "" Then
            cicaTo += crCase.Client.PostalCode & " "
        End If
        If crCase.Client.Country <> "" Then
            If cicaTo.Trim <> "" Then cicaTo += ", "
            cicaTo += crCase.Client.Country & " "
        End If


        TC.AddText(160, Y, cicaTo, FontSize, "T1", Align.Left)

        Y = Y + 20
        TC.AddText(55, Y, "TEL :", FontSize, "T1", Align.Left)
        TC.AddText(160, Y, crCase.Client.Phone, FontSize, "T1", Align.Left)

        Y = Y + 15
        TC.AddText(55, Y, "FAX :", FontSize, "T1", Align.Left)
        ' Here the client's fax comes first, and the contact's fax is used only when the client
        ' value has length 0; a whitespace-only client fax still counts as present. This is the
        ' opposite order from the cover page.
        Dim Phone As String = crCase.Client.Fax
        If Phone.Length = 0 Then Phone = CrContact.Fax
        TC.AddText(160, Y, Phone, FontSize, "T1", Align.Left)

        ' The email row adds 15 before it and 8 after it, 23 in all, and appears only when the
        ' email is non-blank.
        If CrContact.Email.ToLower.Trim <> "" Then
            Y = Y + 15
            TC.AddText(55, Y, "EMAIL :", FontSize, "T1", Align.Left)
            TC.AddText(160, Y, CrContact.Email, FontSize, "T1", Align.Left)
            Y = Y + 8
        End If


        Y = Y + 22

        TC.AddText(55, Y, "Individual's Name : ", FontSize, "T2", Align.Left)
        TC.AddText(160, Y, crCase.PersonName, FontSize, "T1", Align.Left)

        ' User-defined fields are looked up by the invoice's runtime type name and its CaseID;
        ' each one adds a 15-unit row with the title in T2 and the value in T3.
        Dim crUDF As New UserDefinedFields.UDFItemCollection(Bill.GetType.Name, Bill.CaseID, Nothing)
        Dim oUDF As UserDefinedFields.UDFItem
        For Each oUDF In crUDF

            Y = Y + 15
            TC.AddText(55, Y, oUDF.Title & ":", FontSize, "T2", Align.Left)
            TC.AddText(160, Y, oUDF.Value, FontSize, "T3", Align.Left)

        Next


        ' The footer sits at fixed positions from 710 to 755 and does not move with Y.
        Dim footerY As Integer = 700
        footerY = footerY + 10
        TC.AddText(55, footerY, "Please make payment to :    Contoso Ltd ", 12, "T2", Align.Left)
        footerY = footerY + 15
        TC.AddText(200, footerY, "100 Example Street", 12, "T2", Align.Left)
        footerY = footerY + 15
        TC.AddText(200, footerY, "Suite 200", 12, "T2", Align.Left)
        footerY = footerY + 15
        TC.AddText(200, footerY, "Springfield, ST 00000", 12, "T2", Align.Left)


        ' Three left-aligned columns: number, item text and amount.
        Dim ColParamsChild(2) As Align
        ColParamsChild(0) = Align.Left
        ColParamsChild(1) = Align.Left
        ColParamsChild(2) = Align.Left

        Dim BackGroundc As New ColorSpec(255, 255, 255)
        Dim HeaderTextCc As New ColorSpec(255, 255, 255)


        Dim PCc As New TableParams(3, 20, 350, 100)

        ' The table's position comes from where the header ended: Y at 300 gives yPos 470, so each
        ' extra header row shifts the table by the same amount.
        PCc.yPos = 770 - Y
        PCc.xPos = 0
        PCc.rowHeight = 17
        TC.SetParams(PCc, BackGroundc, Align.Center, 3)
        ' A header row, then a row of dashes as the separator.
        TC.AddRow(False, 13, "T1", ColParamsChild, "#", "Item", "Amount")
        TC.AddRow(False, 12, "T1", ColParamsChild, "----------------------------------", "----------------------------------------------------------------------------------------", "---------------------")
        Dim catIndex As Integer = 0
        Dim ListText As String

        Dim item As Order.OrderItems.CaseItem
        ' Each item gets a numbered row with its name and "$ " plus its amount, then a description
        ' row only when there is a description and no sub-item text.
        For Each item In crCase.Items
            TC.AddRow(False, 12, "T1", ColParamsChild, (catIndex + 1).ToString, item.Name, "$ " & item.Amount)
            If item.Description <> "" AndAlso item.SubItemDesc = "" Then
                TC.AddRow(False, 12, "T1", ColParamsChild, "", item.Description, "")
            End If

            ListText = ""

            ListText += item.SubItemDesc
            ' IIf returns Object, hence ToString before concatenating. Example: SubItemDesc "A4"
            ' and ExtraDesc "double" give "A4 double"; when ExtraDesc is blank no space is added.
            ListText += IIf(item.ExtraDesc.Trim <> "", " ", "").ToString & item.ExtraDesc

            If ListText.Trim <> "" Then
                ' This row is skipped when both texts are blank, and it passes only two column
                ' values.
                TC.AddRow(False, 12, "T1", ColParamsChild, "", ListText)
            End If
            catIndex = catIndex + 1

            ' The listing stops after the 18th item, before that item's spacer row; later items
            ' get no rows.
            If catIndex = 18 Then Exit For
            ' A height-2 row serves as the gap between items.
            TC.AddRow(False, 2, "T1", ColParamsChild, " ", " ", "  ")

        Next

        ' The total is crCase.Items.SubTotal over the whole item collection, not a sum of the rows
        ' drawn.
        TC.AddRow(False, 12, "T2", ColParamsChild, "", "Invoice Total Due", "$ " & crCase.Items.SubTotal)
        TC.AddRow(False, 12, "T2", ColParamsChild, "", "", "------------")




        ' The table is closed with the white colour first, then the text; both results go to
        ' Content through SetStream.
        Content.SetStream(TC.EndTable(HeaderTextCc))

        Content.SetStream(TC.EndText())
    End Sub
End Class
End Namespace
