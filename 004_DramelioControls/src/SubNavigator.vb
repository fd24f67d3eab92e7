Imports System.ComponentModel
Imports System.Drawing.Design

<System.CLSCompliant(True)> _
Public Class SubNavigator
    Inherits Panel
    Enum EventState
        Openning = 0
        Opened = 1
        Closing = 2
        Closed = 3
    End Enum
    Delegate Sub StateEventHandler(ByVal MyState As EventState, ByVal e As SubNavigator)
    Public Event State As StateEventHandler

    ''' <summary>
    ''' True means expanded: the LblCol arrow shows and the panel grows to its remembered height.
    ''' </summary>
    Protected Friend mCollapse As Boolean = True
    Private mHeight As Integer = 0
    Private mMinHeight As Integer = 0

    ''# Constructor
    Public Sub New()
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.                                               
        Controls.Add(headerPanel)
        headerPanel.Controls.Add(LblCol)
        headerPanel.Controls.Add(lblElp)

        AddHandler Title.Click, AddressOf Me.Header_Click
        AddHandler LblCol.Click, AddressOf Me.Header_Click
        AddHandler lblElp.Click, AddressOf Me.Header_Click
    End Sub

    ''# Control header click callback method
    Private Sub Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles headerPanel.Click
        Collapse = Not Collapse
    End Sub

    ''# This method make sure that your heading label part does not go out of control
    ''# when the control is being resized.
    Private Sub SubNavigator_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        LblCol.Left = Me.Width - LblCol.Width - Padding.All
        lblElp.Left = LblCol.Left
    End Sub

    ''# Caption properties
    Public Property Caption() As String
        Get
            Return Title.Text
        End Get
        Set(ByVal value As String)
            Title.Text = value
        End Set
    End Property

    ''# Title Property . It is there because its usefull binding with client site windows form
    Public Property Text() As String
        Get
            Return Title.Text
        End Get
        Set(ByVal value As String)
            Title.Text = value
        End Set
    End Property
    ''# Collapse property that allow you to resize or collapse the control
    Public Property Collapse() As Boolean
        Get
            Return mCollapse
        End Get
        Set(ByVal value As Boolean)
            mCollapse = value
            headerPanel.Height = 25
            If value Then
                LblCol.Visible = True
                lblElp.Visible = False
                If mHeight = 0 Then mHeight = Me.Height
                ' Openning is raised before the resize so a parent can fold the sibling panels
                ' first.
                RaiseEvent State(EventState.Openning, Me)
                ''######### Code to expand control 
                ResizeControl(Me, mHeight)
                RaiseEvent State(EventState.Opened, Me)
            Else
                lblElp.Visible = True
                LblCol.Visible = False
                ' The open height is only remembered while the panel is taller than its header
                ' plus 4 pixels, so folding an already folded panel keeps the last open height.
                ' With a 25 pixel header, 27 is not stored but 120 is.
                If Me.Height > headerPanel.Height + 4 Then mHeight = Me.Height
                RaiseEvent State(EventState.Closing, Me)
                ''####### Code to collapse the control
                ResizeControl(Me, MinHeight)
                RaiseEvent State(EventState.Closed, Me)
            End If
            headerPanel.Height = 25
        End Set
    End Property

    ''#  This property retrive minimum hight of the control 
    ''# its usfull when resizing collpase expand of the control
    Public ReadOnly Property MinHeight() As Integer
        Get
            ' This is read fresh from the header every time. Before the first toggle that is the
            ' designer's 20 pixels, afterwards 25.
            mMinHeight = headerPanel.Height
            Return mMinHeight
        End Get
    End Property

    ''# Resize control to a defind height
    Private Sub ResizeControl(ByVal Cont As Control, ByVal Ht As Integer)
        ' Steps 18 pixels down or 10 up, repainting the parent's sub-panels after each step. The
        ' last assignment snaps off the overshoot, so going from 100 to 25 passes 82, 64, 46, 28
        ' and 10, then ends at 25.
        If Cont.Height > Ht Then
            While Cont.Height > Ht
                Cont.Height -= 18
                If Not Parent Is Nothing Then
                    CType(Parent, MainNavigator).RedrawAll()
                End If
            End While
        Else
            While Cont.Height < Ht
                Cont.Height += 10
                If Not Parent Is Nothing Then
                    CType(Parent, MainNavigator).RedrawAll()
                End If
            End While
        End If
        Cont.Height = Ht
    End Sub

    ''# Parent property 
    Public Overloads Property Parent() As MainNavigator
        Get
            Return mParent
        End Get
        Set(ByVal value As MainNavigator)
            If mParent IsNot Nothing Then RemoveHandler Me.State, AddressOf mParent.ChildCollapse
            mParent = value
            If value Is Nothing Then Exit Property
            ' Each assignment moves the ChildCollapse subscription to the new parent. Setting
            ' Nothing only removes it and clears the field.
            AddHandler Me.State, AddressOf value.ChildCollapse
        End Set
    End Property
    Private mParent As MainNavigator

End Class
