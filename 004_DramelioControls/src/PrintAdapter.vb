' Prints the rows of a WeltevelListView through a PrintDocument, splitting the columns over one or
' more pages across and the rows over pages down. BeginPrint resets the row and page counters,
' rebuilds the group-row index and sets the column range. On the first page, PrintPage works out
' the header, footer and content rectangles, the row height and a PAColumnBounds entry for each
' column, giving each column a left edge, a width and a page-across number. Every page then draws
' the background, logo, header, column headings, rows and footer from those shared fields.
' DrawCellString relies on the StringFormat that BeginPrint creates, so printing must start
' through the document's own events.
Imports System
Imports System.Data
Imports System.Diagnostics
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms.Control

<CLSCompliant(True)> Partial Public Class PrintAdapter
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' Outside design mode the paint arguments are disposed as soon as this handler runs; in the
    ''' designer they are left alone.
    ''' </summary>
    Private Sub PrintAdapter_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If Not Me.DesignMode Then
            e.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Any resize puts the control back to 20 by 20, so its size stays fixed while this handler
    ''' runs.
    ''' </summary>
    Private Sub PrintAdapter_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Width = 20
        Me.Height = 20
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the BeginPrint and PrintPage handlers below attach to it;
    ''' PrintDocument and Margin expose the same object.
    ''' </summary>
    Private WithEvents _GridPrintDocument As PrintDocument
    Private _DataGrid As WeltevelListView
    ''' <summary>
    ''' One-based number of the first grid row to print on the current page; row n is read from
    ''' Items(n - 1).
    ''' </summary>
    Private _CurrentPrintGridLine As Integer
    ''' <summary>
    ''' One-based count of pages down; each page down holds a new block of rows.
    ''' </summary>
    Private _CurrentPageDown As Integer
    ''' <summary>
    ''' One-based position across; only columns whose bound has this page number are drawn.
    ''' </summary>
    Private _CurrentPageAcross As Integer
    Private _PrintFont As Font
    Private _HeaderFont As Font
    Private _FooterFont As Font
    ''' <summary>
    ''' The header, footer and content rectangles are set once per print, on the first page, and
    ''' reused for every later page.
    ''' </summary>
    Private _HeaderRectangle As Rectangle
    Private _FooterRectangle As Rectangle
    Private _PageContentRectangle As Rectangle
    ''' <summary>
    ''' Height of one text line in the print font plus 3.3; each grid row takes this plus twice the
    ''' cell gutter.
    ''' </summary>
    Private _Rowheight As Double
    Private _PagesAcross As Integer
    ''' <summary>
    ''' Holds one bound per grid column in column order, so PrintingGridLine and
    ''' PrintingGridHeaderLine index it by column number.
    ''' </summary>
    Private _ColumnBounds As PAColumnBounds
    ''' <summary>
    ''' Shared by every DrawCellString call, which overwrites its Alignment and FormatFlags before
    ''' drawing each string.
    ''' </summary>
    Private _Textlayout As StringFormat
    ''' <summary>
    ''' Percent of the margin height that the footer band takes.
    ''' </summary>
    Private _FooterHeightPercent As Integer
    Private _HeaderHeightPercent As Integer
    ''' <summary>
    ''' Scaled by 0.002 of the margin height, so a value of 10 leaves a gap of 2 percent above and
    ''' below the content.
    ''' </summary>
    Private _InterSectionSpacingPercent As Integer
    ''' <summary>
    ''' Padding on each side of a cell's text; it also adds twice its value to every row's height.
    ''' </summary>
    Private _CellGutter As Integer
    ''' <summary>
    ''' Background for rows whose one-based number is odd; even rows use _EvenRowBrush.
    ''' </summary>
    Private _OddRowBrush As Brush
    Private _EvenRowBrush As Brush
    Private _HeaderText As String
    ''' <summary>
    ''' Appended to the footer text when that text is exactly "Printed By ".
    ''' </summary>
    Private _LoggedInUsername As String
    Private _GridRowCount As Integer
    Private _GridColumnCount As Integer

    ''' <summary>
    ''' DrawCellString maps these to Near, Far and Center string alignment.
    ''' </summary>
    Public Enum CellTextHorizontalAlignment
        LeftAlign = 1
        CentreAlign = 2
        RightAlign = 3
    End Enum

    Public Enum CellTextVerticalAlignment
        TopAlign = 1
        MiddleAlign = 2
        BottomAlign = 3
    End Enum

    Public Property PagesAcross() As Integer
        Get
            Return _PagesAcross
        End Get
        Set(ByVal Value As Integer)
            ' The value is also reset during printing to the pages across that the columns need.
            If Value < 1 Then
                Throw New ArgumentOutOfRangeException("PagesAcross", "Must be one or more pages across")
            End If
            _PagesAcross = Value
        End Set
    End Property

    Public Property FooterHeightPercent() As Integer
        Get
            Return _FooterHeightPercent
        End Get
        Set(ByVal Value As Integer)
            ' Only 0 through 29 are accepted; 30 itself is rejected.
            If (Value < 0) OrElse (Value >= 30) Then
                Throw New ArgumentException("FooterHeightPercent must be between 0 and 30")
            End If
            _FooterHeightPercent = Value
        End Set
    End Property

    Public Property HeaderHeightPercent() As Integer
        Get
            Return _HeaderHeightPercent
        End Get
        Set(ByVal Value As Integer)
            ' Only 0 through 29 are accepted, as for the footer.
            If (Value < 0) OrElse (Value >= 30) Then
                Throw New ArgumentException("HeaderHeightPercent must be between 0 and 30")
            End If
            _HeaderHeightPercent = Value
        End Set
    End Property

    Public Property InterSectionSpacingPercent() As Integer
        Get
            Return _InterSectionSpacingPercent
        End Get
        Set(ByVal Value As Integer)
            ' Only 0 through 19 are accepted.
            If (Value < 0) OrElse (Value >= 20) Then
                Throw New ArgumentException("InterSectionSpacingPercent must be between 0 and 20")
            End If
            _InterSectionSpacingPercent = Value
        End Set
    End Property

    Public Property CellGutter() As Integer
        Get
            Return _CellGutter
        End Get
        Set(ByVal Value As Integer)
            ' Only 0 through 9 are accepted.
            If (Value < 0) OrElse (Value >= 10) Then
                Throw New ArgumentException("CellGutter must be between 0 and 10")
            End If
            _CellGutter = Value
        End Set
    End Property

    Public Property HeaderFont() As Font
        Get
            Return _HeaderFont
        End Get
        Set(ByVal Value As Font)
            _HeaderFont = Value
        End Set
    End Property

    Public Property PrintFont() As Font
        Get
            Return _PrintFont
        End Get
        Set(ByVal Value As Font)
            _PrintFont = Value
        End Set
    End Property

    Public Property FooterFont() As Font
        Get
            Return _FooterFont
        End Get
        Set(ByVal Value As Font)
            _FooterFont = Value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return _HeaderText
        End Get
        Set(ByVal Value As String)
            _HeaderText = Value
        End Set
    End Property

    Private mHeaderColor As System.Drawing.Color
    Public Property HeaderColor() As System.Drawing.Color
        Get
            Return mHeaderColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mHeaderColor = value
        End Set
    End Property

    ''' <summary>
    ''' Each read builds a new Pen from HeaderColor, so the caller owns it and must dispose it, as
    ''' PrintingHeader does with Using.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property HeaderPen() As Pen
        Get
            Return New Pen(mHeaderColor)
        End Get
    End Property

    Private mGridColor As System.Drawing.Color
    Public Property GridColor() As System.Drawing.Color
        Get
            Return mGridColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mGridColor = value
        End Set
    End Property

    ''' <summary>
    ''' A new Pen on each read; DrawCellString disposes the one it takes for every cell outline.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property GridPen() As Pen
        Get
            Return New Pen(mGridColor)
        End Get
    End Property

    Private mHeaderBackColor As System.Drawing.Color
    Public Property HeaderBackColor() As System.Drawing.Color
        Get
            Return mHeaderBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mHeaderBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' A new SolidBrush on each read, used as the header band fill.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property HeaderBrush() As Brush
        Get
            Return New SolidBrush(mHeaderBackColor)
        End Get
    End Property

    Private mFooterColor As System.Drawing.Color
    Public Property FooterColor() As System.Drawing.Color
        Get
            Return mFooterColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mFooterColor = value
        End Set
    End Property

    ''' <summary>
    ''' A new Pen on each read, used for the footer band outline.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property FooterPen() As Pen
        Get
            Return New Pen(mFooterColor)
        End Get
    End Property

    Private mFooterBackColor As System.Drawing.Color
    Public Property FooterBackColor() As System.Drawing.Color
        Get
            Return mFooterBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mFooterBackColor = value
        End Set
    End Property

    ''' <summary>
    ''' A new SolidBrush on each read, used for the footer band fill.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property FooterBrush() As Brush
        Get
            Return New SolidBrush(mFooterBackColor)
        End Get
    End Property

    Private mColumnHeaderColor As System.Drawing.Color
    Public Property ColumnHeaderColor() As System.Drawing.Color
        Get
            Return mColumnHeaderColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mColumnHeaderColor = value
        End Set
    End Property

    ''' <summary>
    ''' A new SolidBrush on each read, used as the column heading cell fill.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property ColumnHeaderBrush() As Brush
        Get
            Return New SolidBrush(mColumnHeaderColor)
        End Get
    End Property

    ''' <summary>
    ''' Kept as given and passed directly as the cell fill for odd rows.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property OddRowBrush() As Brush
        Get
            Return _OddRowBrush
        End Get
        Set(ByVal Value As Brush)
            _OddRowBrush = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property EvenRowBrush() As Brush
        Get
            Return _EvenRowBrush
        End Get
        Set(ByVal Value As Brush)
            _EvenRowBrush = Value
        End Set
    End Property

    ''' <summary>
    ''' The document whose BeginPrint and PrintPage events produce every printed page.
    ''' </summary>
    Public ReadOnly Property PrintDocument() As PrintDocument
        Get
            Return _GridPrintDocument
        End Get
    End Property

    Public Property DataGrid() As WeltevelListView
        Get
            Return _DataGrid
        End Get
        Set(ByVal Value As WeltevelListView)
            _DataGrid = Value
        End Set
    End Property

    ''' <summary>
    ''' FullUsername must not be Nothing, because IndexOf is called on it directly; a name with no
    ''' backslash comes back unchanged.
    ''' </summary>
    Public Shared Function StripDomainFromFullUsername(ByVal FullUsername As String) As String
        If FullUsername.IndexOf("\") = -1 Then
            Return FullUsername
        End If
        Dim UsernameParts() As String
        UsernameParts = FullUsername.Split(New [Char](0) {"\"c})
        Return UsernameParts(UsernameParts.Length - 1)
    End Function

    ''' <summary>
    ''' A failure while printing is caught here and shown as a critical message box, so it never
    ''' reaches the caller.
    ''' </summary>
    Public Sub Print()
        Try
            _GridPrintDocument.Print()

        Catch ex As Exception
            MsgBox("Check the printer avaliablity", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Runs once before the first page, so each print starts at row 1 on page 1 across and 1 down.
    ''' </summary>
    Private Sub _GridPrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles _GridPrintDocument.BeginPrint

        _CurrentPrintGridLine = 1
        _CurrentPageDown = 1
        _CurrentPageAcross = 1
        BuildGroupIndex()
        ' The StringFormat is made only on the first print and kept; ellipsis trimming ends text
        ' that is too long for its cell with an ellipsis.
        If _Textlayout Is Nothing Then
            _Textlayout = New StringFormat
            _Textlayout.Trimming = StringTrimming.EllipsisCharacter
        End If
        ' With MColStart at 0 and MStep at 1, every column loop in this class visits every column
        ' index.
        MColEnd = _DataGrid.Columns.Count - 1
        MColStart = 0
        MStep = 1
    End Sub

    ''' <summary>
    ''' Called once per physical page; layout work happens only on the first page, and the counters
    ''' decide what the later pages show.
    ''' </summary>
    Private Sub _GridPrintDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles _GridPrintDocument.PrintPage
        Dim r As Integer
        Dim c As Integer
        Dim ColumnCount As Integer
        Dim RowCount As Integer
        Dim ColumnWidthTotal As Double
        Dim CurrentColumnBounds As PAColumnBound
        Dim SingleColumnWidth As Single
        Dim RightExtents As Double
        Dim TotalColumnWidths As Double
        Dim ColumnWidth As Double
        Dim Criteria1 As Integer
        Dim i As Integer
        Dim j As Integer

        'print the "headery" stuff as in header, footer, column header buttons
        'this is done once before the start of each page
        'the header, footer rectangles are set as properties
        '1) header font (including attributes such as underline)
        '2) header height percent
        '3) header text centre alignment (for now)
        '4) header brush colours
        '5) footer height percent
        '6) footer text centre alignment on each page
        '7) footer brush colours
        '8) page contentrectangle set and fixed and rowheight set

        'print the first page once per document printing only
        If _CurrentPageDown = 1 And _CurrentPageAcross = 1 Then
            ' The header starts as the full margin area and is cut to its percent; for a margin
            ' height of 1000 and 10 percent it is 100 high.
            _HeaderRectangle = e.MarginBounds
            _HeaderRectangle.Height = CInt(e.MarginBounds.Height * (_HeaderHeightPercent * 0.01))

            _FooterRectangle = e.MarginBounds
            ' For a margin height of 1000 and 5 percent, the footer is 50 high and moved down by
            ' 950, so its bottom meets the bottom margin.
            _FooterRectangle.Height = CInt(e.MarginBounds.Height * (_FooterHeightPercent * 0.01))
            _FooterRectangle.Y += CInt(e.MarginBounds.Height * (1.0 - 0.01 * _FooterHeightPercent))

            _PageContentRectangle = e.MarginBounds
            ' The content starts below the header plus the section spacing. For a margin height of
            ' 1000, header 10 and spacing 10, that is 100 + 20 = 120 below the margin top.
            _PageContentRectangle.Y += CInt(_HeaderRectangle.Height + e.MarginBounds.Height * (_InterSectionSpacingPercent * 0.002))
            ' With margin height 1000, header 10, footer 5 and spacing 10, the content starts 120
            ' down, the footer starts 950 down, and the height is 950 - 120 - 20 = 810.
            _PageContentRectangle.Height = CInt(_FooterRectangle.Y - _PageContentRectangle.Y - e.MarginBounds.Height * (_InterSectionSpacingPercent * 0.002))
            _Rowheight = e.Graphics.MeasureString("a", _PrintFont).Height + 3.3

            ' With no items, the column bounds are not built and nothing is drawn; HasMorePages
            ' stays unset, so this blank page is the last one.
            If _DataGrid.Items.Count = 0 Then
                Exit Sub
            End If
            ColumnCount = _DataGrid.Columns.Count


            'calc how big columns should be ONLY ONCE per document printing
            'so sum all widths in proportion to widths and they must be
            'equal to the page content rectangle width
            'Then the start and x coords along the grid must also be calculated
            'so a collection of Column Width Objects or Structures must contain
            'start x and width members.


            For c = MColStart To MColEnd Step MStep
                SingleColumnWidth = _DataGrid.Columns.Item(c).Width
                If SingleColumnWidth > 0 Then
                    ColumnWidthTotal += SingleColumnWidth
                End If
            Next c

            ' Bounds from an earlier print are still held in the field, so they are cleared before
            ' being rebuilt.
            _ColumnBounds.Clear()

            For c = MColStart To MColEnd Step MStep
                CurrentColumnBounds = New PAColumnBound

                ' Column 0 starts at the left margin; each later column starts where the bounds
                ' built so far end on the right.
                If c = 0 Then
                    CurrentColumnBounds.Left = e.MarginBounds.Left
                Else
                    CurrentColumnBounds.Left = _ColumnBounds.RightExtents
                End If

                ' Only positive widths are copied; a column wider than the whole margin area is
                ' cut to that width so it fits on a single page across.
                SingleColumnWidth = _DataGrid.Columns.Item(c).Width
                If SingleColumnWidth > 0 Then
                    CurrentColumnBounds.Width = SingleColumnWidth
                    If CurrentColumnBounds.Width > e.MarginBounds.Width Then
                        CurrentColumnBounds.Width = e.MarginBounds.Width
                    End If
                End If

                ' A column that would run past the right margin is moved to the left margin after
                ' NextPage, so it starts the next page across.
                If _ColumnBounds.RightExtents + CurrentColumnBounds.Width > e.MarginBounds.Right Then
                    ' With a right margin at 800, columns reaching 700 and a new width of 150, 850
                    ' is past 800, so this column opens the next page across.
                    _ColumnBounds.NextPage()
                    CurrentColumnBounds.Left = e.MarginBounds.Left
                End If

                _ColumnBounds.Add(CurrentColumnBounds)
            Next c

            ' Spare width is shared evenly. The total counts every bound on every page across, so
            ' widening happens only when all columns together are narrower than the content area.
            If mFitToPage Then
                TotalColumnWidths = 0
                ColumnWidth = _PageContentRectangle.Width

                For Each CurrentColumnBounds In _ColumnBounds
                    TotalColumnWidths += CurrentColumnBounds.Width
                Next

                If TotalColumnWidths < ColumnWidth Then
                    ColumnWidth = ColumnWidth - TotalColumnWidths
                    ColumnWidth = ColumnWidth / (_ColumnBounds.Count)
                    ' For content 800 and five columns totalling 500, each column grows by 300 / 5
                    ' - 1 = 59, leaving the total 5 short of the edge.
                    ColumnWidth -= 1

                    For Each CurrentColumnBounds In _ColumnBounds
                        CurrentColumnBounds.Width += ColumnWidth
                    Next
                    ' ColumnWidth is reused here as a running left edge, so the widened columns
                    ' are laid side by side from the first column's left.
                    ColumnWidth = _ColumnBounds.Item(0).left

                    For Each CurrentColumnBounds In _ColumnBounds
                        CurrentColumnBounds.Left = ColumnWidth
                        ColumnWidth += CurrentColumnBounds.Width
                    Next
                End If
            End If

            ' PagesAcross is set here to the number of column pages that the bounds produced, so
            ' each of them gets printed.
            If _ColumnBounds.TotalPages <> PagesAcross Then
                PagesAcross = _ColumnBounds.TotalPages
            End If

        End If 'if print first page for first time then calc column bounds

        ' The order matters: later calls draw over earlier ones, so the background goes first and
        ' the footer last.
        PrintingBackGround(e)
        PrintingLogo(e)
        PrintingHeader(e)
        PrintingGridHeaderLine(e)

        ' The page's first row is kept so that the next page across can print the same rows with
        ' its own columns.
        r = _CurrentPrintGridLine
        ' RowsPerPage counts row slots, and slot 0 holds the column headings, so at most
        ' RowsPerPage - 1 rows print; for 38 slots starting at row 1 that is rows 1 to 37.
        For i = _CurrentPrintGridLine To Min(_CurrentPrintGridLine + RowsPerPage(_PrintFont, e.Graphics) - 2, _DataGrid.Items.Count)
            PrintingGridLine(e, i)
        Next i
        ' A For loop that runs to the end leaves i one past its last value, so the next page
        ' starts at row 38 in that example.
        _CurrentPrintGridLine = i

        'print footer stuff
        PrintingFooter(e)
        ' With PagesAcross 2, pages run as rows 1 to 37 with columns page 1, the same rows with
        ' columns page 2, then rows 38 onward back on columns page 1.
        If _CurrentPageAcross = PagesAcross Then
            _CurrentPageAcross = 1
            _CurrentPageDown = _CurrentPageDown + 1
        Else
            _CurrentPageAcross = _CurrentPageAcross + 1
            _CurrentPrintGridLine = r
        End If

        ' More pages follow while the start row is still within the item count; on a page across
        ' that is not the last, the restored start row keeps this true.
        If _CurrentPrintGridLine <= GridRowCount Then
            e.HasMorePages = True
        End If

    End Sub
