Imports System.Drawing.Printing

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Always)> _
Public Class ListViewPrintAdapter
    Inherits System.Windows.Forms.UserControl

    ' design-time/run-time properties
#Region " invisible properties "

    Private WithEvents _GridPrintDocument As PrintDocument


    ''' <summary>
    '''     Returns or sets the maximum number of pages to print across the page
    ''' </summary>
    ''' <value>
    '''     Returns or sets the maximum number of pages to print across the page
    ''' </value>
    ''' <remarks>
    '''     Pages wider than the PrintPageWidth page will be wrapped to the next
    '''     PrintPageWidth page to the right.
    ''' </remarks>
    ''' <exception cref="System.ArgumentOutOfRangeException">
    '''     PagesAcross must be one or more pages across
    ''' </exception>
    Public Property PagesAcross() As Integer
        Get
            Return _PagesAcross
        End Get
        Set(ByVal Value As Integer)
            ' Values below 1 are rejected. PrintPage may still raise this to the number of column
            ' pages it finds.
            If (Value < 1) Then
                Throw New ArgumentOutOfRangeException( _
                  "PagesAcross", "Must be one or more pages across")
            End If
            Me._PagesAcross = Value
        End Set
    End Property

    Private _PagesAcross As Integer

    ''' <summary>
    '''     Returns or set the maximum height of the Footer rectangle as a proportion
    '''     of the overall page height
    ''' </summary>
    ''' <value>
    '''     Footer rectangle height as a proportion of the size of the page
    ''' </value>
    ''' <remarks>
    '''     The footer rectangle is always printed if present.
    ''' </remarks>
    ''' <exception cref="System.ArgumentException">
    '''     FooterHeightPercent must be between 0 and 30
    ''' </exception>
    Public Property FooterHeightPercent() As Integer
        Get
            Return Me._FooterHeightPercent
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 0 through 29; 30 itself is rejected.
            If Value < 0 OrElse Value >= 30 Then
                Throw New ArgumentException( _
                  "FooterHeightPercent must be between 0 and 30")
            End If
            Me._FooterHeightPercent = Value
        End Set
    End Property

    Private _FooterHeightPercent As Integer

    ''' <summary>
    '''     Returns or sets the maximum height of the header section as a proportion of
    '''     the overall page size.
    ''' </summary>
    ''' <value>
    '''     Header rectangle height as a proportion of the size of the page
    ''' </value>
    ''' <remarks>
    '''     Note that the header is always printed if present.
    ''' </remarks>
    ''' <exception cref="System.ArgumentException">
    '''     HeaderHeightPercent must be between 0 and 30
    ''' </exception>
    Public Property HeaderHeightPercent() As Integer
        Get
            Return Me._HeaderHeightPercent
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 0 through 29; 30 itself is rejected.
            If Value < 0 OrElse Value >= 30 Then
                Throw New ArgumentException( _
                  "HeaderHeightPercent must be between 0 and 30")
            End If
            Me._HeaderHeightPercent = Value
        End Set
    End Property

    Private _HeaderHeightPercent As Integer

    '^ Amount of space between the page header and contents, as 
    '^ a percentage of the total page height.
    ''' <summary>
    '''     The amount of space in between the Header Rectangle and the data Rectangle as
    '''     a percentage of the page height
    ''' </summary>
    ''' <value>
    '''     Space between header and data rectangles as a percentage of the 
    '''     page height
    ''' </value>
    ''' <remarks>
    '''     Used to separate the different elements of the printout.
    ''' </remarks>
    ''' <exception cref="System.ArgumentException">
    '''     InterSectionSpacingPercent must be between 0 and 20
    ''' </exception>
    Public Property InterSectionSpacingPercent() As Integer
        Get
            Return Me._InterSectionSpacingPercent
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 0 through 19; 20 itself is rejected.
            If Value < 0 OrElse Value >= 20 Then
                Throw New ArgumentException( _
                  "InterSectionSpacingPercent must be between 0 and 20")
            End If
            Me._InterSectionSpacingPercent = Value
        End Set
    End Property

    Private _InterSectionSpacingPercent As Integer

    '^ Printing gap down from printline top, 1 = 1/100th inch or so
    ''' <summary>
    '''     Returns or sets the amount of padding to show inside each cell when printing
    ''' </summary>
    ''' <value>
    '''     Cell Gutter.  Between 0 and 10 to the nearest integer.
    ''' </value>
    ''' <remarks>
    '''     Larger values result in larger unprinted surrounds to cells, forcing
    '''     the users to use more paper
    ''' </remarks>
    ''' <exception cref="System.ArgumentException">
    '''     CellGutter must be between 0 And 10
    ''' </exception>
    Public Property CellGutter() As Integer
        Get
            Return Me._CellGutter
        End Get
        Set(ByVal Value As Integer)
            ' Accepts 0 through 9. The gutter applies on every side, so each row grows by twice
            ' this value.
            If Value < 0 OrElse Value >= 10 Then
                Throw New ArgumentException("CellGutter must be between 0 and 10")
            End If
            Me._CellGutter = Value
        End Set
    End Property

    Private _CellGutter As Integer

    Private _ColumnBounds As ColumnBounds

    ''' <summary>
    '''     Returns or sets the Font class used to draw the page header
    ''' </summary>
    ''' <value>
    '''     Font Class used to draw the page header
    ''' </value>
    ''' <remarks>
    '''     Used to control the look of the header text.
    ''' </remarks>
    Public Property HeaderFont() As Font
        Get
            Return Me._HeaderFont
        End Get
        Set(ByVal Value As Font)
            Me._HeaderFont = Value
        End Set
    End Property

    Private _HeaderFont As Font

    ''' <summary>
    '''     Returns or set the Font object used to draw the page footer
    ''' </summary>
    ''' <value>
    '''     Font Class used to draw the page footer
    ''' </value>
    ''' <remarks>
    '''     Used to control the look of the footer text
    ''' </remarks>
    Public Property PrintFont() As Font
        Get
            Return Me._PrintFont
        End Get
        Set(ByVal Value As Font)
            Me._PrintFont = Value
        End Set
    End Property

    Private _PrintFont As Font

    Private _FooterFont As Font

    Private _HeaderRectangle As Rectangle
    Private _FooterRectangle As Rectangle
    Private _PageContentRectangle As Rectangle

    Private _Rowheight As Double


    Private _Textlayout As StringFormat

    ''' <summary>
    '''     Returns or sets the Font object used to draw the page footer
    ''' </summary>
    ''' <value>
    '''     Font Class used to draw the page footer
    ''' </value>
    ''' <remarks>
    '''     Used to control the look of the footer text
    ''' </remarks>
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
        Set(ByVal value As String)
            _HeaderText = value
        End Set
    End Property

    Private _HeaderText As String
    Private _LoggedInUsername As String

    Private _GridRowCount As Integer
    Private _GridColumnCount As Integer

    '^ Color of the header text
    Private mHeaderColor As Color

    ''' <summary>
    '''     Returns or sets the color used to draw the header and boundary for all
    '''     header cells
    ''' </summary>
    ''' <value>
    '''     Fore Color of the header cells
    ''' </value>
    ''' <remarks>
    '''     Used to specify the fore color of the cells and boundary rectangle.
    ''' </remarks>
    Public Property HeaderColor() As Color
        Get
            Return mHeaderColor
        End Get
        Set(ByVal value As Color)
            mHeaderColor = value
        End Set
    End Property

    ''' <summary>
    '''     Returns the pen used when drawing the header and boundaries for the 
    '''     header cells
    ''' </summary>
    ''' <value>
    '''     Pen used when drawing the header rectangles
    ''' </value>
    ''' <remarks>
    '''     Derived from the HeaderColor property.
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property HeaderPen() As Pen
        Get
            ' Each read creates a new Pen, which the caller owns. The other derived pens and
            ' brushes behave the same way.
            Return New Pen(mHeaderColor)
        End Get
    End Property

    '^ Color of the grid lines
    Private mGridColor As Color

    ''' <summary>
    '''     Returns or sets the Fore color used when drawing the grid bounds
    ''' </summary>
    ''' <value>
    '''     Fore color to use when drawing the grid bounds
    ''' </value>
    ''' <remarks>
    '''     Used to specify the fore color of the grid bounds.
    ''' </remarks>
    Public Property GridColor() As Color
        Get
            Return mGridColor
        End Get
        Set(ByVal Value As Color)
            mGridColor = Value
        End Set
    End Property

    ''' <summary>
    '''     Returns the pen used when drawing the grid lines
    ''' </summary>
    ''' <value>
    '''     Pen used when drawing the grid lines
    ''' </value>
    ''' <remarks>
    '''     Derived from the GridColor property
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property GridPen() As Pen
        Get
            Return New Pen(mGridColor)
        End Get
    End Property

    '^ Background color for header 
    Private mHeaderBackColor As Color

    ''' <summary>
    '''     Returns or sets the Back color used when filling the header and bounds
    '''     for the header cells
    ''' </summary>
    ''' <value>
    '''     Color used when filling the header rectangles
    ''' </value>
    ''' <remarks>
    '''     Used to specify the back color of the cells
    ''' </remarks>
    Public Property HeaderBackColor() As Color
        Get
            Return mHeaderBackColor
        End Get
        Set(ByVal Value As Color)
            mHeaderBackColor = Value
        End Set
    End Property

    ''' <summary>
    '''     Returns the solid brush for filling the rectangle used for the cell
    '''     headings
    ''' </summary>
    ''' <value>
    '''     The brush with which to fill the cells used for the header
    ''' </value>
    ''' <remarks>
    '''     Derived from HeaderBackColor property
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property HeaderBrush() As Brush
        Get
            Return New SolidBrush(mHeaderBackColor)
        End Get
    End Property

    '^ Color of the Footer text
    Private mFooterColor As Color

    ''' <summary>
    '''     Returns or sets the Fore color to use when drawing the footer and bounds
    '''     for the footer cells
    ''' </summary>
    ''' <value>
    '''     Fore color of the footer cells
    ''' </value>
    ''' <remarks>
    '''     Used to specify the fore color of the cells and bounds.
    ''' </remarks>
    Public Property FooterColor() As Color
        Get
            Return mFooterColor
        End Get
        Set(ByVal Value As Color)
            mFooterColor = Value
        End Set
    End Property

    ''' <summary>
    '''     Returns the pen used when drawing the footer rectangle and cell bounds
    ''' </summary>
    ''' <value>
    '''     Pen used when drawing the footer rectangle and cell bounds
    ''' </value>
    ''' <remarks>
    '''     Derived from the FooterColor property
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property FooterPen() As Pen
        Get
            Return New Pen(mFooterColor)
        End Get
    End Property

    '^ Background color for footer 
    Private mFooterBackColor As Color

    ''' <summary>
    '''     Returns or sets the back color used when filling the footer and bounds
    '''     for the footer cells
    ''' </summary>
    ''' <value>
    '''     Color to fill the footer cells when drawing
    ''' </value>
    ''' <remarks>
    '''     Used to specify the back color of the footer cells
    ''' </remarks>
    Public Property FooterBackColor() As Color
        Get
            Return mFooterBackColor
        End Get
        Set(ByVal Value As Color)
            mFooterBackColor = Value
        End Set
    End Property

    ''' <summary>
    '''     Returns the solid brush for filling the footer background
    ''' </summary>
    ''' <value>
    '''     Solid brush to use when filling the footer background
    ''' </value>
    ''' <remarks>
    '''     Derived from the FooterBackColor property
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property FooterBrush() As Brush
        Get
            Return New SolidBrush(mFooterBackColor)
        End Get
    End Property

    '^ Background color for column headers
    Private mColumnHeaderColor As Color

    ''' <summary>
    '''     Returns or sets the back color used when filling the Column Header 
    '''     for the Column Header Printing
    ''' </summary>
    ''' <value>
    '''     ColumnHeaderColor determine Column Back Color
    ''' </value>
    ''' <remarks>
    '''     Used to specify the back color of the column header cells
    ''' </remarks>
    Public Property ColumnHeaderColor() As Color
        Get
            Return mColumnHeaderColor
        End Get
        Set(ByVal Value As Color)
            mColumnHeaderColor = Value
        End Set
    End Property

    ''' <summary>
    '''     Returns the solid brush for filling the Column Header Background
    ''' </summary>
    ''' <value>
    '''     Solid brush to use when filling the Column Header Background
    ''' </value>
    ''' <remarks>
    '''     Derived from the Column Header Back Color Property
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ColumnHeaderBrush() As Brush
        Get
            Return New SolidBrush(mColumnHeaderColor)
        End Get
    End Property

    Private DrTot As ListViewItem

    ''' <summary>
    '''     Brush for filling the background of odd rows when printing the grid lines
    ''' </summary>
    ''' <value>
    '''     Brush class used when filling the background of the odd rows of the 
    '''     grid
    ''' </value>
    ''' <remarks>
    '''     This property governs the themeing of the grid.
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Property OddRowBrush() As Brush
        Get
            Return Me._OddRowBrush
        End Get
        Set(ByVal Value As Brush)
            Me._OddRowBrush = Value
        End Set
    End Property

    Private _OddRowBrush As Brush


    ''' <summary>
    '''     Brush for filling the background of even rows when printing the grid lines
    ''' </summary>
    ''' <value>
    '''     Brush class used when filling the background of the even rows of the 
    '''     grid
    ''' </value>
    ''' <remarks>
    '''     This property governs the themeing of the grid.
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public Property EvenRowBrush() As Brush
        Get
            Return Me._EvenRowBrush
        End Get
        Set(ByVal Value As Brush)
            Me._EvenRowBrush = Value
        End Set
    End Property

    Private _EvenRowBrush As Brush


    ''' <summary>
    '''     Returns or sets the printer to be used for printing
    ''' </summary>
    ''' <value>
    '''     A string naming the printer to be used
    ''' </value>
    ''' <remarks>
    '''     Printing occurs to the printer nominated by this property.  Therefore the
    '''     wrong printer name will print to the wrong place.
    ''' </remarks>
    Public Property PrinterName() As String
        Get
            Return Me._GridPrintDocument.PrinterSettings.PrinterName
        End Get
        Set(ByVal value As String)
            Me._GridPrintDocument.PrinterSettings.PrinterName = value
        End Set
    End Property

    ''' <summary>
    '''     Returns the print document object used for printing.
    ''' </summary>
    ''' <value>
    '''     Returns PrintDocument Object
    ''' </value>
    ''' <remarks>
    '''     No default value for this property
    ''' </remarks>
    Public ReadOnly Property PrintDocument() As PrintDocument
        Get
            Return Me._GridPrintDocument
        End Get
    End Property

#End Region


#Region " visible properties "

    Private _DataGrid As WeltevelListView

    ''' <summary>
    '''     The listview control whose values are to be printed
    ''' </summary>
    ''' <value>
    '''     Returns or sets the list view to print
    ''' </value>
    ''' <remarks>
    '''     No default value is set for this property
    ''' </remarks>
    Public Property DataGrid() As WeltevelListView
        Get
            Return Me._DataGrid
        End Get
        Set(ByVal Value As WeltevelListView)
            Me._DataGrid = Value
        End Set
    End Property

