Imports System.ComponentModel

''' <summary>
''' The editor of one column of a TreeListView: the control shown over the cell while a row is
''' edited, and the column's sort and print settings.
''' </summary>
Public Class ColumnControl
    Friend Sub New(ByVal header As ColumnHeader)
        Me.Header = header
    End Sub

    Public ReadOnly Property Header As ColumnHeader
    Public Property ControlType As WeltevelControlType
    Public Property Control As Control
    Public Property Sorting As Sorting
    Public Property Format As String = ""
    Public Property Printed As Boolean = True
    Public Property FixedWidth As Integer
    Public Property AddWidthToPrinter As Integer
    Public Property MinColumnPrintWidth As Integer
    Public Property MaxolumnPrintWidth As Integer = Integer.MaxValue

    Public ReadOnly Property ComboCTL As ComboBox
        Get
            Return TryCast(Control, ComboBox)
        End Get
    End Property

    Public ReadOnly Property MultiCombo As ComboBox
        Get
            Return TryCast(Control, ComboBox)
        End Get
    End Property
End Class

''' <summary>
''' One ColumnControl per column of the list, made on first use; Add gives a column its editor.
''' </summary>
Public Class ColumnControls
    Implements IEnumerable

    Private ReadOnly m_Owner As TreeListView
    Private ReadOnly m_Items As New Dictionary(Of ColumnHeader, ColumnControl)

    Friend Sub New(ByVal owner As TreeListView)
        m_Owner = owner
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As ColumnControl
        Get
            Return Item(m_Owner.Columns(index))
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal column As ColumnHeader) As ColumnControl
        Get
            Dim cc As ColumnControl = Nothing
            If Not m_Items.TryGetValue(column, cc) Then
                cc = New ColumnControl(column)
                m_Items.Add(column, cc)
            End If
            Return cc
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return m_Owner.Columns.Count
        End Get
    End Property

    ''' <summary>
    ''' Gives the column an editor of the type: a text box, check box, combo box or date/time
    ''' picker, hidden on the list until a row is edited. The editor writes its value back into the
    ''' edited row's cell.
    ''' </summary>
    Public Sub Add(ByVal column As ColumnHeader, ByVal type As WeltevelControlType)
        Dim cc As ColumnControl = Item(column)
        cc.ControlType = type
        Dim ctl As Control = Nothing
        Select Case type
            Case WeltevelControlType.TextBOX
                ctl = New TextBox
            Case WeltevelControlType.Numeric
                ctl = New NumericTextBoxWeltevel With {.Numeric = True}
            Case WeltevelControlType.CheckBox
                ctl = New CheckBox
            Case WeltevelControlType.ComobBox, WeltevelControlType.Combo, WeltevelControlType.MultiColumnCombo, WeltevelControlType.MultiCombo
                ctl = New ComboBox
            Case WeltevelControlType.DateTimePicker, WeltevelControlType.Date
                ctl = New DateTimePicker With {.Format = DateTimePickerFormat.Short}
            Case WeltevelControlType.Time
                ctl = New DateTimePicker With {.Format = DateTimePickerFormat.Time, .ShowUpDown = True}
        End Select
        If cc.Control IsNot Nothing Then m_Owner.Controls.Remove(cc.Control)
        cc.Control = ctl
        If ctl Is Nothing Then Return
        ctl.Visible = False
        ctl.Font = m_Owner.mEditCellFont
        ctl.Tag = cc
        AddHandler ctl.Validated, AddressOf m_Owner.Editor_Validated
        m_Owner.Controls.Add(ctl)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Dim lst As New List(Of ColumnControl)
        For Each c As ColumnHeader In m_Owner.Columns
            lst.Add(Item(c))
        Next
        Return lst.GetEnumerator()
    End Function
End Class

