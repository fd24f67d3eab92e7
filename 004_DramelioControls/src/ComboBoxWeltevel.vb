''' <summary>
''' A ComboBox that opens its list on entry and closes it on leaving. While it has no DataSource, it
''' refills its items as the user types, using rows of DataTable whose DataField column starts with
''' the typed text. Filtering needs both DataTable and DataField set, and Translate is passed on to
''' the CtlTranslator built around this control.
''' </summary>
Public Class ComboBoxWeltevel
    Inherits ComboBox
    Public ctlTransLator As New CtlTranslator(Me)
    Sub New()
        InitializeComponent()
        Me.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AutoCompleteSource = Windows.Forms.AutoCompleteSource.ListItems
    End Sub

    Public Sub Translate(ByVal Arabic As Boolean)
        ctlTransLator.Translate(Arabic)
    End Sub

    Private mDataField As String = ""
    Public Property DataField() As String
        Get
            Return mDataField
        End Get
        Set(ByVal value As String)
            mDataField = value
        End Set
    End Property
    Private mDataTable As DataTable
    Public Property DataTable() As DataTable
        Get
            Return mDataTable
        End Get
        Set(ByVal value As DataTable)
            mDataTable = value
        End Set
    End Property

    Private Sub ComboBoxWeltevel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If Not DroppedDown Then DroppedDown = True
    End Sub

    Private Sub ComboBoxWeltevel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        DroppedDown = False
    End Sub

    Private Sub ComboBoxWeltevel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        If mDataTable Is Nothing Then
            Exit Sub
        End If
        If DataSource IsNot Nothing OrElse Me.Text = "" OrElse mDataField.Trim.ToLower = "" Then
            Exit Sub
        End If
        Items.Clear()
        ' Quotes are doubled for the filter literal, and the wildcards are then bracketed. For
        ' example, typing 50% on field Name gives Name Like '50[%]%'.
        Dim rows() As DataRow = mDataTable.Select(DataField + " Like '" + EscapeLikeValue(Text.Trim.Replace("'", "''")) + "%'")
        For Each item As DataRow In rows
            Items.Add(item(DataField))
        Next
    End Sub

    ''' <summary>
    ''' Wrapping *, %, [ and ] in brackets makes a DataTable Like filter match them literally.
    ''' </summary>
    Public Shared Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function
End Class