#End Region

#Region " non-visible data "

    ''' <summary>
    '''     Strips the domain from a fully qualified username
    ''' </summary>
    ''' <param name="FullUsername">
    '''     either a domain qualified username or a simple username
    ''' </param>
    ''' <returns>
    '''     username without domain if passed DOMAIN\username, simple username
    '''     if passed username
    ''' </returns>
    ''' <remarks>
    '''     No remarks
    ''' </remarks>
    Public Shared Function StripDomainFromFullUsername( _
      ByVal FullUsername As String) As String

        If FullUsername.IndexOf("\") = -1 Then
            Return FullUsername
        Else
            Return FullUsername.Split(New [Char]() {"\"c})( _
              FullUsername.Split(New [Char]() {"\"c}).Length - 1)
        End If
    End Function

#End Region

#Region " methods "

#Region " print mgt "

    '^ Try to print.
    ''' <summary>
    '''     Print the contents of the control.
    ''' </summary>
    ''' <remarks>
    '''     Reports
    ''' </remarks>
    Public Sub Print()
        ' Any exception from printing is shown in a message box and is not passed to the caller.
        Try
            Me._GridPrintDocument.Print()
    
        Catch Ex As Exception
            MsgBox("Check the printer avaliablity", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per print job, before the first page. Row and page counters restart at 1 because
    ''' PrintPage numbers rows from 1, not by ListView index.
    ''' </summary>
    Private Sub _GridPrintDocument_BeginPrint(ByVal sender As Object, _
      ByVal e As System.Drawing.Printing.PrintEventArgs) _
      Handles _GridPrintDocument.BeginPrint

        _CurrentPrintGridLine = 1
        _CurrentPageDown = 1
        _CurrentPageAcross = 1


        ' The string format is built once and reused. DrawCellString changes its alignment on
        ' every call and needs it to exist, so this must run before any drawing.
        If _Textlayout Is Nothing Then
            _Textlayout = New StringFormat
            _Textlayout.Trimming = StringTrimming.EllipsisCharacter
        End If

        ' The totals row is added to the list view itself, so while printing it is the last item
        ' and Items.Count includes it. GetColumnSum and the last-row test in PrintingGridLine
        ' depend on that position. EndPrint removes the row again.
        If ShowTotals = True Then
            DrTot = New ListViewItem
            DataGrid.Items.Add(DrTot)
            ' A new ListViewItem already holds one subitem for its Text. After this loop it has
            ' Columns.Count + 1 subitems, so SubItems(i) exists for every column index.
            For I As Integer = 0 To DataGrid.Columns.Count - 1
                DrTot.SubItems.Add("0")
            Next


            If DataGrid.RightToLeftLayout = True Then
                ' Subitem 0 of a ListViewItem is its Text, so the label goes there when the label
                ' column is the first one.
                If ShowTotalsID = 0 Then
                    DrTot.Text = " ÇáÇÌãÇáíÇÊ"
                Else
                    DrTot.SubItems(ShowTotalsID).Text = " ÇáÇÌãÇáíÇÊ"
                End If
            Else
                If ShowTotalsID = 0 Then
                    DrTot.Text = " Totals"
                Else
                    DrTot.SubItems(ShowTotalsID).Text = " Totals "
                End If
            End If

        End If

        ' Built after the totals row is added, so the group scan covers that row too.
        BuildGroupIndex()



        ' The printed range is always every column, left to right. DetectColumnBounds,
        ' PrintingGridHeaderLine and PrintingGridLine all walk this same range.
        MColEnd = _DataGrid.Columns.Count - 1
        MColStart = 0
        MStep = 1

    End Sub

    ''' <summary>
    ''' Splits the columns into pages across, with one ColumnBound per column in column order, so
    ''' _ColumnBounds.Item(i) belongs to column i. It must run after _PageContentRectangle is set,
    ''' because the fit-to-page step reads its width.
    ''' </summary>
    Private Sub DetectColumnBounds( _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim ColCount As Integer = _DataGrid.Columns.Count
        Dim Counter As Integer = 0

        Dim ColumnWidth As Single

        Dim ColumnBound As ColumnBound
        Dim AssignedWidth As Double

        For Counter = MColStart To MColEnd Step MStep
            ColumnWidth = _DataGrid.Columns(Counter).Width
            If ColumnWidth > 0 Then
                TotalWidth += ColumnWidth
            End If

        Next

        Me._ColumnBounds.Clear()

        For Counter = MColStart To MColEnd Step MStep

            ColumnBound = New ColumnBound()
            ' The first column starts at the left margin. Every other column starts where the
            ' previous bound ended.
            If Counter = 0 Then
                ColumnBound.Left = e.MarginBounds.Left
            Else
                ColumnBound.Left = Me._ColumnBounds.RightExtents
            End If
            ColumnWidth = _DataGrid.Columns(Counter).Width
            ' A column of zero or negative width keeps the default bound width. A column wider
            ' than the printable area is cut to that width so it fits on one page.
            If ColumnWidth > 0 Then
                ColumnBound.Width = ColumnWidth
                If (ColumnBound.Width > e.MarginBounds.Width) Then
                    ColumnBound.Width = e.MarginBounds.Width
                End If
            End If

            ' A column that would run past the right margin moves to a new page across and
            ' restarts at the left margin.
            If ((Me._ColumnBounds.RightExtents + ColumnBound.Width) _
              > e.MarginBounds.Right) Then

                Me._ColumnBounds.NextPage()
                ColumnBound.Left = e.MarginBounds.Left

            End If

            Me._ColumnBounds.Add(ColumnBound)

        Next

        ' Fit-to-page only widens columns. When the columns already fill or exceed the content
        ' width, nothing changes.
        If (Me.mFitToPage = True) Then
            ' need to compress / expand to fix page
            Dim TotalColumnWidth As Double = 0.0
            Dim ColumnExtensionAmount As Double = 0.0
            Dim ColCoun As Integer = 0

            Dim TargetPageWidth As Integer
            TargetPageWidth = Me._PageContentRectangle.Width

            ' A column with a nonzero FixedWidth counts at that fixed width, not at its list view
            ' width. ColumnsControls is read in the same order as the bounds.
            For Each ExistingColumnBound As ColumnBound In Me._ColumnBounds

                If Me.DataGrid.ColumnsControls(ColCoun).FixedWidth = 0 Then
                    TotalColumnWidth += ExistingColumnBound.Width
                Else
                    TotalColumnWidth += Me.DataGrid.ColumnsControls(ColCoun).FixedWidth
                End If
                ColCoun += 1

            Next

            ColCoun = 0

            If (TotalColumnWidth < TargetPageWidth) Then

                ColumnExtensionAmount = (TargetPageWidth - TotalColumnWidth)
                Dim CountForSizeChange As Integer = 0
                For Each col As ColumnControl In Me.DataGrid.ColumnsControls
                    If col.FixedWidth = 0 Then
                        CountForSizeChange += 1
                    End If

                Next



                ' The slack is shared equally among the columns without a fixed width. Example:
                ' with a content width of 700, a total of 600 and two such columns, each column
                ' gains 50.
                ColumnExtensionAmount = ColumnExtensionAmount / CountForSizeChange

                ' do the resize
                For Each ExistingColumnBound As ColumnBound In _
                  Me._ColumnBounds

                    If Me.DataGrid.ColumnsControls(ColCoun).FixedWidth = 0 Then

                        ExistingColumnBound.Width += ColumnExtensionAmount
                    Else
                        ExistingColumnBound.Width = Me.DataGrid.ColumnsControls(ColCoun).FixedWidth
                    End If
                    ColCoun += 1


                Next

                ' fix up the origins
                AssignedWidth = Me._ColumnBounds.Item(0).Left
                ' Bounds are chained end to end from the first column's left edge, so the widened
                ' columns do not overlap.
                For Each ExistingColumn As ColumnBound In Me._ColumnBounds
                    ExistingColumn.Left = AssignedWidth
                    AssignedWidth += ExistingColumn.Width
                Next

            End If

        End If


    End Sub

    ''' <summary>
    ''' Takes the totals row back out of the list view after the job. The Try covers jobs where no
    ''' totals row was added.
    ''' </summary>
    Private Sub _GridPrintDocument_EndPrint(ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintEventArgs) _
        Handles _GridPrintDocument.EndPrint

        Try
            Me.DrTot.Remove()
        Catch ex As Exception

        End Try

      

    End Sub

    ''' <summary>
    ''' Called once per sheet. Each band of rows prints once for every page across, with the row
    ''' counter rewound between those sheets, before the next band down starts.
    ''' </summary>
    Private Sub _GridPrintDocument_PrintPage(ByVal sender As Object, _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
      Handles _GridPrintDocument.PrintPage

        Dim TmpPrintLineNumber As Integer = Me._CurrentPrintGridLine
        Dim CurrentPrintGridLineNo As Integer

        ' Page rectangles and column bounds are worked out only on the first sheet and reused for
        ' all later sheets. The margins of the first page therefore govern the whole job.
        If Me._CurrentPageDown = 1 And Me._CurrentPageAcross = 1 Then

            Me._HeaderRectangle = e.MarginBounds
            ' Example: a margin height of 1000 and 10 percent give a header 100 high.
            Me._HeaderRectangle.Height = e.MarginBounds.Height * (Me._HeaderHeightPercent * 0.01)


            Me._FooterRectangle = e.MarginBounds
            Me._FooterRectangle.Height = _
                e.MarginBounds.Height * (Me._FooterHeightPercent * 0.01)
            ' The footer sits at the bottom of the margin area. Example: a height of 1000 and 10
            ' percent give a footer 100 high, starting 900 below the margin top.
            Me._FooterRectangle.Y += CInt(e.MarginBounds.Height * (1 - 0.01 * Me._FooterHeightPercent))

            Me._PageContentRectangle = e.MarginBounds


            ' Content starts below the header, plus InterSectionSpacingPercent times 0.2 percent
            ' of the margin height. At a height of 1000, a value of 10 adds 20.
            Me._PageContentRectangle.Y = _
                Me._PageContentRectangle.Y + CInt(Me._HeaderRectangle.Height + ( _
                e.MarginBounds.Height * (Me._InterSectionSpacingPercent * 0.002)))

            ' The content ends the same spacing above the footer, whatever the header and footer
            ' percentages are.
            Me._PageContentRectangle.Height = Me._FooterRectangle.Y - Me._PageContentRectangle.Y - _
                e.MarginBounds.Height * (Me._InterSectionSpacingPercent * 0.002)
            ' Row height is one line of PrintFont plus 3.3. Each printed row adds twice CellGutter
            ' to this.
            Me._Rowheight = e.Graphics.MeasureString("a", _PrintFont).Height + 3.3

            ' With ShowTotals on, the totals row has already been added, so this exit is reached
            ' only for an empty list without totals. The sheet then prints blank and HasMorePages
            ' stays False.
            If Me._DataGrid.Items.Count = 0 Then
                Exit Sub
            End If

            Me.DetectColumnBounds(e)

            ' PagesAcross is set to the number of column pages, so every column prints and no
            ' blank page across is left from an earlier, wider job.
            If Me._ColumnBounds.TotalPages <> Me.PagesAcross Then
                PagesAcross = Me._ColumnBounds.TotalPages
            End If

        End If

        ' Drawing order matters. The background goes first so the logo, header and grid are drawn
        ' over it.
        PrintingBackGround(e)
        PrintingLogo(e)
        PrintingHeader(e)
        PrintingGridHeaderLine(e)

        ' Rows are numbered from 1, so row n is Items(n - 1). The range is inclusive and the first
        ' row slot holds the column headings: starting at row 1 with 30 row slots per page and 100
        ' items, rows 1 to 29 print and the next band starts at 30.
        For CurrentPrintGridLineNo = Me._CurrentPrintGridLine To _
          Min(Me._CurrentPrintGridLine + RowsPerPage(Me._PrintFont, e.Graphics) - 2, _
          Me._DataGrid.Items.Count)

            Me.PrintingGridLine(e, CurrentPrintGridLineNo)

        Next CurrentPrintGridLineNo

        ' can't just reset to RowsPerPage * CurrentPageDown since we may 
        ' not start CurrentPageDown until half-way through a page
        '
        Me._CurrentPrintGridLine = CurrentPrintGridLineNo

        PrintingFooter(e)

        ' reset the tracking variables
        '
        If (Me._CurrentPageAcross = Me.PagesAcross) Then

            Me._CurrentPageAcross = 1
            Me._CurrentPageDown += 1

        Else

            ' This is not the last page across, so the same rows print again on the next sheet
            ' with the next set of columns.
            Me._CurrentPageAcross += 1

            ' reset the row counter
            Me._CurrentPrintGridLine = TmpPrintLineNumber

        End If

        ' GridRowCount is Items.Count + 1, one past the last row number. Example: with 100 items,
        ' the counter reaches 101 after row 100 and printing stops. A rewound counter for the next
        ' page across is still below the limit, so that sheet follows.
        If (Me._CurrentPrintGridLine < Me.GridRowCount) Then
            e.HasMorePages = True
        End If

    End Sub



    Public Sub PrintSummery(ByVal sender As Object, ByVal E As PrintPageEventArgs)

    End Sub
#End Region

    ''' <summary>
    '''     Header text to be printed in right of the header
    ''' </summary>
    ''' <remarks>
    '''     Specifies a custom right header text
    ''' </remarks>
    <System.ComponentModel.Browsable(True)> _
    Public Property HeaderTextRight() As String
        Get
            Return Me.mHeaderTextRight
        End Get
        Set(ByVal Value As String)
            Me.mHeaderTextRight = Value
        End Set
    End Property


    Private mHeaderTextRight As String

    ''' <summary>
    '''     Header text to be printed in left of the header
    ''' </summary>
    ''' <remarks>
    '''     Specifies a custom left header text
    ''' </remarks>
    <System.ComponentModel.Browsable(True)> _
    Public Property HeaderTextLeft() As String
        Get
            Return Me.mHeaderTextLeft
        End Get
        Set(ByVal Value As String)
            Me.mHeaderTextLeft = Value
        End Set
    End Property

    Private mHeaderTextLeft As String

    Private MColStart As Integer
    Private MColEnd As Integer
    Private MStep As Integer
  
#Region " printing "


    ''' <summary>
    ''' Draws the logo as a watermark over the content area, then washes the page with translucent
    ''' white. Without a logo nothing is drawn, as in PrintingLogo.
    ''' </summary>
    Private Sub PrintingBackGround(ByVal e As PrintPageEventArgs)
        If mPrintBackGround <> True OrElse mpLogo Is Nothing Then
            Exit Sub
        Else
            Dim img1 As Image = Me.mpLogo.Clone
            Dim img2 As Image = Me.mpLogo.Clone
            ' The watermark is stretched to the content rectangle's size and starts 100 below the
            ' header top.
            e.Graphics.DrawImage(img2, _PageContentRectangle.X, _HeaderRectangle.Y + 100, _PageContentRectangle.Width, _PageContentRectangle.Height)
            img1.Dispose()
            img2.Dispose()

            Dim rect As New Rectangle(220, 30, 100, 50)
            Dim pen As New Pen(Color.FromArgb(255, 0, 255, 0), 10.0F)
            Dim pen2 As New Pen(Color.FromArgb(128, 255, 255, 255), 60.0F)
            Dim pen3 As New Pen(Color.FromArgb(40, 0, 255, 0), 60.0F)
            ' The wash rectangle is the page bounds grown by 50 and shifted 20 to the left, so it
            ' overshoots the page edges.
            rect = e.PageBounds
            rect.Width += 50
            rect.X -= 20
            rect.Height += 50

            Using ClearBrush As New SolidBrush(Color.FromArgb(0, 10, 0, 255))
                e.Graphics.FillRectangle(ClearBrush, rect)
            End Using
            rect.Y += 60
            ' An alpha of 199 out of 255 leaves the watermark faint underneath. This fill starts
            ' 60 below the page top.
            Using FadeBrush As New SolidBrush(Color.FromArgb(199, 255, 255, 255))
                e.Graphics.FillRectangle(FadeBrush, rect)
            End Using
            pen.Dispose()
            pen2.Dispose()
            pen3.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The logo sits against the right margin, with its bottom edge 10 above the top margin.
    ''' Example: page width 850, right margin 100, a 150 by 60 logo and top margin 100 place it at
    ''' (600, 30).
    ''' </summary>
    Private Sub PrintingLogo(ByVal e As PrintPageEventArgs)
        If mpLogo Is Nothing Then Exit Sub

        ' Raises the document's default top margin to at least the logo height. The drawing below
        ' still reads its margins from e.PageSettings.
        If PrintDocument.DefaultPageSettings.Margins.Top < mSize.Height Then
            PrintDocument.DefaultPageSettings.Margins.Top = mSize.Height
        End If

        e.Graphics.DrawImage(Me.mpLogo, e.PageBounds.Width - e.PageSettings.Margins.Right - mSize.Width, _
                             e.PageSettings.Margins.Top - mSize.Height - 10, mSize.Width, mSize.Height)

    End Sub
    '^ Draw the header
    Private Sub PrintingHeader(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Both the PrintHeader flag and a nonzero header height are needed before anything is
        ' drawn.
        If Not mHeaderPrint Then Exit Sub
        If (Me._HeaderRectangle.Height > 0) Then
            Dim HeaderFill As Brush = Me.HeaderBrush
            Dim HeaderLine As Pen = Me.HeaderPen

            e.Graphics.FillRectangle( _
              HeaderFill, Me._HeaderRectangle)

            e.Graphics.DrawRectangle( _
              HeaderLine, Me._HeaderRectangle)

            ' The left and right texts use PrintFont, and only the centred HeaderText uses
            ' HeaderFont. No bounding rectangle is requested, so the brush argument goes unused
            ' and the text is drawn in black.
            Me.DrawCellString(mHeaderTextLeft, _
              CellTextHorizontalAlignment.LeftAlign, _
              CellTextVerticalAlignment.MiddleAlign, _
              Me._HeaderRectangle, _
              False, e.Graphics, Me._PrintFont, HeaderFill)


            Me.DrawCellString(Me._HeaderText, _
              CellTextHorizontalAlignment.CentreAlign, _
              CellTextVerticalAlignment.MiddleAlign, _
              Me._HeaderRectangle, _
              False, e.Graphics, _HeaderFont, HeaderFill)

            Me.DrawCellString(mHeaderTextRight, _
              CellTextHorizontalAlignment.RightAlign, _
              CellTextVerticalAlignment.MiddleAlign, _
              Me._HeaderRectangle, _
              False, e.Graphics, Me._PrintFont, HeaderFill)
            HeaderFill.Dispose()
            HeaderLine.Dispose()


        End If

    End Sub
    Private mpLogo As Image
    Dim mSize As Size

    Private m_PrintUserName As Boolean
    Private m_PrintPageNumber As Boolean
    Private m_PrintDateTime As Boolean

    Public Property PrintUserName() As Boolean
        Get
            Return m_PrintUserName
        End Get
        Set(value As Boolean)
            m_PrintUserName = value
        End Set
    End Property
    Public Property PrintPageNumber() As Boolean
        Get
            Return m_PrintPageNumber
        End Get
        Set(value As Boolean)
            m_PrintPageNumber = value
        End Set
    End Property
    Public Property PrintDateTime() As Boolean
        Get
            Return m_PrintDateTime
        End Get
        Set(value As Boolean)
            m_PrintDateTime = value
        End Set
    End Property

    '^ Print footer
    Private Sub PrintingFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The footer needs both PrintFooter and a nonzero FooterHeightPercent.
        If mFooterPrint Then
            If (Me._FooterRectangle.Height > 0) Then

                Dim FooterFill As Brush = Me.FooterBrush
                Dim FooterLine As Pen = Me.FooterPen
                e.Graphics.FillRectangle( _
                  FooterFill, Me._FooterRectangle)

                e.Graphics.DrawRectangle( _
                  FooterLine, Me._FooterRectangle)
                FooterFill.Dispose()
                FooterLine.Dispose()

                ' The user name is appended only while FooterText is exactly "Printed By ".
                ' Appending changes the stored text, so the name is added once per control, not
                ' once per page.
                If m_PrintUserName Then
                    If mFooterText = "Printed By " Then
                        mFooterText += _LoggedInUsername
                    End If
                End If

                DrawCellString(mFooterText, _
                  CellTextHorizontalAlignment.LeftAlign, _
                  CellTextVerticalAlignment.MiddleAlign, _
                  Me._FooterRectangle, _
                  False, e.Graphics, _PrintFont, Brushes.White)

                If m_PrintDateTime Then
                    DrawCellString(DateTime.Now.ToLongDateString, _
                                   CellTextHorizontalAlignment.CentreAlign, _
                                   CellTextVerticalAlignment.MiddleAlign, _
                                   Me._FooterRectangle, _
                                   False, e.Graphics, _PrintFont, Brushes.White)
                End If

                ' Page numbers count across first. Example: with PagesAcross at 2, the first page
                ' across of the third band is (3 - 1) * 2 + 1 = 5. In right-to-left layout the
                ' prefix is the right-to-left label instead of "Page ".
                If m_PrintPageNumber Then
                    Me.DrawCellString((IIf(DataGrid.RightToLeftLayout = True, "   ÕÝÍÉ   ", "Page ")).ToString + ((((_CurrentPageDown - 1) _
                                       * PagesAcross) + _CurrentPageAcross).ToString + " / " + (PagesCount * PagesAcross).ToString), _
                                  CellTextHorizontalAlignment.RightAlign, _
                                  CellTextVerticalAlignment.MiddleAlign, _
                                  Me._FooterRectangle, _
                                  False, e.Graphics, _PrintFont, Brushes.White)
                End If
              

            End If
        End If

        ' Counts every printed sheet, whether or not a footer was drawn.
        Me._CurrentPage += 1

    End Sub

    ''' <summary>
    ''' Sums every item except the last, which during printing is the totals row added in
    ''' BeginPrint. Val reads the leading number of each cell: "12.5 kg" counts as 12.5, and text
    ''' without a leading number counts as 0.
    ''' </summary>
    Public Function GetColumnSum(ByVal ColIndex As Integer) As Double
        Dim ICount As Integer = 0
        Dim Val As Double = 0.0
        For ICount = 0 To DataGrid.Items.Count - 2
            Val += Microsoft.VisualBasic.Val(DataGrid.Items(ICount).SubItems(ColIndex).Text)
        Next
        Return Val
    End Function
    '^ Create each print grid line.
    Private Sub PrintingGridLine( _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs, _
      ByVal RowNumber As Integer)

        Dim ColumnAlignment As CellTextHorizontalAlignment

        ' Gives the first row of each sheet index 1, leaving slot 0 for the column heading line.
        Dim RowIndex As Integer = RowNumber + 1 - _CurrentPrintGridLine
 
        ' Example: content top 150, row height 20 and gutter 2 give slot 1 a top of 150 + 24 =
        ' 174.
        Dim PrintRowTop As Double = _
          Me._PageContentRectangle.Top + ( _
          RowIndex * (Me._CellGutter * 2 + Me._Rowheight))
        Dim PrintRowBottom As Double = PrintRowTop + Me._Rowheight + (2 * Me._CellGutter)

        '^ Align the row bounds 
        PrintRowTop = Me.RoundTo(PrintRowTop, 2)
        ' Both edges are rounded the same way, so the bottom of one row equals the top of the
        ' next.
        PrintRowBottom = Me.RoundTo(PrintRowBottom, 2)

        Try

            ' The array covers every column so it can be indexed by column number. Cells for
            ' subitems the item lacks print empty.
            Dim rowvals(Me._DataGrid.Columns.Count - 1) As String

            For Counter As Integer = Me.MColStart To Me.MColEnd Step Me.MStep
                If Counter <= (Me._DataGrid.Items(RowNumber - 1).SubItems.Count - 1) Then
                    rowvals.SetValue(_DataGrid.Items(RowNumber - 1).SubItems(Counter).Text, Counter)
                Else
                    rowvals.SetValue("", Counter)
                End If
            Next

            Dim currentRow As Object() = rowvals
            ' draw the boundary and background rectangle
            Dim RowBrush As Brush
            If (RowNumber Mod 2) <> 0 Then
                RowBrush = Me._OddRowBrush
            Else
                RowBrush = Me._EvenRowBrush
            End If

            For ColIndex As Integer = 0 To currentRow.Length - 1

                ' Only the columns assigned to the current page across are drawn on this sheet.
                If (Me._ColumnBounds.Item(ColIndex).Page = Me._CurrentPageAcross) Then

                    Dim CurrentRectangle As New System.Drawing.Rectangle( _
                      Me._ColumnBounds.Item(ColIndex).Left, _
                      PrintRowTop, _
                      Me._ColumnBounds.Item(ColIndex).Width, _
                      PrintRowBottom - PrintRowTop)

                    If (CurrentRectangle.Width > 0) Then

                        ' Each printed cell adds its value into the matching totals cell, except
                        ' in the label column.
                        If ShowTotals AndAlso RowNumber < DataGrid.Items.Count _
                            And ColIndex <> ShowTotalsID Then
                            DrTot.SubItems(ColIndex).Text = Microsoft.VisualBasic.Val(DrTot.SubItems(ColIndex).Text) + Microsoft.VisualBasic.Val(currentRow(ColIndex))
                        End If


                        If Me._DataGrid.Columns(ColIndex).TextAlign = HorizontalAlignment.Left Then
                            ColumnAlignment = CellTextHorizontalAlignment.LeftAlign

                        End If
                        If Me._DataGrid.Columns(ColIndex).TextAlign = HorizontalAlignment.Right Then
                            ColumnAlignment = CellTextHorizontalAlignment.RightAlign

                        End If
                        If Me._DataGrid.Columns(ColIndex).TextAlign = HorizontalAlignment.Center Then
                            ColumnAlignment = CellTextHorizontalAlignment.CentreAlign

                        End If

                        ' Right-to-left layout right-aligns every cell, whatever the column's own
                        ' alignment.
                        If DataGrid.RightToLeftLayout = True Then
                            ColumnAlignment = CellTextHorizontalAlignment.RightAlign
                        End If

                        Dim CellText As String = currentRow(ColIndex).ToString

                        ' The column format is applied only to text that Val reads as nonzero, or
                        ' to text that is exactly "0". Any other text prints as it is.
                        If DataGrid.ColumnsControls(ColIndex).Format <> "" _
                            AndAlso Val(CellText) <> 0 Then
                            CellText = Format(Val(CellText), DataGrid.ColumnsControls(ColIndex).Format)
                        Else
                            If CellText.Trim = "0" Then CellText = Format(Val(CellText), DataGrid.ColumnsControls(ColIndex).Format)
                        End If


                        ' RowNumber equal to Items.Count is the last item, the totals row. A cell
                        ' that reads as 0 prints blank. Otherwise the total is recomputed with
                        ' GetColumnSum instead of taken from the running sum.
                        If ShowTotals AndAlso RowNumber = _DataGrid.Items.Count Then
                            If Val(CellText) = 0 Then
                                CellText = ""
                            Else
                                CellText = GetColumnSum(ColIndex)
                                If DataGrid.ColumnsControls(ColIndex).Format <> "" Then
                                    CellText = Format(Val(CellText), DataGrid.ColumnsControls(ColIndex).Format)
                                End If
                            End If

                            ' The label column shows the totals label in place of a number.
                            If ColIndex = ShowTotalsID Then
                                If DataGrid.RightToLeftLayout = True Then
                                    CellText = " ÇáÇÌãÇáíÇÊ"
                                Else
                                    CellText = " Total(s)"
                                End If
                            End If

                            Dim TotalsBrush As New SolidBrush(mColumnHeaderColor)
                            Me.DrawCellString(CellText, _
                                ColumnAlignment, _
                                CellTextVerticalAlignment.MiddleAlign, _
                                CurrentRectangle, _
                                True, e.Graphics, _PrintFont, TotalsBrush)
                            TotalsBrush.Dispose()
                        Else

                            If Grouping Then
                                ' IsIndexGroup takes the zero-based item index.
                                If IsIndexGroup(RowNumber - 1) Then

                                    Dim GroupBrush As New SolidBrush(mGroupColor)
                                    Me.DrawCellString(CellText, _
                                    ColumnAlignment, _
                                    CellTextVerticalAlignment.MiddleAlign, _
                                    CurrentRectangle, _
                                    True, e.Graphics, Me.mGroupFont, GroupBrush)
                                    GroupBrush.Dispose()
                                Else
                                    Me.DrawCellString(CellText, _
                                    ColumnAlignment, _
                                    CellTextVerticalAlignment.MiddleAlign, _
                                    CurrentRectangle, _
                                    True, e.Graphics, _PrintFont, Brushes.Transparent)
                                End If
                            Else
                                Me.DrawCellString(CellText, _
                                      ColumnAlignment, _
                                      CellTextVerticalAlignment.MiddleAlign, _
                                      CurrentRectangle, _
                                      True, e.Graphics, _PrintFont, Brushes.Transparent)
                            End If
                        
                        End If
                     
                      
                    End If
                End If

            Next

        Catch ex As Exception
            ' A failure in a row is written to the trace and the rest of that row is skipped. The
            ' page and the job continue.
            Diagnostics.Trace.WriteLine(ex.ToString, Me.GetType().ToString())
        End Try

    End Sub


#End Region

#Region " grid header line processing "

    ' print columns, top and bottom aligned
    ' columns are not fixed column widths, relative widths are maintained
    ' and the page widths are calculated accordingly from the MinimumAutoWidth to the
    ' total sum of them to the print page print area width to the nearest row
    '
    '^ Reports width in units, can be set prior to printing
    Private _ColumnHeaderHeight As Integer

    ''' <summary>
    '''     Reports the width of the grid columns when printed
    ''' </summary>
    ''' <value>
    ''' Width of the grid column headings when printed
    ''' </value>
    ''' <remarks>
    '''     Calculated when needed - typically during the BeginPrint event.  
    ''' </remarks>
    Private TotalWidth As Double

    Private Sub PrintingGridHeaderLine( _
      ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Heading cells sit at the top of the content area, in slot 0, which PrintingGridLine
        ' leaves free.
        If Not PrintColumn Then Exit Sub

        Dim PrintCellTop As Double = Me._PageContentRectangle.Top
        Dim PrintColumnBottom As Double = PrintCellTop + Me._Rowheight + (2 * Me._CellGutter)

        ' align to row boundaries
        PrintCellTop = Me.RoundTo(PrintCellTop, 2)
        PrintColumnBottom = Me.RoundTo(PrintColumnBottom, 2)
        Me._ColumnHeaderHeight = PrintColumnBottom - PrintCellTop

        Dim ColumnFill As Brush = Me.ColumnHeaderBrush
        For Counter As Integer = MColStart To MColEnd Step MStep
            ' Headings follow the same page-across assignment as the data cells, so each sheet
            ' shows the headings of its own columns.
            If (Me._ColumnBounds.Item(Counter).Page = Me._CurrentPageAcross) Then
                Dim currentColumnBounds As New System.Drawing.Rectangle( _
                  Me._ColumnBounds.Item(Counter).Left, _
                  PrintCellTop, _
                  Me._ColumnBounds.Item(Counter).Width, _
                  PrintColumnBottom - PrintCellTop)

                If (currentColumnBounds.Width > 0) Then

                    Me.DrawCellString( _
                      Me.GetColumnHeadingText(Counter), _
                      CellTextHorizontalAlignment.CentreAlign, _
                      CellTextVerticalAlignment.BottomAlign, _
                      currentColumnBounds, _
                      True, e.Graphics, Me._PrintFont, ColumnFill)

                End If
            End If
        Next
        ColumnFill.Dispose()


    End Sub


    Public Property PrintBackGround() As Boolean
        Get
            Return mPrintBackGround
        End Get
        Set(value As Boolean)
            mPrintBackGround = value
        End Set
    End Property
    Private mPrintBackGround As Boolean
    Private mFooterText As String

    <System.ComponentModel.Browsable(True)> _
    Public Property FooterText() As String
        Get
            Return mFooterText
        End Get
        Set(value As String)
            mFooterText = value
        End Set
    End Property


#End Region

    Private _CurrentPrintGridLine As Integer
    Private _CurrentPageDown As Integer
    Private _CurrentPageAcross As Integer

    ''' <summary>
    '''     Returns the number of print pages required for the grid
    ''' </summary>
    ''' <value>
    '''     The number of print pages required for the grid
    ''' </value>
    ''' <remarks>
    '''     Returns the total number of pages of printing required if the grid
    '''     is sent to the printer now.
    ''' </remarks>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property PagesCount() As Integer
        Get

            ' Depends on the rectangle and row height worked out on the first printed page, and
            ' counts only pages down.
            Dim RowsPerPage As Integer

            ' The rows printed on one page: the whole row slots that fit, less the one for the
            ' column headings, as in PrintPage.
            RowsPerPage = System.Math.Floor(Me._PageContentRectangle.Height / _
              (Me._CellGutter * 2 + Me._Rowheight)) - 1

            Dim Pages As Integer = (Me._DataGrid.Items.Count / RowsPerPage)

            Dim Partials As Decimal = (CType(Me._DataGrid.Items.Count, Double) / (CType(RowsPerPage, Double)))

            ' Turns the rounded quotient into a ceiling. Example: 95 items at 30 rows per page
            ' give 3.17, which rounds to 3 and is raised to 4.
            If Partials > Pages Then
                Pages += 1
            End If

            Return Pages

        End Get
    End Property

    '^ Report how many lines per page for specified font & graphics area
    Private Function RowsPerPage( _
      ByVal GridLineFont As System.Drawing.Font, ByVal e As System.Drawing.Graphics) As Integer

        ' The whole row slots that fit, the column headings' slot included. Example: content
        ' height 787, row height 20 and gutter 2 give 787 / 24 = 32.8, which gives 32.
        Return System.Math.Floor(Me._PageContentRectangle.Height / _
          (Me._CellGutter * 2 + Me._Rowheight))

    End Function

#Region " primitives "


    ''' <summary>
    '''     Deterimnes the horizontal text alignment to a string within a bounding
    '''     rectangle
    ''' </summary>
    ''' <remarks>
    '''     No remarks
    ''' </remarks>
    Public Enum CellTextHorizontalAlignment
        LeftAlign = 1
        CentreAlign = 2
        RightAlign = 3
    End Enum
    ''' <summary>
    '''     Determines the vertical text alignment to a string within a bounding 
    '''     rectangle
    ''' </summary>
    ''' <remarks>
    '''     No remarks
    ''' </remarks>
    Public Enum CellTextVerticalAlignment
        TopAlign = 1
        MiddleAlign = 2
        BottomAlign = 3
    End Enum

    ' routines for primitive tasks
    '
    '^ Draws a string gridded by an optional bounding rectangle.
    Public Sub DrawCellString(ByVal s As String, _
     ByVal HorizontalAlignment As CellTextHorizontalAlignment, _
     ByVal VerticalAlignment As CellTextVerticalAlignment, _
     ByVal BoundingRect As Rectangle, ByVal DrawRectangle As Boolean, _
     ByVal Target As Graphics, ByVal PrintFont As System.Drawing.Font, ByVal FillColour As Brush)

        ' use a private format object
        ' if required, draw the bounding rectangle

        If DrawRectangle Then
            ' FillColour is used only here, as the cell background. The text itself is always
            ' drawn in black.
            Target.FillRectangle(FillColour, BoundingRect)
            Using CellPen As Pen = GridPen
                Target.DrawRectangle(CellPen, BoundingRect)
            End Using
        End If

        ' justify the string
        '
        If HorizontalAlignment = CellTextHorizontalAlignment.LeftAlign Then
            ' The shared string format changes on each call, so calls must not overlap.
            Me._Textlayout.Alignment = StringAlignment.Near
        ElseIf HorizontalAlignment = CellTextHorizontalAlignment.RightAlign Then
            Me._Textlayout.Alignment = StringAlignment.Far
        Else
            Me._Textlayout.Alignment = StringAlignment.Center
        End If
        ' LineLimit shows only the lines that fit completely in the layout rectangle.
        Me._Textlayout.FormatFlags = StringFormatFlags.LineLimit

        ' pull in the rectangle to give a gutter margin
        '
        Dim layoutRectangle As New RectangleF( _
          BoundingRect.X + Me._CellGutter, _
          BoundingRect.Y + 2 + Me._CellGutter, _
          BoundingRect.Width - (2 * Me._CellGutter), _
          BoundingRect.Height - (2 * Me._CellGutter))

        ' The text box is inset by CellGutter on each side and moved down a further 2. Example: a
        ' gutter of 2 on a 100 by 24 cell leaves a 96 by 20 box.
        Target.DrawString( _
          s, PrintFont, Brushes.Black, _
          layoutRectangle, Me._Textlayout)

    End Sub


#Region " primitives "

    ''' <summary>
    '''     Rounds a Double type floating point number to an integer multiple of an integer
    ''' </summary>
    ''' <param name="Input">
    '''     The number to be rounded
    ''' </param>
    '''
    ''' <param name="NearestMultiple">
    '''     The integer to whose nearest multiple is to be calculated
    ''' </param>
    '''<returns>
    '''     the closest integer multiple of NearestMultiple
    ''' </returns>
    ''' <remarks>
    '''     Rounds up as required
    ''' </remarks>
    Private Function RoundTo( _
      ByVal Input As Double, _
      ByVal NearestMultiple As Integer) As Integer
        ' A remainder of exactly half rounds down. Example with a multiple of 4: 13 becomes 12 and
        ' 15 becomes 16.
        If (Input Mod NearestMultiple > NearestMultiple / 2) Then
            Return (CType(Fix(Input), Long) \ NearestMultiple) * NearestMultiple + _
              NearestMultiple
        Else
            Return (CType(Fix(Input), Long) \ NearestMultiple) * NearestMultiple
        End If
    End Function

    ''' <summary>
    '''     Minimum of two integers
    ''' </summary>
    ''' <param name="a">
    '''     The first integer
    ''' </param>
    ''' <param name="b">
    '''     The second integer
    ''' </param>
    ''' 
    '''<returns>
    '''     the minimum of the two values
    ''' </returns>
    ''' <remarks>
    '''     No remarks
    ''' </remarks>
    Private Function Min(ByVal a As Integer, ByVal b As Integer) As Integer
        If a < b Then
            Return a
        Else
            Return b
        End If
    End Function

    Private Function GridColumnCount() As Integer
        Dim Counter As Integer
        For Each Column As ColumnHeader In Me._DataGrid.Columns
            If Me._DataGrid.ColumnsControls.Item(Column).Printed = True Then
                Counter += 1
            End If
        Next
        Return Counter
    End Function

    Private Function GridRowCount() As Integer
        ' One past the last 1-based row number. PrintPage stops once its row counter reaches this
        ' value.
        Return Me._DataGrid.Items.Count + 1
    End Function

    Private Function GetColumnHeadingText(ByVal Column As Integer) As String
        Return Me._DataGrid.Columns(Column).Text
    End Function

#End Region

#End Region

    <System.ComponentModel.Browsable(True)> _
    Public Property ShowTotalsID() As Integer
        Get
            ' Both totals properties pass straight through to the list view, so DataGrid must be
            ' set before they are read or written.
            Return DataGrid.ShowTotalsID
        End Get
        Set(ByVal Value As Integer)
            DataGrid.ShowTotalsID = Value
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Property ShowTotals() As Boolean
        Get
            Return DataGrid.ShowTotals
        End Get
        Set(ByVal Value As Boolean)
            DataGrid.ShowTotals = Value
        End Set
    End Property

    Private _CurrentPage As Integer

    Private mFitToPage As Boolean

    Public Property FitToPage() As Boolean
        Get
            Return mFitToPage
        End Get
        Set(ByVal Value As Boolean)
            mFitToPage = Value
        End Set
    End Property

    Private GroupIndexAr() As Integer

    Private Function IsIndexGroup(ByVal Ind As Integer) As Boolean
        Dim I As Integer = 0
        ' Linear scan, repeated for every cell checked, so the cost grows with the number of group
        ' rows.
        For I = 0 To GroupIndexAr.Length - 1
            If GroupIndexAr(I) = Ind Then Return True
        Next
        Return False
    End Function

    Private Sub BuildGroupIndex()
        Dim Counter As Integer = 0
        ' Resets the index to a single entry on each job, dropping entries from an earlier run.
        ' Entry 0 holds -1, which matches no item.
        ReDim Preserve GroupIndexAr(0)
        GroupIndexAr(0) = -1
        For Each Item As ListViewItem In Me._DataGrid.Items
            ' Items whose ImageIndex is 0 or 1 are group rows. Their zero-based Index is stored.
            If Item.ImageIndex <> 0 And Item.ImageIndex <> 1 Then Continue For
            Counter += 1
            ReDim Preserve GroupIndexAr(Counter)
            GroupIndexAr(Counter) = Item.Index
        Next
    End Sub

    Private mGroupFont As Font

    ''' <summary>
    '''     Returns or sets the Font class used to the group text
    ''' </summary>
    ''' <value>
    '''     Font Class used to draw the Group text
    ''' </value>
    ''' <remarks>
    '''     Used to control the look of the group text.
    ''' </remarks>
    Public Property GroupFont() As Font
        Get
            Return Me.mGroupFont
        End Get
        Set(ByVal Value As Font)
            Me.mGroupFont = Value
        End Set
    End Property

    Private mGrouping As Boolean

    Public Property Grouping() As Boolean
        Get
            Return Me.mGrouping
        End Get
        Set(ByVal Value As Boolean)
            Me.mGrouping = Value
        End Set
    End Property

    Private mGroupColor As Color

    Public Property GroupBoxColor() As Color
        Get
            Return mGroupColor
        End Get
        Set(ByVal Value As Color)
            mGroupColor = Value
        End Set
    End Property

    Private mFitToContentsBeforePrinting As Boolean

    ''' <summary>
    '''     Maximizes the column widths to fit the content
    ''' </summary>
    ''' <value>
    ''' If a shrinking font is desired, the grid may grow thinner than is necessary
    ''' to fill the available space.  This allows a maximized grid so that the grid 
    ''' will expand to fit the available space.
    ''' </value>
    ''' <remarks>
    ''' Cannot set both FitToPage and FitToContentsBeforePrinting to TRUE
    ''' </remarks>
    Public Property FitToContentsBeforePrinting() As Boolean
        Get
            Return mFitToContentsBeforePrinting
        End Get
        Set(ByVal Value As Boolean)
            mFitToContentsBeforePrinting = Value
        End Set
    End Property

    ''' <summary>
    '''     Logo to be printed on the header
    ''' </summary>
    ''' <value>
    '''     Logo should be in Image type format
    ''' </value>
    Public Property Logo() As Image
        Get
            Return mpLogo
        End Get
        Set(ByVal Value As Image)
            mpLogo = Value
        End Set
    End Property

    ''' <summary>
    '''     Logo Size to be printed on the header
    ''' </summary>
    ''' <value>
    '''     Logo should be System.Drawing.Size
    ''' </value>
    Public Property LogoSize() As Size
        Get
            Return mSize
        End Get
        Set(ByVal Value As Size)
            mSize = Value
        End Set
    End Property


    Private mHeaderPrint As Boolean

    ''' <summary>
    '''     To print header or not
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintHeader() As Boolean
        Get
            Return mHeaderPrint
        End Get
        Set(ByVal Value As Boolean)
            mHeaderPrint = Value
        End Set
    End Property

    Private mFooterPrint As Boolean

    ''' <summary>
    '''     To print Footer or not
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintFooter() As Boolean
        Get
            Return mFooterPrint
        End Get
        Set(ByVal Value As Boolean)
            mFooterPrint = Value
        End Set
    End Property

    Private mColumnPrint As Boolean

    ''' <summary>
    '''     To print ColumnHeader or not
    ''' </summary>
    <System.ComponentModel.Browsable(True)> _
    Public Property PrintColumn() As Boolean
        Get
            Return mColumnPrint
        End Get
        Set(ByVal Value As Boolean)
            mColumnPrint = Value
        End Set
    End Property


    ''' <summary>
    '''     Margins of the page
    ''' </summary>
    ''' <value>
    '''     Uses system.drawing.Printing.Margins Class to set page Margin
    ''' </value>
    Public Property Margin() As Margins
        Get
            Return PrintDocument.DefaultPageSettings.Margins
        End Get
        Set(ByVal Value As Margins)
            PrintDocument.DefaultPageSettings.Margins = Value
        End Set
    End Property
#End Region

End Class