#Region "Printing Procedure"
    ''' <summary>
    ''' Drawn at the right of the header band in the print font.
    ''' </summary>
    Private mHeaderTextRight As String
    <System.ComponentModel.Browsable(True)> _
    Public Property HeaderTextRight() As String
        Get
            Return mHeaderTextRight
        End Get
        Set(ByVal value As String)
            mHeaderTextRight = value
        End Set
    End Property

    ''' <summary>
    ''' Drawn at the left of the header band in the print font.
    ''' </summary>
    Private mHeaderTextLeft As String
    <System.ComponentModel.Browsable(True)> _
    Public Property HeaderTextLeft() As String
        Get
            Return mHeaderTextLeft
        End Get
        Set(ByVal value As String)
            mHeaderTextLeft = value
        End Set
    End Property

    ''' <summary>
    ''' The column range and step are set in BeginPrint and are read by every column loop.
    ''' </summary>
    Private MColStart As Integer
    Private MColEnd As Integer
    Private MStep As Integer
    ''' <summary>
    ''' Set by PrintingGridHeaderLine to the rounded height of the column heading row.
    ''' </summary>
    Private _ColumnHeaderHeight As Integer

    ''' <summary>
    ''' Draws the logo stretched over the content area, then lays a semi-transparent white fill over
    ''' the page so the image prints faded behind the grid.
    ''' </summary>
    Private Sub PrintingBackGround(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        If mPrintBackGround = False OrElse mpLogo Is Nothing Then
            Exit Sub
        End If

        Dim oldImage As Image
        Dim newImage As Image
        Dim myRectangle As Rectangle

        ' Without a logo nothing is drawn, as in PrintingLogo.
        oldImage = mpLogo.Clone
        newImage = mpLogo.Clone

        ' The copy is drawn 100 below the header's top, at the content width and height, and both
        ' copies are disposed afterwards.
        e.Graphics.DrawImage(newImage, _
                          _PageContentRectangle.X, _
                          _HeaderRectangle.Y + 100, _
                          _PageContentRectangle.Width, _
                          _PageContentRectangle.Height)
        oldImage.Dispose()
        newImage.Dispose()

        Dim myRectangle2 As New Rectangle(220, 30, 100, 50)
        Dim Pen1 As New Pen(Color.FromArgb(255, 0, 255, 0), 10)
        Dim pen2 As Pen = New Pen(Color.FromArgb(128, 255, 255, 255), 60)
        Dim pen3 As Pen = New Pen(Color.FromArgb(40, 0, 255, 0), 60)

        ' The fill area is the page bounds widened by 50, moved 20 left and made 50 taller, so it
        ' runs past the page edges.
        myRectangle2 = e.PageBounds
        myRectangle2.Width += 50
        myRectangle2.X -= 20
        myRectangle2.Height += 50

        Using ClearBrush As New SolidBrush(Color.FromArgb(0, 10, 0, 255))
            e.Graphics.FillRectangle(ClearBrush, myRectangle2)
        End Using
        ' Moving down 60 leaves the top 60 units unfaded; the white fill at alpha 199 fades
        ' everything below that.
        myRectangle2.Y += 60

        Using FadeBrush As New SolidBrush(Color.FromArgb(199, 255, 255, 255))
            e.Graphics.FillRectangle(FadeBrush, myRectangle2)
        End Using
        Pen1.Dispose()
        pen2.Dispose()
        pen3.Dispose()

    End Sub

    ''' <summary>
    ''' Places the logo just above the top margin, against the right margin. For a page 850 wide, a
    ''' right margin of 100, a top margin of 100 and a 150 by 60 logo, it goes at x 600, y 30.
    ''' </summary>
    Private Sub PrintingLogo(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        If (mpLogo Is Nothing) Then
            Exit Sub
        End If

        ' The document's default top margin is raised to at least the logo height, so the logo has
        ' room above the margin.
        If PrintDocument.DefaultPageSettings.Margins.Top < mSize.Height Then _
                PrintDocument.DefaultPageSettings.Margins.Top = mSize.Height

        With e.Graphics
            .DrawImage(mpLogo, _
                        e.PageBounds.Width - e.PageSettings.Margins.Right - mSize.Width, _
                        e.PageSettings.Margins.Top - mSize.Height - 10, _
                        mSize.Width, _
                        mSize.Height)
        End With


    End Sub

    ''' <summary>
    ''' Draws only when PrintHeader is set and the header band has height. The band is filled and
    ''' outlined, then left, centre and right texts are placed in it.
    ''' </summary>
    Private Sub PrintingHeader(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'print header text
        If mHeaderPrint = False Then
            Exit Sub
        End If


        If _HeaderRectangle.Height > 0 Then
            Using HeaderFill As Brush = HeaderBrush, HeaderLine As Pen = HeaderPen
                e.Graphics.FillRectangle(HeaderFill, _HeaderRectangle)
                e.Graphics.DrawRectangle(HeaderLine, _HeaderRectangle)

                ' False stops DrawCellString from filling or outlining again; the brush passed
                ' here is ignored and the text is drawn in black.
                DrawCellString(mHeaderTextLeft, CellTextHorizontalAlignment.LeftAlign, CellTextVerticalAlignment.MiddleAlign, _
                        _HeaderRectangle, False, e.Graphics, _PrintFont, HeaderFill)
                DrawCellString(_HeaderText, CellTextHorizontalAlignment.CentreAlign, CellTextVerticalAlignment.MiddleAlign, _
                        _HeaderRectangle, False, e.Graphics, _HeaderFont, HeaderFill)
                DrawCellString(mHeaderTextRight, CellTextHorizontalAlignment.RightAlign, CellTextVerticalAlignment.MiddleAlign, _
                                    _HeaderRectangle, False, e.Graphics, _PrintFont, HeaderFill)
            End Using

        End If

    End Sub

    ''' <summary>
    ''' Fills the footer band and writes the footer text on the left, today's long date in the
    ''' centre and the page number on the right.
    ''' </summary>
    Private Sub PrintingFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'print footer text which is typically page NN of NN
        'and Printed By XXXXX
        Dim CellIndex As Integer

        If mFooterPrint Then

            If _FooterRectangle.Height > 0 Then
                Using FooterFill As Brush = FooterBrush, FooterLine As Pen = FooterPen
                    e.Graphics.FillRectangle(FooterFill, _FooterRectangle)
                    e.Graphics.DrawRectangle(FooterLine, _FooterRectangle)
                End Using

                ' Appending the name changes the stored text, so on later pages it no longer
                ' matches and the name is added only once.
                If mFooterText = "Printed By " Then
                    mFooterText = mFooterText & _LoggedInUsername
                End If

                DrawCellString(mFooterText, CellTextHorizontalAlignment.LeftAlign, CellTextVerticalAlignment.MiddleAlign, _
                                _FooterRectangle, False, e.Graphics, _PrintFont, Brushes.White)
                DrawCellString(Date.Now.ToLongDateString, CellTextHorizontalAlignment.CentreAlign, CellTextVerticalAlignment.MiddleAlign, _
                                            _FooterRectangle, False, e.Graphics, _PrintFont, Brushes.White)
                ' The page number counts across before down; with PagesAcross 3, page 2 down and 2
                ' across is (2 - 1) * 3 + 2 = 5.
                DrawCellString("Page " & ((_CurrentPageDown - 1) * PagesAcross + _CurrentPageAcross).ToString, CellTextHorizontalAlignment.RightAlign, CellTextVerticalAlignment.MiddleAlign, _
                                            _FooterRectangle, False, e.Graphics, _PrintFont, Brushes.White)
            End If 'if the rectangle is greater than zero in height

        End If

        ' Counted on every page, whether or not a footer is drawn.
        _CurrentPage += 1

    End Sub

    ''' <summary>
    ''' Draws one grid row. RowNumber is one-based, so the item read is RowNumber - 1.
    ''' </summary>
    Private Sub PrintingGridLine(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowNumber As Integer)
        'print a row within the grid content
        Dim RowOnPage As Integer
        Dim LineBottom As Double
        Dim LineTop As Double
        Dim ColumnText() As String
        Dim i As Integer
        Dim BackBrush As Brush
        Dim CellRectangle As Rectangle
        Dim HorizontalTextAlignment As CellTextHorizontalAlignment

        ' The page's first row gets slot 1, since slot 0 belongs to the column headings.
        RowOnPage = RowNumber + 1 - _CurrentPrintGridLine

        ' With a content top of 220, gutter 2 and row height 16.3, slot 1 spans 240.3 to 260.6 and
        ' rounds to 240 to 260.
        LineTop = _PageContentRectangle.Top + RowOnPage * ((_CellGutter * 2) + _Rowheight)
        LineBottom = LineTop + _Rowheight + 2 * _CellGutter


        LineTop = RoundTo(LineTop, 2)
        LineBottom = RoundTo(LineBottom, 2)

        Try


            ' Sized to the full column count; items with fewer subitems get empty strings for the
            ' missing columns.
            ReDim ColumnText(_DataGrid.Columns.Count - 1)

            For i = MColStart To MColEnd Step MStep
                If i <= _DataGrid.Items(RowNumber - 1).SubItems.Count - 1 Then
                    ColumnText.SetValue(_DataGrid.Items(RowNumber - 1).SubItems(i).Text, i)
                Else
                    ColumnText.SetValue("", i)
                End If
            Next

            With ColumnText
                If (RowNumber Mod 2) <> 0 Then
                    BackBrush = _OddRowBrush
                Else
                    BackBrush = _EvenRowBrush
                End If

                For i = 0 To .Length - 1
                    ' Only columns assigned to the current page across are drawn; the rest print
                    ' on another page across.
                    If _ColumnBounds.Item(i).Page = _CurrentPageAcross Then
                        CellRectangle = New Rectangle(_ColumnBounds.Item(i).Left, _
                                                      LineTop, _
                                                      _ColumnBounds.Item(i).Width, _
                                                      LineBottom - LineTop)
                        If CellRectangle.Width > 0 Then
                            If _DataGrid.Columns.Item(i).TextAlign = HorizontalAlignment.Left Then
                                HorizontalTextAlignment = CellTextHorizontalAlignment.LeftAlign
                            End If

                            If _DataGrid.Columns.Item(i).TextAlign = HorizontalAlignment.Right Then
                                HorizontalTextAlignment = CellTextHorizontalAlignment.RightAlign
                            End If

                            If _DataGrid.Columns.Item(i).TextAlign = HorizontalAlignment.Center Then
                                HorizontalTextAlignment = CellTextHorizontalAlignment.CentreAlign
                            End If

                            ' A right-to-left grid forces right alignment, whatever the column's
                            ' own alignment is.
                            If _DataGrid.RightToLeftLayout Then
                                HorizontalTextAlignment = CellTextHorizontalAlignment.RightAlign
                            End If

                            ' With grouping on, group rows use the group font on a GroupBoxColor
                            ' fill; other rows get a transparent fill. Text is always black.
                            If Me.Grouping Then

                                If IsIndexGroup(RowNumber - 1) Then
                                    Using GroupBrush As New SolidBrush(mGroupColor)
                                        DrawCellString(.GetValue(i).ToString(), HorizontalTextAlignment, _
                                            CellTextVerticalAlignment.MiddleAlign, CellRectangle, True, e.Graphics, _
                                            mGroupFont, GroupBrush)
                                    End Using
                                Else
                                    DrawCellString(.GetValue(i).ToString(), HorizontalTextAlignment, _
                                           CellTextVerticalAlignment.MiddleAlign, CellRectangle, True, e.Graphics, _
                                           _PrintFont, Brushes.Transparent)
                                End If
                            Else
                                DrawCellString(.GetValue(i).ToString(), HorizontalTextAlignment, _
                                    CellTextVerticalAlignment.MiddleAlign, CellRectangle, True, e.Graphics, _
                                    _PrintFont, Brushes.Transparent)
                            End If
                        End If 'only print text on sheet if the cell is big enough

                    End If
                Next i

            End With 'strings
        Catch ex As Exception
            ' A failure is written to the trace with this type's name as the category, and the
            ' rest of the row is skipped; printing goes on.
            Trace.WriteLine(ex.ToString, Me.GetType.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Draws the column heading row in slot 0 at the content top, one rounded row high, for the
    ''' columns on the current page across. It is controlled by PrintHeader, the same flag as the
    ''' page header.
    ''' </summary>
    Private Sub PrintingGridHeaderLine(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'print column header bottom line and printer once the intersectionline size has been set

        Dim ColumnHeaderTop As Double
        Dim ColumnHeaderBottom As Double
        Dim Column As Integer
        Dim ColumnHeaderRect As Rectangle

        If mHeaderPrint = False Then
            Exit Sub
        End If

        ColumnHeaderTop = _PageContentRectangle.Top
        ColumnHeaderBottom = ColumnHeaderTop + _Rowheight + 2 * _CellGutter

        ColumnHeaderTop = RoundTo(ColumnHeaderTop, 2)
        ColumnHeaderBottom = RoundTo(ColumnHeaderBottom, 2)

        _ColumnHeaderHeight = ColumnHeaderBottom - ColumnHeaderTop


        Using ColumnFill As Brush = ColumnHeaderBrush
            For Column = MColStart To MColEnd Step MStep
                If _ColumnBounds.Item(Column).Page = _CurrentPageAcross Then
                    ColumnHeaderRect = New Rectangle( _
                        _ColumnBounds.Item(Column).Left, _
                        ColumnHeaderTop, _
                        _ColumnBounds.Item(Column).Width, _
                        ColumnHeaderBottom - ColumnHeaderTop)
                    If ColumnHeaderRect.Width > 0 Then
                        DrawCellString(GetColumnHeadingText(Column), CellTextHorizontalAlignment.CentreAlign, _
                        CellTextVerticalAlignment.BottomAlign, ColumnHeaderRect, True, e.Graphics, _
                        _PrintFont, ColumnFill)
                    End If
                End If
            Next Column
        End Using

    End Sub

#End Region

    Private mPrintBackGround As Boolean
    Public Property PrintBackGround() As Boolean
        Get
            Return mPrintBackGround
        End Get
        Set(ByVal value As Boolean)
            mPrintBackGround = value
        End Set
    End Property

    Private mFooterText As String
    <System.ComponentModel.Browsable(True)> _
    Public Property FooterText() As String
        Get
            Return mFooterText
        End Get
        Set(ByVal value As String)
            mFooterText = value
        End Set
    End Property

    Private _CurrentPage As Integer

    <System.ComponentModel.Browsable(False)> _
    ReadOnly Property PagesCount() As Object
        Get
            ' Floating division, so 75 items give 2.5, returned as an Object.
            Return _DataGrid.Items.Count / 30
        End Get
    End Property

    Private Function RowsPerPage(ByVal GridLineFont As Font, _
        ByVal e As Graphics) As Integer

        ' The result is rounded down to whole row steps. For a content height of 787 and a step of
        ' 20.3, 38.77 gives 38.
        Return System.Math.Floor(_PageContentRectangle.Height / ((_CellGutter * 2) + _Rowheight))

    End Function

    ''' <summary>
    ''' Fills and outlines the cell when DrawRectangle is set, sets the shared alignment, then draws
    ''' the text in black inside the gutter. LineLimit keeps only whole lines that fit.
    ''' </summary>
    Public Function DrawCellString( _
                        ByVal s As String, _
                        ByVal HorizontalAlignment As CellTextHorizontalAlignment, _
                        ByVal VerticalAlignment As CellTextVerticalAlignment, _
                        ByVal BoundingRect As Rectangle, _
                        ByVal DrawRectangle As Boolean, _
                        ByVal Target As Graphics, _
                        ByVal PrintFont As Font, _
                        ByVal FillColour As Brush)

        Dim BoundingRectanglef As RectangleF

        If DrawRectangle Then
            Target.FillRectangle(FillColour, BoundingRect)
            Using CellPen As Pen = GridPen
                Target.DrawRectangle(CellPen, BoundingRect)
            End Using
        End If

        If HorizontalAlignment = CellTextHorizontalAlignment.LeftAlign Then
            _Textlayout.Alignment = StringAlignment.Near
        Else
            If HorizontalAlignment = CellTextHorizontalAlignment.RightAlign Then
                _Textlayout.Alignment = StringAlignment.Far
            Else

                _Textlayout.Alignment = StringAlignment.Center
            End If
        End If

        _Textlayout.FormatFlags = StringFormatFlags.LineLimit

        ' For a cell at (100, 240) sized 80 by 20 with gutter 2, the text box is at (102, 244)
        ' sized 76 by 16, so the text sits 2 lower than the gutter alone.
        BoundingRectanglef = New RectangleF( _
                        BoundingRect.X + _CellGutter, _
                        BoundingRect.Y + 2 + _CellGutter, _
                        BoundingRect.Width - 2 * _CellGutter, _
                        BoundingRect.Height - 2 * _CellGutter)

        Target.DrawString(s, _
                    PrintFont, _
                    Brushes.Black, _
                    BoundingRectanglef, _
                    _Textlayout)

    End Function

    ''' <summary>
    ''' Rounds to the nearest multiple, with exact halves going down: with 2, 241 gives 240 and
    ''' 241.5 gives 242.
    ''' </summary>
    Private Function RoundTo(ByVal Input As Double, _
                ByVal NearestMultiple As Integer) As Integer

        'Note input AND NearestMultiple must not be negative

        If Input Mod NearestMultiple > NearestMultiple / 2 Then
            Return (System.Math.Floor(Input / NearestMultiple) * NearestMultiple) + NearestMultiple
        Else
            Return System.Math.Floor(Input / NearestMultiple) * NearestMultiple
        End If

    End Function

    Private Function Min(ByVal a As Integer, ByVal b As Integer) As Integer

        Return System.Math.Min(a, b)

    End Function

    ''' <summary>
    ''' The count builds up in the function's own return variable, which starts at 0, adding one for
    ''' each column marked as printed.
    ''' </summary>
    Private Function GridColumnCount() As Integer

        'this does not have to be called all the time because
        'it will remain a constant like the properties of the control
        'even though headers can be changed i.e. we can have zero width headers


        Dim Column As System.Windows.Forms.ColumnHeader
        For Each Column In _DataGrid.Columns
            If _DataGrid.ColumnsControls(Column).Printed Then _
                GridColumnCount += 1
        Next Column


    End Function

    ''' <summary>
    ''' Used by PrintPage to decide whether more pages follow.
    ''' </summary>
    Private Function GridRowCount() As Integer

        Return _DataGrid.Items.Count

    End Function

    Private Function GetColumnHeadingText(ByVal Column As Integer) As String
        Return _DataGrid.Columns.Item(Column).Text()
    End Function

    Private mFitToPage As Boolean
    Public Property FitToPage() As Boolean
        Get
            Return mFitToPage
        End Get
        Set(ByVal value As Boolean)
            mFitToPage = value
        End Set
    End Property

    ''' <summary>
    ''' Slot 0 holds -1; the later slots hold the zero-based indexes of group rows, in item order.
    ''' </summary>
    Private GroupIndexAr() As Integer
    ''' <summary>
    ''' Ind is a zero-based item index, and the search is a linear scan of the array.
    ''' </summary>
    Private Function IsIndexGroup(ByVal Ind As Integer) As Boolean
        'discovers that this row is actually a group row and contains a group title
        Dim i As Integer = 0

        For i = 0 To GroupIndexAr.Length - 1
            If GroupIndexAr(i) = Ind Then
                Return True
            End If
        Next i

        Return False
    End Function

    ''' <summary>
    ''' A group row is an item whose name text is not empty and does not start with "-". For items
    ''' "Fruit", "-apple" and "", only index 0 is recorded.
    ''' </summary>
    Private Sub BuildGroupIndex()
        'builds the group index
        Dim itm As ListViewItem
        Dim c As Integer = 0
        Dim Ind As Integer = 0
        Dim GrpName As String
        ' Resetting to one element drops entries from any earlier print. Slot 0 holds -1, which
        ' matches no item, so only the rows found below are reported as group rows.
        ReDim Preserve GroupIndexAr(0)
        GroupIndexAr(0) = -1

        For Each itm In _DataGrid.Items
            ' In a right-to-left grid the name is taken from the last subitem rather than the item
            ' text.
            If Me.DataGrid.RightToLeftLayout = True Then
                GrpName = itm.SubItems(itm.SubItems.Count - 1).Text ' is a little safer than itm.Text
            Else
                GrpName = itm.Text
            End If

            If GrpName = "" Then
                Continue For
            End If

            If GrpName.Substring(0, 1) = "-" Then
                Continue For
            End If

            ' The array grows by one slot for each group row found.
            Ind += 1
            ReDim Preserve GroupIndexAr(Ind)
            GroupIndexAr(Ind) = itm.Index


        Next
    End Sub

    Private mGroupFont As System.Drawing.Font
    Public Property GroupFont() As System.Drawing.Font
        Get
            Return mGroupFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            mGroupFont = value
        End Set
    End Property

    Private mGrouping As Boolean
    Public Property Grouping() As Boolean
        Get
            Return mGrouping
        End Get
        Set(ByVal value As Boolean)
            mGrouping = value
        End Set
    End Property

    Private mGroupColor As System.Drawing.Color
    ''' <summary>
    ''' Used as the fill colour of group row cells.
    ''' </summary>
    Public Property GroupBoxColor() As System.Drawing.Color
        Get
            Return mGroupColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mGroupColor = value
        End Set
    End Property

    Private mFitToContentsBeforePrinting As Boolean
    Public Property FitToContentsBeforePrinting() As Boolean
        Get
            Return mFitToContentsBeforePrinting
        End Get
        Set(ByVal value As Boolean)
            mFitToContentsBeforePrinting = value
        End Set
    End Property

    ''' <summary>
    ''' When this is Nothing, neither the logo nor the background is drawn.
    ''' </summary>
    Private mpLogo As System.Drawing.Image
    Public Property Logo() As System.Drawing.Image
        Get
            Return mpLogo
        End Get
        Set(ByVal value As System.Drawing.Image)
            mpLogo = value
        End Set
    End Property

    Private mSize As System.Drawing.Size
    ''' <summary>
    ''' Sets both the drawn size of the logo and the smallest top margin PrintingLogo allows.
    ''' </summary>
    Public Property LogoSize() As System.Drawing.Size
        Get
            Return mSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            mSize = value
        End Set
    End Property

    Private mHeaderPrint As Boolean
    ''' <summary>
    ''' Controls both the header band and the column heading row.
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintHeader() As Boolean
        Get
            Return mHeaderPrint
        End Get
        Set(ByVal value As Boolean)
            mHeaderPrint = value
        End Set
    End Property

    Private mFooterPrint As Boolean
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintFooter() As Boolean
        Get
            Return mFooterPrint
        End Get
        Set(ByVal value As Boolean)
            mFooterPrint = value
        End Set
    End Property

    Private mColumnPrint As Boolean
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintColumn() As Boolean
        Get
            Return mColumnPrint
        End Get
        Set(ByVal value As Boolean)
            mColumnPrint = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the margins in the document's default page settings.
    ''' </summary>
    Public Property Margin() As System.Drawing.Printing.Margins
        Get
            Return PrintDocument.DefaultPageSettings.Margins
        End Get
        Set(ByVal value As System.Drawing.Printing.Margins)
            PrintDocument.DefaultPageSettings.Margins = value
        End Set
    End Property

End Class
