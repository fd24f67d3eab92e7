' Shows a company's address book entries in a grid, filtered by contact type and then narrowed by
' free-text search. Choosing a type in the filter combo reloads the shared table `dt` from the
' database, and typing in the search box filters that table in memory without going back to the
' server. The `suspendseach` flag stops the search handler from running while a reload clears the
' search box. After each bind, the grid hides its key and join columns.
Imports System.ComponentModel
Imports Dramelio.POS.Controls
Imports Dramelio.Data.Tools
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class AddressBook

    Dim dt As New DataTable

#Region "Methods"
    ''' <summary>
    ''' Suppliers join to CompaniesObjects and every other type joins to CompaniesAccounts; both
    ''' joins restrict rows to the current company and the given item type. Because the query
    ''' selects `*`, the joined table's columns also reach the grid.
    ''' </summary>
    Private Sub ShowList(ByVal type As ContactInfoType)
        Try
            ' Set before clearing `txtSearch`, so its TextChanged handler returns early instead of
            ' filtering a half-loaded list; `Finally` clears it even on failure.
            suspendseach = True
            Dim str As String = BaseSQl
            If type <> ContactInfoType.Supplier Then
                str &= "   INNER JOIN CompaniesAccounts CA  ON  AB.Itemid = ca.CompanyAccountID And CompanyID =" & Services.CurrentCompanyID & " And ab.itemTYPE=" & CType(type, Integer)
            Else
                str &= "   INNER JOIN CompaniesObjects CA  ON  ab.itemid = ca.CompanyObjectID  AND ab.itemTYPE =" & CType(type, Integer) & " And CompanyID =" & Services.CurrentCompanyID
            End If
            ' Replaces `dt` instead of refilling it, so later searches filter only this type's
            ' rows.
            dt = New DataTable
            DbTools.Fill(dt, str, Services.ConnectionString)
            gvBook.DataSource = dt
            txtSearch.Text = ""
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            suspendseach = False
        End Try
    End Sub

#End Region

    Private ReadOnly Property BaseSQl() As String
        Get
            ' Builds Full Name and Address by joining the non-null parts, each followed by a
            ' space, so missing parts leave no gaps.
            Return "Select * from (SELECT      ISNULL(FirstName +' ' ,'')  +  ISNULL(MiddleName + ' ' ,'') + ISNULL(LastName + ' ' ,'') AS [Full Name], Phone, Fax, Email, ISNULL(Addr1+ ' ', '' ) + ISNULL(Addr2+ ' ',   '')    +  ISNULL(Addr3+ ' ',   '') + ISNULL(Addr4+ ' ',   '')    + ISNULL(Addr5+ ' ',   '') + ISNULL(City+ ' ',   '') + ISNULL(ZipCode+ ' ',  '') + ISNULL(State+ ' ',  '')  + ISNULL(Country+ ' ', '')  AS Address, Notes, Type, ItemType, ItemID             FROM dbo.AddressBook) ab "
        End Get
    End Property
#Region "Constructors"
    Public Sub New()
        ' This call is required by the designer.

        InitializeComponent()
        cboFilterBy.Combo.Items.Add(ContactInfoType.Company)
        cboFilterBy.Combo.Items.Add(ContactInfoType.Customer)
        cboFilterBy.Combo.Items.Add(ContactInfoType.Employee)
        cboFilterBy.Combo.Items.Add(ContactInfoType.Contact)
        cboFilterBy.Combo.Items.Add(ContactInfoType.Shipper)
        cboFilterBy.Combo.Items.Add(ContactInfoType.Supplier)
        cboFilterBy.Combo.DropDownStyle = ComboBoxStyle.DropDownList
        AddHandler txtSearch.TextBox.TextChanged, AddressOf txtSearch_TextChanged
        AddHandler cboFilterBy.Combo.SelectedIndexChanged, AddressOf cboFilter_SelectedIndexChanged

        ' Add any initialization after the InitializeComponent() call.
        cboType.SelectedIndex = 0
    End Sub


#End Region

#Region "  Events Sub  "
    Private Sub cboFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim hasError As Boolean = False
        Dim index As ContactInfoType
        Try
            ' The selected item's text is parsed back to the enum value that the constructor added
            ' to the combo.
            index = (CType(System.Enum.Parse(GetType(ContactInfoType), CStr(cboFilterBy.SelectedItem)), ContactInfoType))
        Catch ex As Exception
            hasError = True
        End Try

        Try
            ShowList(index)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Dim suspendseach As Boolean
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If suspendseach Then Return
        Try
            Dim SearchCriteria As String = "[Full Name]"
            Dim SearchCriteria2 As String = Nothing
            ' Index 0 (or anything unmatched) searches Full Name; 1 searches Phone or Fax; 2
            ' searches Address; 3 searches Email.
            If cboType.SelectedIndex = 1 Then
                SearchCriteria = "Phone"
                SearchCriteria2 = "Fax"
            ElseIf cboType.SelectedIndex = 2 Then
                SearchCriteria = "Address"
            ElseIf cboType.SelectedIndex = 3 Then
                SearchCriteria = "Email"
            End If
            ' Quotes are doubled and *, %, [ and ] are bracketed, so the text stays literal in the
            ' Select expression. For example, O'Brien becomes '%O''Brien%' and 5*2 becomes '%5[*]2%'.
            Dim strText As String = Dramelio.Controls.ComboBoxWeltevel.EscapeLikeValue(txtSearch.Text.Trim.Replace("'", "''"))
            Dim strfilter As String = SearchCriteria & " Like '%" & strText & "%'"
            ' In VB, `Nothing <> ""` is False, so only the Phone choice adds the Fax clause,
            ' giving for example `Phone Like '%555%' or Fax Like '%555%'`.
            If SearchCriteria2 <> "" Then strfilter &= " or " & SearchCriteria2 & " Like '%" & strText & "%'"
            ' `dt` has no columns until a filter type has loaded it, so this catches searching
            ' before any list is shown.
            If Not dt.Columns.Contains(SearchCriteria.Replace("[", "").Replace("]", "")) Then
                GAMsgBox.ShowMsgbox("Please Select The Filter Type", MsgBoxStyle.Information)
                Return
            End If
            Dim ROWS As DataRow() = dt.Select(strfilter)
            Dim NEWdT As New DataTable
            ' Copying and then clearing keeps the schema, so matched rows can be added by value
            ' while `dt` stays whole for the next search.
            NEWdT = dt.Copy
            NEWdT.Rows.Clear()
            For Each dr As DataRow In ROWS
                NEWdT.Rows.Add(dr.ItemArray)
            Next
            gvBook.DataSource = NEWdT

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub

    Private Sub gvBook_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles gvBook.DataBindingComplete
        ' Column 0 is Full Name, which takes the spare width.
        gvBook.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        gvBook.Columns("Type").Visible = False
        gvBook.Columns("ItemType").Visible = False
        gvBook.Columns("ItemID").Visible = False
        gvBook.Columns("CompanyID").Visible = False
        ' These join columns exist only for one of the two joins in `ShowList`, so each is hidden
        ' only if present.
        If gvBook.Columns("CompanyAccountID") IsNot Nothing Then gvBook.Columns("CompanyAccountID").Visible = False
        If gvBook.Columns("CompanyObjectID") IsNot Nothing Then gvBook.Columns("CompanyObjectID").Visible = False
        If gvBook.Columns("CompanyObjectType") IsNot Nothing Then gvBook.Columns("CompanyObjectType").Visible = False
    End Sub
#End Region
End Class
