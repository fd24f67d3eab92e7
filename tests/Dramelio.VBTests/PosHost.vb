Imports System.Threading
Imports Dramelio.Catalog
Imports Dramelio.POS.Controls
Imports Dramelio.POS.UI.Forms
Imports Xunit

''' <summary>
''' The POS screens as the program hosts them (013 frmMain and frmHome): the seeded admin logged in
''' (PIN "1") against the SQL Server stand-in (POS_CONNECTION_STRING), an MDI main window, and a home
''' screen holding the table layout. Everything runs on one UI thread, where the modal dialogs the
''' screens open are answered by WhenOpen; message boxes are answered OK (or Yes) and their text kept.
''' </summary>
Friend Module PosHost
    Friend ReadOnly Messages As New List(Of String)
    Friend Layout As TableLayout
    ''' <summary>
    ''' A menu page (the order screen shows Symbol categories) with one item that has a modifier,
    ''' made before the order screen first loads the menu.
    ''' </summary>
    Friend MenuItem, MenuModifier, MenuSide As LineItem
    Private ui As Control
    Private posThread As UiThread

    ''' <summary>
    ''' Runs the test body on the POS thread. That thread handles window messages only while a body
    ''' runs (its dialogs, DoEvents), so it draws nothing while other tests use Windows Forms.
    ''' </summary>
    Friend Sub Run(ByVal body As Action)
        If posThread Is Nothing OrElse posThread.Stuck Then
            ' The controls' thread uses Windows Forms first (see OnUiThread).
            OnUiThread(Sub() Return)
            posThread = New UiThread(AddressOf SetUpThread) With {.Keep = Function(f) f Is POSForms.m_GlobalMDIParent OrElse f.IsMdiChild}
            Layout = Nothing
        End If
        posThread.Run(Sub()
                          Messages.Clear()
                          If Layout Is Nothing Then Start()
                          body()
                      End Sub, Function() String.Join(" | ", Messages))
    End Sub

    Private Sub SetUpThread()
        ui = New Control
        ui.CreateControl()
        WindowsFormsSynchronizationContext.AutoInstall = False
        SynchronizationContext.SetSynchronizationContext(New UiContext)
        AddHandler Application.ThreadException, Sub(s, e) Messages.Add(e.Exception.ToString())
    End Sub

    ''' <summary>
    ''' Work finished off the UI thread (the screens' background workers) comes back on this thread;
    ''' Mono's own context sends it to the controls' thread (ControlsTestHost.OnUiThread).
    ''' </summary>
    Private Class UiContext
        Inherits SynchronizationContext
        Public Overrides Sub Post(ByVal d As SendOrPostCallback, ByVal state As Object)
            ui.BeginInvoke(d, state)
        End Sub
        Public Overrides Sub Send(ByVal d As SendOrPostCallback, ByVal state As Object)
            ui.Invoke(d, state)
        End Sub
    End Class

    Private Sub Start()
        Dramelio.Data.DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING")
        Assert.False(String.IsNullOrEmpty(Dramelio.Data.DataCon.ConnectionString), "POS_CONNECTION_STRING is not set")
        Dramelio.Common.Services.ConnectionString = Dramelio.Data.DataCon.ConnectionString
        Dramelio.Common.Services.CurrentCompanyID = 1
        Assert.NotNull(Dramelio.Model.Employees.Employee.AuthnicateUser("1"))
        Call New Dramelio.POS.SetupChecker().Install()
        ' The tip-card and gift-card payment methods, added when the database lacks them, before
        ' the payment screen lists the methods.
        For Each type In {Dramelio.Payments.PaymentOptionType.TipCard, Dramelio.Payments.PaymentOptionType.GiftCard}
            If Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(type) Is Nothing Then Call New Dramelio.Payments.PaymentOption With {.Name = type.ToString(), .PaymentType = type}.Save()
        Next
        Dramelio.Data.Common.PrefItem.saveValue("x_url", If(Environment.GetEnvironmentVariable("CARD_GATEWAY_URL"), "http://127.0.0.1:8765/"), 1)
        ' This till's receipt printer; the printer stand-in (stubs/WinSpool) files what it prints.
        Environment.SetEnvironmentVariable("POS_PRINTER_DIR", IO.Path.Combine(IO.Path.GetTempPath(), Unique("printers")))
        Dim receipts As New Station With {.StationName = Unique("r"), .PrinterPath = Unique("receipts"), .LineWidth = 40}
        receipts.Save()
        Dramelio.Common.thisMachineSettings.RecieptStationID = receipts.StationID
        Dim cat As New Category With {.Name = Unique("c"), .Code = Unique("k"), .Type = CategoryType.Symbol}
        cat.Save()
        MenuModifier = New LineItem With {.Name = Unique("m"), .BasePrice = 1.5D, .Type = LineItemType.NonInventoryItem}
        MenuModifier.Save()
        MenuItem = New LineItem With {.Name = Unique("i"), .BasePrice = 10, .CategoryID = cat.CategoryID, .Type = LineItemType.NonInventoryItem}
        MenuItem.Save()
        MenuSide = New LineItem With {.Name = Unique("s"), .BasePrice = 4, .CategoryID = cat.CategoryID, .Type = LineItemType.NonInventoryItem}
        MenuSide.Save()
        MenuItem.Children.Add(MenuModifier)
        MenuItem.Save()
        Dim shell As New frmBaseMDI With {.IsMdiContainer = True, .Size = New Size(1024, 740)}
        POSForms.m_GlobalMDIParent = shell
        shell.Show()
        Dim home As New frmMasterChild
        Layout = New TableLayout With {.Mode = LayoutMode.UseTable, .Dock = DockStyle.Fill}
        home.Controls.Add(Layout)
        POSForms.m_HomeForm = home
        POSForms.GoBackToHome()
        Dim boxes As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler boxes.Tick, Sub()
                                   For Each b In Application.OpenForms.OfType(Of GAMsgBox)().Where(Function(x) x.Visible).ToList()
                                       Messages.Add(b.Message)
                                       Raise(Named(Of Button)(b, "btnOK"), "OnClick", EventArgs.Empty)
                                   Next
                               End Sub
        boxes.Start()
    End Sub

    ''' <summary>
    ''' Runs act once a visible form of type T is up (the screens open their dialogs modally).
    ''' </summary>
    Friend Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T))
        Dim tm As System.Windows.Forms.Timer = UiThread.Later(150)
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Stop()
                                Try
                                    act(f)
                                Catch ex As Exception
                                    ' Kept for the test's message check; the dialog is closed so the screen goes on.
                                    Messages.Add(ex.ToString())
                                    f.Hide()
                                End Try
                            End Sub
        tm.Start()
    End Sub

    Friend Function Unique(ByVal prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' A table the layout shows at the given cell.
    ''' </summary>
    Friend Function NewTable(ByVal type As Dramelio.TableType, ByVal column As Integer) As Dramelio.POS.Tables.Table
        Dim tbl As New Dramelio.POS.Tables.Table With {.Name = Unique("t"), .TableType = type, .ColumnIndex = column, .RowIndex = 0}
        tbl.Save()
        Return tbl
    End Function

    Friend Function ButtonOf(ByVal tbl As Dramelio.POS.Tables.Table) As TableButton
        Layout.Tables_Reload(Nothing, EventArgs.Empty)
        Return FindAll(Of TableButton)(Layout).Single(Function(b) b.TableID = tbl.TableID)
    End Function

    Friend Sub Click(ByVal c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Friend Function Named(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return FindAll(Of T)(parent).First(Function(c) c.Name = name)
    End Function

    ''' <summary>
    ''' The order screen (TableHolder4) that the program shows in the main window.
    ''' </summary>
    Friend Function Holder() As TableHolder4
        Dim f = Application.OpenForms.Cast(Of Form)().Single(Function(x) x.Visible AndAlso x.Name = "frmTableHolder")
        Return f.Controls.OfType(Of TableHolder4)().Single()
    End Function
End Module

<CollectionDefinition("pos", DisableParallelization:=True)>
Public Class PosCollection
End Class
