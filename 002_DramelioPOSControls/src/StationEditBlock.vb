' A Windows Forms editor for a POS printer station: it binds the station's fields, items list and
' printer control codes to its controls, and saves the station back through the station object.
' The constructors fill the lookup lists first and only then set CurrentStation, because the
' setter picks entries in those lists by matching text. Templates are read from an XML file beside
' the executable through a thread that marshals the work back to the UI thread; choosing a
' template copies its feed, width and code settings into the current station. The waitloading flag
' shared with the code-type handler keeps it from running while the lists are being filled.
Imports Dramelio.Catalog
Imports Dramelio.interfaces
Imports Dramelio.Common.Services
Imports Dramelio.POS.UI.Forms

Public Class StationEditBlock
    Inherits BaseAdminEditControl
    ''' <summary>
    ''' Backing field for CurrentStation; it stays Nothing until a constructor assigns a station
    ''' with a connection string set.
    ''' </summary>
    Private m_CurrentStation As Station
    ''' <summary>
    ''' File name only; AsyncLoading joins it to Application.StartupPath to find the template XML.
    ''' </summary>
    Private Const templateFilePath As String = "printer.ga"


    Public Property CurrentStation() As Station
        Get
            Return m_CurrentStation
        End Get
        Set(ByVal value As Station)
            ' With an empty ConnectionString the assigned station is ignored, so the backing field
            ' and bindings keep their previous state.
            If ConnectionString = "" Then
            Else
                ' Assigning Nothing leaves the current station and every control as they were.
                If value Is Nothing Then Exit Property
                Dim i As Integer
                Try
                    m_CurrentStation = value
                    ' StationBS drives the bound boxes (name, line width, feed lines, type);
                    ' StationItemsBS drives the items grid.
                    StationBS.DataSource = m_CurrentStation

                    StationItemsBS.DataSource = m_CurrentStation.Items
                    ' cboType holds the StationType values filled in LoadInterface, so the
                    ' station's type is found by comparing text.
                    For i = 0 To cboType.Items.Count - 1
                        If cboType.Items(i).ToString = value.Type.ToString Then
                            cboType.SelectedIndex = i
                            Exit For
                        End If
                    Next

                    ' The index is cleared first so a path matching no installed printer can be
                    ' detected below. If several entries match, the last one is selected.
                    cboPrinters.SelectedIndex = -1
                    For i = 0 To cboPrinters.Items.Count - 1
                        If cboPrinters.Items(i).ToString = value.PrinterPath Then cboPrinters.SelectedIndex = i
                    Next
                    ' A network or custom path not in the printer list is still shown by putting
                    ' it in the combo's text, where Save reads it back.
                    If cboPrinters.SelectedIndex = -1 Then
                        cboPrinters.Text = value.PrinterPath
                    End If
                    CDSCutCodeList.Codes = value.CutCodeList
                    CDSCutCodeList.PrinterPath = value.PrinterPath
                    ' Arial 8 is the fallback when the station's font name or size cannot make a
                    ' Font; that failure is swallowed.
                    Dim fnt As Font = New Font("Arial", 8)
                    Try
                        fnt = New Font(CurrentStation.FontName, CurrentStation.FontSize)
                    Catch ex As Exception

                    End Try
                    If fnt IsNot Nothing AndAlso fnt.Name IsNot Nothing Then
                        btnSelFont.Text = fnt.Name & " " & fnt.Size
                    End If
                    ObjectItemID = value.StationID
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex)
                End Try
            End If
        End Set
    End Property

    Public Sub Save()
        ' cboPrinters is not data-bound, so its text, including a typed path, is copied to the
        ' station only here; so is the name box's text, which an admin list's editor does not push.
        CurrentStation.PrinterPath = cboPrinters.Text
        CurrentStation.StationName = txtName.Text
        CurrentStation.Save()
    End Sub

    Private Sub StationEditBlock_ObjectItemIDChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ObjectItemIDChanged
        CurrentStation = New Station(ObjectItemID)
    End Sub

    Private Sub SaveClose_Click(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Save()
        ' A keyboard form closes itself after the save; an admin list's window stays open.
        If Not IsListEditControl Then ParentForm.Dispose()
    End Sub

    Private Sub SaveNew_Click(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        ' This saves the station; the editor's window stays open with a new station (ID 0).
        Save()
        CurrentStation = New Station(0)
    End Sub

    Private Sub Me_CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        ParentForm.Dispose()

    End Sub
#Region "Loading templates"
    ''' <summary>
    ''' Returns without a connection string; otherwise shows the export button and starts template
    ''' loading on a separate thread.
    ''' </summary>
    Private Sub LoadingTemplates()
        If ConnectionString = "" Then
            Exit Sub
        End If

        btnExport.Visible = True

        cboTemps.SelectedIndex = 0
        ' Reading Handle forces the combo's window handle to exist, so InvokeRequired in
        ' AsyncLoading can tell which thread it is on.
        Dim hTemps As IntPtr = cboTemps.Handle
        Dim thLoadTemplates As Threading.Thread = GetNewThread(AddressOf AsyncLoading)
        thLoadTemplates.Start()

    End Sub

    ''' <summary>
    ''' Runs once on the worker thread only to re-invoke itself on the UI thread, then does the real
    ''' load there, because the combo may only be touched by its owner thread. A failure while
    ''' invoking ends the load silently.
    ''' </summary>
    Private Sub AsyncLoading()
        If ConnectionString = "" Then
            Exit Sub
        End If
        Try

            If cboTemps.InvokeRequired Then

                Dim Del As New BaseControl.CommonDelegate(AddressOf AsyncLoading)

                If True Then
                    cboTemps.Invoke(Del)
                    Return
                End If
            End If
        Catch ex As Exception
            Return

        End Try

        Try
            Dim strFileName As String
            strFileName = Application.StartupPath & "\" & StationEditBlock.templateFilePath
            Dim dtTemplates As DataTable
            ' Dir gives an empty result when the file is missing, in which case the first combo
            ' entry is replaced with a message instead.
            If Not Dir(strFileName) = "" Then
                dtTemplates = New DataTable
                dtTemplates.ReadXml(strFileName)
                ' The placeholder row leaves StationID as DBNull, which
                ' cboTemps_SelectedIndexChanged uses to ignore it.
                Dim drRow As DataRow = dtTemplates.NewRow
                drRow("StationName") = "(Select Template)"
                dtTemplates.Rows.InsertAt(drRow, 0)
                cboTemps.DataSource = dtTemplates
                cboTemps.DisplayMember = "StationName"
                cboTemps.ValueMember = "StationID"
                cboTemps.SelectedIndex = 0
            Else

                cboTemps.Items(0) = "File Not Found"
            End If
        Catch ex As Exception
            cboTemps.Items(0) = "Error Loading Templates"
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' LoadInterface must run before CurrentStation is set, since the setter selects type and
    ''' printer entries from the lists it fills.
    ''' </summary>
    Public Sub New()
        waitloading = False
        InitializeComponent()
        LoadInterface()
        LoadingTemplates()
        CurrentStation = New Station
        TitleText = "Station"
        IsModal = True
    End Sub

    ''' <summary>
    ''' Fills the item, type, printer and code-type lists; nothing is loaded when there is no
    ''' connection string.
    ''' </summary>
    Private Sub LoadInterface()
        If ConnectionString = "" Then
            Exit Sub
        End If
        ' The bound boxes follow the station once they have this editor's binding context, which
        ' under Mono the editor makes when first asked (it is built before it is on a form).
        For Each bound As Control In {txtName, txtLineWidth, txtFeedNo, cboType}
            bound.BindingContext = Me.BindingContext
        Next
        Dim items As New ItemsCollection
        items.Load(0)
        ItemsBs.DataSource = items
        UI.CommonPOSTools.GetEnumValues(GetType(StationType), cboType)
        Dim printdocu As Printing.PrintDocument
        printdocu = New Printing.PrintDocument
        Dim i As Integer

        For i = 0 To Printing.PrinterSettings.InstalledPrinters.Count - 1
            cboPrinters.Items.Add(Printing.PrinterSettings.InstalledPrinters(i).ToString)
        Next
        ' The order of these entries is the index order handled by
        ' cboCodeType_SelectedIndexChanged, so an added or moved entry needs the matching Case
        ' changed there.
        cboCodeType.Items.Add("Cut Codes")
        cboCodeType.Items.Add("Open Codes")
        cboCodeType.Items.Add("Header/Footer Font Codes")
        cboCodeType.Items.Add("Items Font Codes")
        cboCodeType.Items.Add("Comment Font Codes")
        cboCodeType.Items.Add("Reset Font Codes")
        cboCodeType.Items.Add("Ticket Font Codes")
        cboCodeType.Items.Add("Credit Card Header Font Codes")
        cboCodeType.Items.Add("Credit Card Font Codes")
        ' The flag stops the code-type handler during this selection, when CurrentStation has not
        ' been assigned yet.
        waitloading = True
        cboCodeType.SelectedIndex = 0
        waitloading = False
    End Sub

    ''' <summary>
    ''' Same setup as the parameterless constructor, but loads the existing station with this ID.
    ''' </summary>
    Public Sub New(ByVal StationID As Integer)
        waitloading = False
        InitializeComponent()
        LoadInterface()
        LoadingTemplates()
        CurrentStation = New Station(StationID)

    End Sub


    ''' <summary>
    ''' New grid rows start with 1 in their first cell.
    ''' </summary>
    Private Sub gvItems_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)
        e.Row.Cells(0).Value = 1

    End Sub
    Private Sub gvItems_UserAddedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)


    End Sub

    ''' <summary>
    ''' Called by the items menu for a chosen item: adds it to the station, closes the selector's
    ''' form and rebinds the grid so the new item appears.
    ''' </summary>
    Private Sub item_Clicked(ByVal sender As Object, ByVal qty As Integer, ByVal itemid As Integer)
        Dim uc As Control = CType(sender, Control)
        Dim itm As New LineItemStation
        itm.Load(itemid)
        CurrentStation.Items.Add(itm)
        uc.FindForm().Dispose()
        StationItemsBS.DataSource = CurrentStation.Items
    End Sub
    ''' <summary>
    ''' Items are added through item_Clicked while the selector is open; the dialog result itself is
    ''' not used.
    ''' </summary>
    Private Sub btnAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddItem.Click
        Dim bottomMenu As New SelectorBLK
        bottomMenu.Type = UI.SelectionListType.Multiple
        Dim ucItemsMenu As New ItemsMenuBlock
        ucItemsMenu.LoadCategories()
        AddHandler ucItemsMenu.LineItem_Clicked, AddressOf item_Clicked
        ucItemsMenu.Dock = DockStyle.Fill
        ' Loaded now, or the selector clears its controls, the menu too, when it is shown.
        bottomMenu.LoadControls()
        bottomMenu.Controls.Add(ucItemsMenu)

        If bottomMenu.ShowInform(True) = DialogResult.OK Then
        End If
    End Sub

    ''' <summary>
    ''' Cancelling keeps the grid from raising its default error dialog for bad cell values.
    ''' </summary>
    Private Sub gvItems_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Builds an unsaved order with ten copies of the default item, priced 10, 20 up to 100 (i *
    ''' 10), and prints it through the current station as a check.
    ''' </summary>
    Private Sub btnTestPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestPrint.Click
        Try
            Dim testOrder As New POS.Tables.POSOrder
            testOrder.PersonName = "Test Guest Name"
            testOrder.GuestCount = 1
            testOrder.Employees.Add(Common.Services.CurrentUser.ID, False)
            Dim Caseitem As Order.OrderItems.CaseItem
            Dim lineitm As LineItem = Catalog.ItemsCollection.GetDefaultItem(LineItemType.Item)

            For i As Integer = 1 To 10
                Caseitem = New Order.OrderItems.CaseItem(testOrder)
                Caseitem.LineItemID = lineitm.ID
                Caseitem.DisplayName = "Test Item "
                Caseitem.Qty = 1
                Caseitem.ExtendedPrice = i * 10
                testOrder.Items.Add(Caseitem)

            Next
            Dim Customparam As New Dictionary(Of String, Object)
            Customparam.Add("Table ", "Test Table")
            POSPrinter.PrintCheck(testOrder, CurrentStation, Customparam, True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnTestDrawer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestDrawer.Click
        Try
            CurrentStation.OpenDrawer()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' True while LoadInterface sets the first code type, so the handler below returns at once.
    ''' </summary>
    Dim waitloading As Boolean
    ''' <summary>
    ''' Shows in the shared code-list control the station's list that matches the chosen code type,
    ''' then points it at the station's printer path.
    ''' </summary>
    Private Sub cboCodeType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCodeType.SelectedIndexChanged
        If waitloading Then Exit Sub
        Select Case cboCodeType.SelectedIndex
            Case 0
                CDSCutCodeList.Codes = CurrentStation.CutCodeList
            Case 1
                CDSCutCodeList.Codes = CurrentStation.OpenDrawerCodeList
            Case 2
                CDSCutCodeList.Codes = CurrentStation.HeaderFontCodeList
            Case 3
                CDSCutCodeList.Codes = CurrentStation.ItemsFontCodeList
            Case 4
                CDSCutCodeList.Codes = CurrentStation.CommentCodeList
            Case 5
                CDSCutCodeList.Codes = CurrentStation.ResetFontCodeList
            Case 6
                CDSCutCodeList.Codes = CurrentStation.TicketFontCodes
            Case 7
                CDSCutCodeList.Codes = CurrentStation.CCHeaderCodeList
            Case 8
                CDSCutCodeList.Codes = CurrentStation.CCCodesList
        End Select

        CDSCutCodeList.PrinterPath = CurrentStation.PrinterPath
        ' Refreshes the code grid, since the binding source is not told on its own that Codes now
        ' refers to another list.
        CDSCutCodeList.CodeListBs.ResetBindings(False)


    End Sub

    ''' <summary>
    ''' Writes every row of the Stations table, with its schema so ReadXml can rebuild the columns,
    ''' to printer.ga.exp in the executable's folder.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim dtTemplates As New DataTable("StationsTemplate")
        Try
            Dramelio.Data.Tools.DbTools.Fill(dtTemplates, "Select * from Stations ", ConnectionString)
            dtTemplates.WriteXml(Application.StartupPath & "\printer.ga.exp", XmlWriteMode.WriteSchema)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try


    End Sub

    ''' <summary>
    ''' String entries such as the error messages, and the placeholder row with no StationID, are
    ''' skipped; a real template overwrites the station's feed lines, line width and all nine code
    ''' lists.
    ''' </summary>
    Private Sub cboTemps_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTemps.SelectedIndexChanged

        Try

            If Not TypeOf cboTemps.SelectedItem Is DataRowView Then Exit Sub
            Dim drw As DataRowView = cboTemps.SelectedItem
            If IsDBNull(drw("StationID")) OrElse CInt(drw("StationID")) = 0 Then Exit Sub


            CurrentStation.ExtrFeedLines = CInt(drw("ExtrFeedLines"))
            CurrentStation.LineWidth = CInt(drw("LineWidth"))
            CurrentStation.SetCodes(drw("OpenDrawerCodesList").ToString, drw("CutCodesList").ToString, drw("ItemsFontCodeList").ToString, drw("CommentFontCodeList").ToString, drw("CCFontCodeList").ToString, drw("CCHeaderFontCodeList").ToString, drw("ResetFontCodeList").ToString, drw("TicketFontCodeList").ToString, drw("HeaderFontCodeList").ToString)
            ' Pushes the changed values into the bound boxes, and the next call redisplays the
            ' code list for the chosen type.
            StationBS.ResetBindings(False)
            cboCodeType_SelectedIndexChanged(cboCodeType, e)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try


    End Sub

    Private Sub StationEditBlock_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Validating

    End Sub

    ''' <summary>
    ''' Opens a font dialog starting from the station's font (Arial 8 when that cannot be built) and
    ''' stores the choice. The size is stored through CInt, so 9.75 points becomes 10.
    ''' </summary>
    Private Sub btnSelFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelFont.Click

        Dim frm As System.Windows.Forms.FontDialog
        frm = New FontDialog
        Dim fnt As New Font("Arial", 8)
        Try

            fnt = New Font(CurrentStation.FontName, CurrentStation.FontSize)
        Catch ex As Exception

        End Try
        frm.Font = fnt
        Try
            frm.ShowDialog()
            CurrentStation.FontName = frm.Font.Name
            CurrentStation.FontSize = CInt(frm.Font.Size)
            btnSelFont.Text = frm.Font.Name & " " & frm.Font.Size

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try


    End Sub
End Class