''' <summary>
''' Details list with in-cell editors per column (ColumnsControls), an add-new row, and rows that
''' fold under the row above them by their IndentCount (ShowHideNode). It raises the item events
''' that WeltevelListView reports.
''' </summary>
Public Class TreeListView
    Inherits ListView

    Protected mColumnsControls As ColumnControls
    Protected Friend mEditCellFont As Font
    Private m_AddNew As Boolean
    Private ReadOnly m_Folded As New Dictionary(Of ListViewItem, List(Of ListViewItem))

    Public Event ItemAdded(ByVal sender As Object, ByVal e As EventArgs)
    Public Event ItemDoubleClick(ByVal sender As Object, ByVal Item As ListViewItem)
    Public Event ItemDeleting(ByVal sender As Object, ByVal Item As ListViewItem, ByRef Cancel As Boolean)
    Public Event ItemDeleted(ByVal sender As Object, ByVal Item As ListViewItem)
    Public Event Printing(ByVal sender As Object, ByVal e As PrintEventArgs)

    Public Sub New()
        MyBase.New()
        mColumnsControls = New ColumnControls(Me)
        mEditCellFont = Font
    End Sub

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ColumnsControls As ColumnControls
        Get
            Return mColumnsControls
        End Get
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property MyColor As Color
    <DefaultValue(True)> _
    Public Property Searchable As Boolean = True
    <DefaultValue(True)> _
    Public Property Sortable As Boolean = True

    ''' <summary>
    ''' Whether the list keeps an entry row at its end for new records.
    ''' </summary>
    <DefaultValue(False)> _
    Public Overridable Property AddNew As Boolean
        Get
            Return m_AddNew
        End Get
        Set(ByVal value As Boolean)
            m_AddNew = value
        End Set
    End Property

    ''' <summary>
    ''' Appends the entry row when AddNew is on.
    ''' </summary>
    Protected Sub AddNewDataItem()
        If m_AddNew Then AddNewRegularItem()
    End Sub

    ''' <summary>
    ''' Appends an empty row with one blank cell per column.
    ''' </summary>
    Public Overridable Sub AddNewRegularItem()
        Dim lx As New ListViewItem("")
        For i As Integer = 1 To Columns.Count - 1
            lx.SubItems.Add("")
        Next
        Items.Add(lx)
        RaiseEventItemAdded(Me, EventArgs.Empty)
    End Sub

    Protected Overridable Sub Me_ItemActivate(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Folds or unfolds the rows under the selected row: the rows after it with a larger
    ''' IndentCount.
    ''' </summary>
    Protected Sub ShowHideNode()
        If SelectedItems.Count = 0 Then Return
        Dim node As ListViewItem = SelectedItems(0)
        Dim kids As List(Of ListViewItem) = Nothing
        BeginUpdate()
        Try
            If m_Folded.TryGetValue(node, kids) Then
                m_Folded.Remove(node)
                For i As Integer = 0 To kids.Count - 1
                    Items.Insert(node.Index + 1 + i, kids(i))
                Next
            Else
                kids = New List(Of ListViewItem)
                While node.Index + 1 < Items.Count AndAlso Items(node.Index + 1).IndentCount > node.IndentCount
                    Dim kid As ListViewItem = Items(node.Index + 1)
                    kids.Add(kid)
                    Items.Remove(kid)
                End While
                If kids.Count > 0 Then m_Folded.Add(node, kids)
            End If
        Finally
            EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Writes an editor's value into its column of the row being edited.
    ''' </summary>
    Friend Sub Editor_Validated(ByVal sender As Object, ByVal e As EventArgs)
        Dim ctl As Control = DirectCast(sender, Control)
        Dim cc As ColumnControl = TryCast(ctl.Tag, ColumnControl)
        If cc Is Nothing OrElse SelectedItems.Count = 0 Then Return
        Dim lx As ListViewItem = SelectedItems(0)
        Dim idx As Integer = cc.Header.Index
        If idx < 0 Then Return
        While lx.SubItems.Count <= idx
            lx.SubItems.Add("")
        End While
        If TypeOf ctl Is CheckBox Then
            lx.SubItems(idx).Text = If(DirectCast(ctl, CheckBox).Checked, "True", "")
        Else
            lx.SubItems(idx).Text = ctl.Text
        End If
    End Sub

    Protected Sub RaiseEventItemAdded(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ItemAdded(sender, e)
    End Sub
    Protected Sub RaiseEventItemDoubleClick(ByVal sender As Object, ByVal item As ListViewItem)
        RaiseEvent ItemDoubleClick(sender, item)
    End Sub
    Protected Sub RaiseEventItemDeleting(ByVal sender As Object, ByVal item As ListViewItem, ByRef cancel As Boolean)
        RaiseEvent ItemDeleting(sender, item, cancel)
    End Sub
    Protected Sub RaiseEventItemDeleted(ByVal sender As Object, ByVal item As ListViewItem)
        RaiseEvent ItemDeleted(sender, item)
    End Sub
    Protected Sub RaiseEventPrinting(ByVal sender As Object, ByVal e As PrintEventArgs)
        RaiseEvent Printing(sender, e)
    End Sub
End Class
