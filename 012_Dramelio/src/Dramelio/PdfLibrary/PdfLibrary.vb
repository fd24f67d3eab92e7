Imports System.Text
Imports Dramelio.PdfLibrary.Formating

Namespace Dramelio.PdfLibrary
    ''' <summary>
    ''' A PDF file written object by object: each Get... call returns the bytes of one object and
    ''' notes the file offset it is written at, for the cross-reference table. A new Utility starts a
    ''' new file, so the objects of one file are created after it.
    ''' </summary>
    Public Class Utility
        ''' <summary>
        ''' Writes a PDF file piece by piece. Each dictionary class takes the next object number
        ''' from Utility's shared counter when it is constructed, so a new Utility must come first
        ''' to reset the numbering. Each Get... call returns one object's bytes and records the file
        ''' position passed in. The caller must therefore add up the returned sizes to know where
        ''' the next piece goes. CreateXrefTable lists the recorded offsets and remembers where it
        ''' starts, and GetTrailer uses that position, so it must come last. TextAndTables produces
        ''' the page operator text that goes into a ContentDict.
        ''' </summary>
        Friend Shared LastObject As Integer
        ''' <summary>
        ''' Maps each object number to the byte offset where its "obj" line begins.
        ''' </summary>
        Friend Shared Offsets As New Dictionary(Of Integer, Long)
        Private Shared XrefOffset As Long

        Public Sub New()
            ' Objects constructed before this keep their old numbers, so they cannot be reused in
            ' the new file.
            LastObject = 0 : Offsets.Clear()
        End Sub

        Friend Shared Function NewObject() As Integer
            ' Numbering starts at 1, because object 0 is the free entry at the head of the
            ' cross-reference table.
            LastObject += 1
            Return LastObject
        End Function

        ''' <summary>The object's bytes, its offset noted; size receives the byte count.</summary>
        Friend Shared Function WriteObject(objectNum As Integer, body As String, filePos As Long, ByRef size As Integer) As Byte()
            ' filePos must be the exact byte offset where the caller writes these bytes; writing
            ' an object again replaces its offset.
            Offsets(objectNum) = filePos
            Return ToBytes(objectNum & " 0 obj" & vbLf & body & vbLf & "endobj" & vbLf, size)
        End Function

        Friend Shared Function ToBytes(text As String, ByRef size As Integer) As Byte()
            Dim b = Encoding.GetEncoding(28591).GetBytes(text)
            ' The size is the byte count rather than the string length, and it is what keeps later
            ' offsets right.
            size = b.Length
            Return b
        End Function

        Friend Shared Function Escape(text As String) As String
            ' A null becomes empty. Backslashes are escaped first so the ones added for
            ' parentheses are not doubled: a(b) becomes a\(b\).
            Return If(text, "").Replace("\", "\\").Replace("(", "\(").Replace(")", "\)")
        End Function

        Public Function GetHeader(version As String, ByRef size As Integer) As Byte()
            Return ToBytes("%PDF-" & version & vbLf & "%" & ChrW(226) & ChrW(227) & ChrW(207) & ChrW(211) & vbLf, size)
        End Function

        Public Function CreateXrefTable(fileOffset As Long, ByRef size As Integer) As Byte()
            ' Remembered for the trailer's startxref, so this must be called before GetTrailer.
            XrefOffset = fileOffset
            ' The count includes the free object 0: three objects give "0 4".
            Dim sb As New StringBuilder("xref" & vbLf & "0 " & (LastObject + 1) & vbLf & "0000000000 65535 f " & vbLf)
            For i = 1 To LastObject
                ' Each entry is a 10-digit offset, a 5-digit generation and a flag: offset 15
                ' gives "0000000015 00000 n ". Numbers taken but never written are listed as free.
                sb.Append(If(Offsets.ContainsKey(i), Offsets(i).ToString("0000000000") & " 00000 n ", "0000000000 65535 f ") & vbLf)
            Next
            Return ToBytes(sb.ToString(), size)
        End Function

        Public Function GetTrailer(rootNum As Integer, infoNum As Integer, ByRef size As Integer) As Byte()
            Return ToBytes("trailer" & vbLf & "<< /Size " & (LastObject + 1) & " /Root " & rootNum & " 0 R /Info " & infoNum & " 0 R >>" & vbLf &
                           "startxref" & vbLf & XrefOffset & vbLf & "%%EOF" & vbLf, size)
        End Function
    End Class

    Public Class CatalogDict
        ''' <summary>
        ''' The number is taken at construction, so a CatalogDict must be created after the Utility
        ''' that starts its file.
        ''' </summary>
        Public objectNum As Integer = Utility.NewObject()

        Public Function GetCatalogDict(pageTreeNum As Integer, filePos As Long, ByRef size As Integer) As Byte()
            Return Utility.WriteObject(objectNum, "<< /Type /Catalog /Pages " & pageTreeNum & " 0 R >>", filePos, size)
        End Function
    End Class

    Public Class InfoDict
        Public objectNum As Integer = Utility.NewObject()
        Private Info As String = ""

        Public Sub SetInfo(title As String, author As String, company As String)
            ' The company name goes into /Creator, and the creation date is local time without a
            ' time zone.
            Info = "/Title (" & Utility.Escape(title) & ") /Author (" & Utility.Escape(author) & ") /Creator (" & Utility.Escape(company) &
                   ") /CreationDate (D:" & Now.ToString("yyyyMMddHHmmss") & ")"
        End Sub

        Public Function GetInfoDict(filePos As Long, ByRef size As Integer) As Byte()
            Return Utility.WriteObject(objectNum, "<< " & Info & " >>", filePos, size)
        End Function
    End Class

    Public Enum Align
        Left
        Center
        Right
    End Enum

    ''' <summary>A page's size in points and its margins.</summary>
    Public Class PageSize
        Public Width, Height, LeftMargin, TopMargin, RightMargin, BottomMargin As Integer

        Public Sub New(width As Integer, height As Integer)
            Me.Width = width : Me.Height = height
        End Sub

        Public Sub SetMargins(left As Integer, top As Integer, right As Integer, bottom As Integer)
            LeftMargin = left : TopMargin = top : RightMargin = right : BottomMargin = bottom
        End Sub
    End Class

    Public Class ColorSpec
        Public Red, Green, Blue As Integer

        Public Sub New(red As Integer, green As Integer, blue As Integer)
            Me.Red = red : Me.Green = green : Me.Blue = blue
        End Sub

        Friend Function Operands() As String
            ' The 0–255 channels become 0–1 with up to three decimals and a dot as separator: 255,
            ' 128, 0 gives "1 0.502 0".
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "{0:0.###} {1:0.###} {2:0.###}", Red / 255, Green / 255, Blue / 255)
        End Function
    End Class

    ''' <summary>A table: its columns' widths, its position from the page's bottom left, and its row height (for 12-point rows).</summary>
    Public Class TableParams
        Public numColumns As Integer
        Public columnWidth As Integer()
        Public xPos, yPos As Integer
        ''' <summary>
        ''' This height is for 12-point text; AddRow scales it to the font size.
        ''' </summary>
        Public rowHeight As Integer = 15

        Public Sub New(numColumns As Integer, ParamArray columnWidth As Integer())
            Me.numColumns = numColumns : Me.columnWidth = columnWidth
        End Sub
    End Class

    ''' <summary>
    ''' Builds the content of a page: text placed by AddText (y counted down from the page's top),
    ''' and one table of rows. EndTable and EndText return the page-content operators for each.
    ''' </summary>
    Public Class TextAndTables
        Private ReadOnly Size As PageSize
        Private ReadOnly Text As New StringBuilder
        Private ReadOnly Table As New StringBuilder
        Private Params As TableParams
        Private BackColor As ColorSpec
        Private HeaderAlign As Align
        Private Padding As Integer
        Private RowY As Double

        Public Sub New(size As PageSize)
            Me.Size = size
        End Sub

        ''' <summary>Standard-font text is taken as half a point wide per point of font size.</summary>
        Private Shared Function Placed(x As Double, text As String, fontSize As Integer, alignment As Align) As Double
            ' The width is only estimated: 10 characters at 12 points count as 60 points wide, so
            ' centring moves the start 30 points left.
            Dim w = text.Length * fontSize * 0.5
            Return If(alignment = Align.Center, x - w / 2, If(alignment = Align.Right, x - w, x))
        End Function

        Private Shared Function Op(x As Double, y As Double, text As String, fontSize As Integer, fontName As String) As String
            ' Each string gets its own text block with an absolute position, so no state carries
            ' from one to the next.
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "BT /{0} {1} Tf {2:0.##} {3:0.##} Td ({4}) Tj ET", fontName, fontSize, x, y, Utility.Escape(text)) & vbLf
        End Function

        Public Sub AddText(x As Integer, y As Integer, text As String, fontSize As Integer, fontName As String, alignment As Align)
            ' PDF counts y up from the bottom, so y is flipped: on an 842-point page, y 100 lands
            ' at 742.
            Me.Text.Append(Op(Placed(x, If(text, ""), fontSize, alignment), Size.Height - y, If(text, ""), fontSize, fontName))
        End Sub

        Public Sub SetParams(table As TableParams, backColor As ColorSpec, headerAlign As Align, cellPadding As Integer)
            Params = table : Me.BackColor = backColor : HeaderAlign = headerAlign : Padding = cellPadding
            ' The first row is drawn below yPos, which is the table's top edge; starting again
            ' clears the rows of the previous table.
            RowY = table.yPos
            Me.Table.Clear()
        End Sub

        ''' <summary>One row below the last; a header row takes the header alignment, the others the columns' own.</summary>
        Public Sub AddRow(header As Boolean, fontSize As Integer, fontName As String, columnAlign As Align(), ParamArray cells As String())
            ' For a 10-point font: 15 × 10 / 12 = 12.5 points.
            Dim h = Params.rowHeight * fontSize / 12
            RowY -= h
            Dim total = Params.columnWidth.Sum()
            ' Fills the full row width with the background colour, then switches the fill back to
            ' black for the text.
            Table.Append(String.Format(Globalization.CultureInfo.InvariantCulture, "{0} rg {1} {2:0.##} {3} {4:0.##} re f 0 0 0 rg", BackColor.Operands(), Params.xPos, RowY, total, h) & vbLf)
            Dim x = Params.xPos
            ' Cells beyond numColumns are dropped, and missing ones leave their columns blank. A
            ' non-header row needs an alignment for each cell drawn.
            For c = 0 To Math.Min(cells.Length, Params.numColumns) - 1
                Dim w = Params.columnWidth(c), a = If(header, HeaderAlign, columnAlign(c))
                ' With x 50, width 100 and padding 2, a right-aligned cell anchors at 148, so four
                ' characters at 10 points (20 wide) start at 128.
                Dim anchor = If(a = Align.Center, x + w / 2, If(a = Align.Right, x + w - Padding, x + Padding))
                ' The baseline sits Padding points above the row's bottom edge.
                Table.Append(Op(Placed(anchor, cells(c), fontSize, a), RowY + Padding, cells(c), fontSize, fontName))
                x += w
            Next
        End Sub

        Public Function EndTable(lineColor As ColorSpec) As String
            ' The stroke colour goes ahead of the rows.
            Return lineColor.Operands() & " RG" & vbLf & Table.ToString()
        End Function

        Public Function EndText() As String
            Return Text.ToString()
        End Function
    End Class
End Namespace

Namespace Dramelio.PdfLibrary.Formating
    Public Class FontDict
        Public objectNum As Integer = Utility.NewObject()
        Public fontName As String
        Private BaseFont As String

        Public Sub CreateFontDict(fontName As String, baseFont As String)
            Me.fontName = fontName : Me.BaseFont = baseFont
        End Sub

        Public Function GetFontDict(filePos As Long, ByRef size As Integer) As Byte()
            ' The /Name is the resource name that text operators select with Tf, so it must match
            ' the fontName given to AddText and AddRow.
            Return Utility.WriteObject(objectNum, "<< /Type /Font /Subtype /Type1 /Name /" & fontName & " /BaseFont /" & BaseFont & " /Encoding /WinAnsiEncoding >>", filePos, size)
        End Function
    End Class
End Namespace

Namespace Dramelio.PdfLibrary.Page
    Public Class PageTreeDict
        Public objectNum As Integer = Utility.NewObject()
        Private ReadOnly Kids As New List(Of Integer)

        Public Sub AddPage(pageNum As Integer)
            Kids.Add(pageNum)
        End Sub

        Public Function GetPageTree(filePos As Long, ByRef size As Integer) As Byte()
            ' /Count is the number of pages added, each listed as a reference in /Kids.
            Return Utility.WriteObject(objectNum, "<< /Type /Pages /Kids [" & String.Join(" ", Kids.Select(Function(k) k & " 0 R")) & "] /Count " & Kids.Count & " >>", filePos, size)
        End Function
    End Class

    Public Class PageDict
        Public objectNum As Integer = Utility.NewObject()
        Private Parent As Integer
        Private Size As PageSize
        Private ReadOnly Fonts As New List(Of FontDict)
        Private Content As Integer

        Public Sub CreatePage(parentNum As Integer, size As PageSize)
            Parent = parentNum : Me.Size = size
        End Sub

        Public Sub AddResource(font As FontDict, contentNum As Integer)
            ' Each call adds a font, but the content number is replaced, so the page refers to the
            ' last one given.
            Fonts.Add(font) : Content = contentNum
        End Sub

        Public Function GetPageDict(filePos As Long, ByRef size As Integer) As Byte()
            ' The MediaBox uses the page size in points from the bottom-left corner; the margins
            ' are not written.
            Return Utility.WriteObject(objectNum, "<< /Type /Page /Parent " & Parent & " 0 R /MediaBox [0 0 " & Me.Size.Width & " " & Me.Size.Height & "] /Resources << /Font << " &
                                       String.Join(" ", Fonts.Select(Function(f) "/" & f.fontName & " " & f.objectNum & " 0 R")) & " >> >> /Contents " & Content & " 0 R >>", filePos, size)
        End Function
    End Class

    ''' <summary>A page's content stream; each SetStream adds to it.</summary>
    Public Class ContentDict
        Public objectNum As Integer = Utility.NewObject()
        Private ReadOnly Stream As New StringBuilder

        Public Sub SetStream(content As String)
            Stream.Append(content)
        End Sub

        Public Function GetContentDict(filePos As Long, ByRef size As Integer) As Byte()
            ' The text goes between "stream" and "endstream" as given, so it must end with a line
            ' break, which the text and table operators supply. /Length is the character count of
            ' that text.
            Return Utility.WriteObject(objectNum, "<< /Length " & Stream.Length & " >>" & vbLf & "stream" & vbLf & Stream.ToString() & "endstream", filePos, size)
        End Function
    End Class
End Namespace
