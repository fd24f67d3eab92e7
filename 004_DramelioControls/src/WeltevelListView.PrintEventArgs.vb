''' <summary>
''' PrintEventArgs hands an event handler the print settings of a WeltevelListView. Every property
''' reads and writes straight through to the parent's PrintAdapter, or to that adapter's
''' PrintDocument.DefaultPageSettings, and the class stores nothing except the parent reference. A
''' change made through this object therefore reaches the adapter immediately, and reading a
''' property always shows the adapter's current value.
''' </summary>
Public Class PrintEventArgs
    ''' <summary>
    ''' The constructor sets this reference once. Each property then looks up Parent.PrintAdapter
    ''' again on every access rather than caching it.
    ''' </summary>
    Dim Parent As WeltevelListView
    Sub New(ByVal Prt As WeltevelListView)
        Me.Parent = Prt

    End Sub

    Public Property FooterText() As String
        Get
            Return Me.Parent.PrintAdapter.FooterText
        End Get
        Set(ByVal value As String)
            Me.Parent.PrintAdapter.FooterText = value
        End Set
    End Property

    ''' <summary>
    ''' Orientation is stored on the document's default page settings, not on the adapter, so it
    ''' applies to every page that starts from those defaults.
    ''' </summary>
    Public Property LandScape() As Boolean
        Get
            Return Me.Parent.PrintAdapter.PrintDocument.DefaultPageSettings.Landscape
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.PrintDocument.DefaultPageSettings.Landscape = value
        End Set
    End Property
    Public Property FitToPage() As Boolean
        Get
            Return Me.Parent.PrintAdapter.FitToPage
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.FitToPage = value
        End Set
    End Property

    Public Property HeaderText() As String
        Get
            Return Me.Parent.PrintAdapter.HeaderText
        End Get
        Set(ByVal value As String)
            Me.Parent.PrintAdapter.HeaderText = value
        End Set
    End Property
    ''' <summary>
    ''' The names differ between the two classes: HeaderLeftText here reads and writes the adapter's
    ''' HeaderTextLeft.
    ''' </summary>
    Public Property HeaderLeftText() As String
        Get
            Return Me.Parent.PrintAdapter.HeaderTextLeft
        End Get
        Set(ByVal value As String)
            Me.Parent.PrintAdapter.HeaderTextLeft = value
        End Set
    End Property
    Public Property HeaderRightText() As String
        Get
            Return Me.Parent.PrintAdapter.HeaderTextRight
        End Get
        Set(ByVal value As String)
            Me.Parent.PrintAdapter.HeaderTextRight = value
        End Set
    End Property

    ''' <summary>
    ''' This class does no range check on the gutter and passes any integer on to the adapter.
    ''' </summary>
    Public Property CellGutter() As Integer
        Get
            Return Me.Parent.PrintAdapter.CellGutter
        End Get
        Set(ByVal value As Integer)
            Me.Parent.PrintAdapter.CellGutter = value
        End Set
    End Property
    Public Property Grouping() As Boolean
        Get
            Return Me.Parent.PrintAdapter.Grouping
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.Grouping = value
        End Set
    End Property
    Public Property GroupFont() As System.Drawing.Font
        Get
            Return Me.Parent.PrintAdapter.GroupFont
        End Get
        Set(ByVal value As System.Drawing.Font)
            Me.Parent.PrintAdapter.GroupFont = value
        End Set
    End Property
    Public Property PrintHeader() As Boolean
        Get
            Return Me.Parent.PrintAdapter.PrintHeader
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.PrintHeader = value
        End Set
    End Property
    Public Property PrintFooter() As Boolean
        Get
            Return Me.Parent.PrintAdapter.PrintFooter
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.PrintFooter = value
        End Set
    End Property
    ''' <summary>
    ''' PrintColumnHeader here maps to the adapter's PrintColumn.
    ''' </summary>
    Public Property PrintColumnHeader() As Boolean
        Get
            Return Me.Parent.PrintAdapter.PrintColumn
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.PrintColumn = value
        End Set
    End Property
    ''' <summary>
    ''' Like LandScape, Margins goes to DefaultPageSettings rather than to a field on the adapter.
    ''' </summary>
    Public Property Margins() As System.Drawing.Printing.Margins
        Get
            Return Me.Parent.PrintAdapter.PrintDocument.DefaultPageSettings.Margins
        End Get
        Set(ByVal value As System.Drawing.Printing.Margins)
            Me.Parent.PrintAdapter.PrintDocument.DefaultPageSettings.Margins = value
        End Set
    End Property

    Public Property FitToContentsBeforePrinting() As Boolean
        Get
            Return Me.Parent.PrintAdapter.FitToContentsBeforePrinting
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.FitToContentsBeforePrinting = value
        End Set
    End Property
    Public Property GroupBoxColor() As System.Drawing.Color
        Get
            Return Me.Parent.PrintAdapter.GroupBoxColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            Me.Parent.PrintAdapter.GroupBoxColor = value
        End Set
    End Property
    ''' <summary>
    ''' This property passes straight through to the adapter, like all the others.
    ''' </summary>
    Public Property PrintBackGround() As Boolean
        Get
            Return Me.Parent.PrintAdapter.PrintBackGround
        End Get
        Set(ByVal value As Boolean)
            Me.Parent.PrintAdapter.PrintBackGround = value
        End Set
    End Property
End Class
