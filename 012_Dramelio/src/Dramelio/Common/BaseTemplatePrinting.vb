' Builds printable output from a collection of templates: Export joins each template's text into
' one string, then either renders it into an A4 PDF through iTextSharp's HTML parser or writes it
' to FilePath as is. Print exports as HTML first and prints that file only when Export returned
' text. A separate template class offers DebugTest, which loads ten job cases and prints them to a
' fixed PDF path.
Imports Dramelio.Order

Namespace Dramelio.Common

    Public Class BaseTemplatePrinting
        Inherits Dramelio.Templates.BaseTemplate
        ''' <summary>
        ''' Loads the first ten job cases (offset 0, highest ID first) with an empty filter and
        ''' exports them as HTML templates to PDF.
        ''' </summary>
        Public Sub DebugTest()


            Dim jc As New Dramelio.Commerce.JobCasesQB

            jc.AddRange(Dramelio.Order.JobCaseDataSource.Search(New Dramelio.Order.JobCaseFilter, 10, 0, "Cases.ID Desc"))

            jc.PrintDebugTest("D:\Projects\WebSite\JobCases\invs\SearchCases.pdf", Templates.TemplateType.Html, False, Templates.TemplateExportType.PDF)

        End Sub
    End Class

    Public Class BaseTemplatePrintings
        Inherits Templates.BaseTemplates

        Public Sub Print(ByVal FilePath As String, ByVal PrinterPath As String)

            ' Export returns Nothing when all templates render to blank text, so nothing is
            ' printed in that case.
            If Export(FilePath, Templates.TemplateExportType.Html) Is Nothing Then
                Return
            End If

            Dim printer As New Dramelio.Templates.HTMLPrinter

            Templates.HTMLPrinter.PrintFileAsHTML(FilePath)

        End Sub

        Public Function Export(ByVal FilePath As String, Optional ByVal Type As Dramelio.Templates.TemplateExportType = Templates.TemplateExportType.PDF) As String
            Dim Result As String = ""

            Dim i As Integer = 0

            ' The ToString flags depend on position: a lone template uses the plain overload, the
            ' first gets (True, False), middle ones (True, True) and the last (False, True). With
            ' Count = 3 only index 1 is a middle item; with Count = 2 there is none.
            For Each Template As Dramelio.Templates.BaseTemplate In Me

                If Count = 1 Then
                    Result &= Template.ToString()
                ElseIf i = 0 AndAlso Count > 1 Then
                    Result &= Template.ToString(True, False, Me.SplitWithNewPage)
                ElseIf i > 0 AndAlso i < Count - 1 Then
                    Result &= Template.ToString(True, True, Me.SplitWithNewPage)

                ElseIf i = Count - 1 Then
                    Result &= Template.ToString(False, True, Me.SplitWithNewPage)

                End If
                i += 1
            Next

            ' Trimming first makes whitespace-only output count as empty, so Nothing is returned
            ' before any file is created.
            Result = Result.Trim()

            If Result = "" Then
                Return Nothing
            End If

            If Type = Templates.TemplateExportType.PDF Then


                Dim doc As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4, 50, 50, 50, 50)
                Dim writer As iTextSharp.text.pdf.PdfWriter = iTextSharp.text.pdf.PdfWriter.GetInstance(doc, New System.IO.FileStream(FilePath, System.IO.FileMode.Create))
                doc.Open()

                Dim sr As System.Xml.XmlTextReader = Nothing

                Try

                    sr = New System.Xml.XmlTextReader(New System.IO.StringReader(Result))
                    ' With no resolver, external references in the markup are not fetched while
                    ' parsing.
                    sr.XmlResolver = Nothing

                    ' The joined text is read as XML, so it must be well-formed for the parse to
                    ' succeed.
                    iTextSharp.text.html.HtmlParser.Parse(doc, sr)


                    If doc.IsOpen Then
                        doc.Add(New iTextSharp.text.Paragraph("Some errors occured while rendering the invoice(s)"))
                    End If
                Catch ex As Exception

                    Try
                        If doc.IsOpen Then doc.Close()
                    Catch inner As Exception

                    End Try

                    Throw

                Finally
                    ' Each close swallows its own error so the next one still runs and an original
                    ' exception is not replaced.
                    Try
                        writer.Close()
                    Catch inner As Exception

                    End Try

                    Try
                        sr.Close()
                    Catch inner As Exception

                    End Try


                End Try

                If doc.IsOpen Then doc.Close()

            ElseIf Type = Templates.TemplateExportType.Html Then
                ' Passing False for append replaces any existing file.
                Dim sw As New System.IO.StreamWriter(FilePath, False)
                sw.Write(Result)
                sw.Close()
            End If

            Return Result

        End Function
    End Class
End Namespace
