Imports Dramelio.POS.UI

Public Class frmControlKeyBoard
    Inherits frmMaster

    ''' <summary>
    ''' Raises Each Time a SAVE CLOSE Button is Clicked for You To
    ''' Save The record (Good For Modal)
    ''' </summary>
    Public Event SaveClose(sender As Object, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Raises Each Time a SAVE NEW Button is Clicked for You To
    ''' Save The record and clear fields To Add New Record Save
    ''' </summary>
    Public Event SaveNew(sender As Object, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Raises Each Time a Delete Button is Clicked For You
    ''' To Delete current Record IF canel Changes is set to true
    ''' then you will keep current data in the FillControls
    ''' </summary>
    Public Event DeleteItem(sender As Object, ByRef Cancel As Boolean)

    ''' <summary>
    ''' Rise each time a close button is clicked (Gives the user
    ''' a chance to cancel current operation without closing the form
    ''' or ask the user if they want to close)
    ''' </summary>
    Public Event CancelChanges(sender As Object, e As System.EventArgs)


    ''' <summary>
    ''' Returns the Collection To Pass Controls To you
    ''' </summary>
    Public ReadOnly Property FillControls() As System.Windows.Forms.Control.ControlCollection
        Get
            ' This is the panel's live collection, so adding a control here runs Control_Added.
            Return Panel1.Controls
        End Get
    End Property

    Private Sub PreLoad()
        Try


            btnDelete.Image = My.Resources.Resources.Delete_32
            btnCancel.Image = My.Resources.Resources.Close_32

            If Dramelio.Common.Services.CurrentUser Is Nothing Then
                Return
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private m_DeletePrompet As String = "Are you sure you want to delete this item "
    ''' <summary>
    ''' Diolog Shoen To Ask User Confirm Deleted (MsgboxStyle = YesNo)
    ''' </summary>
    Public Property DeletePrompet() As String
        Get
            Return m_DeletePrompet
        End Get
        Set(ByVal value As String)
            m_DeletePrompet = value
        End Set
    End Property

    Private Sub Control_GotFocus(sender As Object, e As EventArgs)
        ' FocusColor and NotFocus are read at each focus change, so changing them later applies
        ' from the next change on.
        DirectCast(sender, Control).BackColor = FocusColor
    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs)
        DirectCast(sender, Control).BackColor = NotFocus
    End Sub

    Private m_NotFocus As Color = Color.White
    Public Property NotFocus() As Color
        Get
            Return m_NotFocus
        End Get
        Set(ByVal value As Color)
            m_NotFocus = value
        End Set
    End Property

    Private m_FocusColor As Color = Color.AliceBlue
    Public Property FocusColor() As Color
        Get
            Return m_FocusColor
        End Get
        Set(ByVal value As Color)
            m_FocusColor = value
        End Set
    End Property


    Private Sub Control_Added(sender As Object, e As System.Windows.Forms.ControlEventArgs)
        ' Only BaseControl children get the form's background and the focus highlight; other
        ' controls keep their own colors.
        If TypeOf e.Control Is BaseControl Then
            DirectCast(e.Control, BaseControl).BackColor = Me.BackColor

            AddHandler DirectCast(e.Control, BaseControl).ControlGotFocus, AddressOf Control_GotFocus
            AddHandler DirectCast(e.Control, BaseControl).ControlLostFocus, AddressOf Control_LostFocus
        End If
    End Sub

    Private m_DisposeForm As Boolean = True
    ''' <summary>
    ''' Dispose The Current form if the user clicks a close button Default is DISPOSE
    ''' </summary>
    Public Property DisposeForem() As Boolean
        Get
            Return m_DisposeForm
        End Get
        Set(ByVal value As Boolean)
            m_DisposeForm = value
        End Set
    End Property

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' For a modal dialog, setting DialogResult already ends ShowDialog; CloseNow then disposes
        ' or hides the form. A save that failed before kept the form open (CancelClosing), which
        ' would veto this close too.
        CancelClosing = False
        Me.DialogResult = If(m_SavedNew, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
        CloseNow()
    End Sub
    Private Sub CloseNow()
        ' An MDI child of the global parent is only hidden through POSForms, never disposed here,
        ' and DisposeForem is ignored in that case.
        If Me.IsMdiChild AndAlso Me.MdiParent Is POSForms.m_GlobalMDIParent Then
            POSForms.HideForm(Me)
            ' Only the first control in FillControls is told that the form closed, and only if it
            ' is a BaseControl.
            If Me.FillControls.Count > 0 AndAlso TypeOf (Me.FillControls(0)) Is BaseControl Then
                DirectCast(Me.FillControls(0), BaseControl).RaiseCloseEvent(Windows.Forms.DialogResult.OK)
            End If
        Else
            ' DisposeForem defaults to True; set it False to hide the form and show the same
            ' instance again.
            If DisposeForem Then
                Dispose()
            Else
                Hide()
            End If


        End If
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Moving focus to the button first makes the field being edited lose focus before the save
        ' handlers read it.
        Me.btnOk.Focus()
        CancelClosing = False
        btnOk.DialogResult = Windows.Forms.DialogResult.OK

        Try
            btnOk.Enabled = False
            ' All buttons stay disabled while handlers run, so a second click cannot start another
            ' save or delete.
            Call DisableControls()
            ' CancelClosing is passed ByRef, so a SaveClose handler that sets it to True keeps the
            ' form open with its data.
            RaiseEvent SaveClose(sender, CancelClosing)
            If CancelClosing = False Then
                btnOk.DialogResult = Windows.Forms.DialogResult.OK
                Me.DialogResult = btnOk.DialogResult
            Else
                btnOk.DialogResult = Windows.Forms.DialogResult.None
            End If
        Catch ex As Exception
            ' A handler that throws has its message shown, and the form stays open so the user can
            ' correct the data.
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
            CancelClosing = True
        Finally
            ' Buttons are re-enabled before CloseNow, so a form that is only hidden comes back
            ' usable when it is shown again.
            btnOk.Enabled = True

            Call EnableControls()

            If CancelClosing = False Then
                CloseNow()
            End If
        End Try

    End Sub


    Public Property ShowSaveClose() As Boolean
        Get
            Return Me.btnOk.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.btnOk.Visible = value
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
        MyBase.New()
        InitializeComponent()
        ' The handler is attached before the caller can add controls, so every control added later
        ' gets the focus handlers.
        AddHandler Me.Panel1.ControlAdded, AddressOf Control_Added
        PreLoad()
    End Sub

    Public Sub New(SaveClose As Boolean, SaveNew As Boolean, Delete As Boolean)
        MyBase.New()
        InitializeComponent()
        AddHandler Me.Panel1.ControlAdded, AddressOf Control_Added
        PreLoad()
        Me.ShowDelete = Delete
        ShowSaveClose = SaveClose
        ShowSaveNew = SaveNew
    End Sub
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
    ''' The form stays open: the control has saved its record and starts a blank one (or a form of
    ''' its own). A failed or cancelled save keeps the input; a later Cancel answers OK once a
    ''' record was saved, so the caller reloads its list.
    ''' </summary>
    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        Me.btnOk.Focus()
        CancelClosing = False
        Try
            Call DisableControls()
            RaiseEvent SaveNew(sender, CancelClosing)
            If Not CancelClosing Then m_SavedNew = True
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Call EnableControls()
        End Try
    End Sub
    Private m_SavedNew As Boolean

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' DeleteItem is raised only after the user answers Yes; No leaves the form and its data
        ' untouched.
        Dim Response As MsgBoxResult = GAMsgBox.ShowMsgbox(DeletePrompet, MsgBoxStyle.YesNo)
        If Response = MsgBoxResult.Yes Then
            CancelClosing = False
            Try
                Call DisableControls()
                RaiseEvent DeleteItem(sender, CancelClosing)
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
                CancelClosing = True
            Finally
                Call EnableControls()
                If Not CancelClosing Then CloseNow()
            End Try
        End If

    End Sub

End Class
