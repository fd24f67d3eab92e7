' Hosts a content control in Panel1 and frames it with Save-and-Close, Save-and-New, Delete and
' Cancel buttons. Each save or delete button disables every button, raises its event with the
' CancelClosing flag passed by reference, and then re-enables the buttons. A handler that sets the
' flag to True, or that throws, keeps the form open. Otherwise CloseNow either hides the form
' inside the global MDI parent and notifies the hosted control, or disposes or hides a standalone
' form. Controls added to Panel1 get their focus-colour handlers wired automatically.
Imports Dramelio.Common
Public Class frmControlKeyBoard
    Inherits UI.Forms.frmMaster
#Region "Raise Events"
    ''' <summary>
    ''' Handlers set Cancel to True to keep the form open. It is passed ByRef, so the raising button
    ''' handler sees the change after RaiseEvent returns.
    ''' </summary>
    Public Event SaveClose(ByVal sender As Object, ByRef Cancel As Boolean)
    Public Event SaveNew(ByVal sender As Object, ByRef Cancel As Boolean)
    Public Event DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean)
    Public Event CancelChanges(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region "Properties"
    ''' <summary>
    ''' Callers add the hosted control here. CloseNow treats item 0 as the control to notify when
    ''' the form closes inside the MDI parent.
    ''' </summary>
    Public ReadOnly Property FillControls() As Windows.Forms.Control.ControlCollection
        Get
            Return Panel1.Controls
        End Get
    End Property
    ''' <summary>
    ''' Any exception here is swallowed, so a failing resource lookup never stops construction.
    ''' </summary>
    Private Sub PreLoad()
        Try
            btnDelete.Image = My.Resources.Delete_32
            btnCancel.Image = My.Resources.Close_32
            If Services.CurrentUser Is Nothing Then Return

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Text shown in the Yes/No box before DeleteItem is raised. Answering No skips the event
    ''' entirely.
    ''' </summary>
    Private m_DeletePrompet As String = "Are you sure you want to delete this item "
    Property DeletePrompet() As String
        Get
            Return m_DeletePrompet
        End Get
        Set(ByVal Value As String)
            m_DeletePrompet = Value

        End Set
    End Property
    ''' <summary>
    ''' Wired only for POSBaseControl children by Control_Added. The colours are read at each focus
    ''' change, so setting FocusColor or NotFocus later takes effect on the next change.
    ''' </summary>
    Private Sub Control_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Control).BackColor = FocusColor
    End Sub
    Private Sub Control_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        CType(sender, Control).BackColor = NotFocus


    End Sub
    Private m_NotFocus As Color = Color.White
    Public Property NotFocus() As Color
        Get
            Return m_NotFocus
        End Get
        Set(ByVal Value As Color)
            m_NotFocus = Value
        End Set
    End Property
    Private m_FocusColor As Color = Color.AliceBlue
    Public Property FocusColor() As Color
        Get
            Return m_FocusColor
        End Get
        Set(ByVal Value As Color)
            m_FocusColor = Value

        End Set
    End Property
    ''' <summary>
    ''' Only POSBaseControl instances get the form's back colour and the focus handlers; other
    ''' controls added to Panel1 are left as they are. Each add attaches a new pair of handlers.
    ''' </summary>
    Private Sub Control_Added(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        If TypeOf e.Control Is UI.Forms.POSBaseControl Then
            CType(e.Control, UI.Forms.POSBaseControl).BackColor = Me.BackColor
            AddHandler CType(e.Control, UI.Forms.POSBaseControl).ControlGotFocus, AddressOf Control_GotFocus
            AddHandler CType(e.Control, UI.Forms.POSBaseControl).ControlLostFocus, AddressOf Control_LostFocus
        End If

    End Sub
    ''' <summary>
    ''' When True, a standalone form is disposed on close; when False, it is only hidden so it can
    ''' be shown again. Forms inside the global MDI parent ignore this setting.
    ''' </summary>
    Private m_DisposeForm As Boolean = True
    Public Property DisposeForem() As Boolean
        Get
            Return m_DisposeForm
        End Get
        Set(ByVal Value As Boolean)
            m_DisposeForm = Value

        End Set
    End Property
#End Region

#Region "Button methods"
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        CloseNow()


    End Sub
    Private Sub CloseNow()
        ' Inside the global MDI parent the form is only hidden through POSForms. The hosted
        ' BaseControl is then told it closed with OK, even when Cancel was pressed.
        If Me.IsMdiChild AndAlso Me.MdiParent Is UI.Forms.POSForms.m_GlobalMDIParent Then

            UI.Forms.POSForms.HideForm(Me)
            If FillControls.Count > 0 AndAlso TypeOf FillControls.Item(0) Is UI.Forms.BaseControl Then CType(FillControls.Item(0), UI.Forms.BaseControl).RaiseCloseEvent(Windows.Forms.DialogResult.OK)
        Else
            If DisposeForem Then
                Me.Dispose()
            Else
                Me.Hide()
            End If

        End If
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Moving focus to btnOk makes the field being edited lose focus before the save event is
        ' raised.
        btnOk.Focus()

        ' Reset before raising so an earlier cancel does not carry over. The form's DialogResult
        ' is copied from the button only when no handler cancelled.
        CancelClosing = False
        btnOk.DialogResult = Windows.Forms.DialogResult.OK
        Try
            btnOk.Enabled = False
            DisableControls()
            RaiseEvent SaveClose(sender, CancelClosing)

            If Not CancelClosing Then Me.DialogResult = btnOk.DialogResult
        Catch ex As Exception
            ' An exception from a handler is shown as a critical message and treated as a cancel,
            ' so the form stays open.
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            CancelClosing = True
        Finally
            btnOk.Enabled = True
            EnableControls()
            ' Finally runs after both success and error, and closes only when neither a handler
            ' nor an exception set CancelClosing.
            If Not CancelClosing Then CloseNow()
        End Try

    End Sub
    Public Property ShowSaveClose() As Boolean
        Get
            Return btnOk.Visible
        End Get
        Set(ByVal value As Boolean)
            btnOk.Visible = value
        End Set
    End Property
    Public Property ShowSaveNew() As Boolean
        Get
            Return btnSaveNew.Visible
        End Get
        Set(ByVal value As Boolean)
            btnSaveNew.Visible = value
        End Set
    End Property
    Public Property ShowDelete() As Boolean
        Get
            Return btnDelete.Visible
        End Get
        Set(ByVal value As Boolean)
            btnDelete.Visible = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        AddHandler Panel1.ControlAdded, AddressOf Control_Added
        PreLoad()
    End Sub
    Public Sub New(ByVal SaveClose As Boolean, ByVal SaveNew As Boolean, ByVal Delete As Boolean)
        InitializeComponent()
        AddHandler Panel1.ControlAdded, AddressOf Control_Added
        PreLoad()
        ShowDelete = Delete
        ShowSaveClose = SaveClose
        ShowSaveNew = SaveNew
    End Sub

#End Region

    Private Sub DisableControls()
        btnCancel.Enabled = False
        btnSaveNew.Enabled = False
        btnOk.Enabled = False
        btnDelete.Enabled = False
    End Sub
    Private Sub EnableControls()
        btnCancel.Enabled = True
        btnSaveNew.Enabled = True
        btnOk.Enabled = True
        btnDelete.Enabled = True
    End Sub
    ''' <summary>
    ''' Unlike btnOk, this never sets the form's DialogResult, but the form still closes unless a
    ''' handler cancels.
    ''' </summary>
    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        btnOk.Focus()
        CancelClosing = False
        Try
            DisableControls()
            RaiseEvent SaveNew(sender, CancelClosing)
        Catch ex As Exception
            UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            CancelClosing = True
        Finally
            EnableControls()
            If Not CancelClosing Then CloseNow()

        End Try
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim MsgResult As MsgBoxResult = UI.Forms.GAMsgBox.ShowMsgbox(DeletePrompet, MsgBoxStyle.YesNo)
        ' Handlers run only on Yes; No leaves the form and the buttons untouched.
        If MsgResult = vbYes Then
            CancelClosing = False

            Try
                DisableControls()
                RaiseEvent DeleteItem(sender, CancelClosing)
            Catch ex As Exception
                UI.Forms.GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
                CancelClosing = True
            Finally

                EnableControls()
                If Not CancelClosing Then CloseNow()
            End Try

        End If
    End Sub
End Class
