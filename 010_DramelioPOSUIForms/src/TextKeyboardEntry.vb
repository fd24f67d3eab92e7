' Touch-screen text entry panel: a titled text box with an on-screen keyboard that reports its
' outcome through the single Action event. Cancel raises Action flagged as cancelled, and Continue
' raises it with the current text. The remaining properties pass straight through to the text box,
' label, keyboard and station table. Showing the control puts focus in the text box.
Imports Dramelio.POS.UI
Imports Dramelio.Controls
Public Class TextKeyboardEntry


    ''' <summary>
    ''' Event payload: Cancel marks an abandoned entry, Value carries the typed text, and the
    ''' ObjectID overloads let a caller tag which object the entry belongs to.
    ''' </summary>
    Public Class TextKeyboardEntryEventARgs
        Inherits EventArgs
        Public Property Cancel As Boolean
        Public Property Value As String
        Public Sub New()

        End Sub
        Public Sub New(cancel As Boolean)
            Me.Cancel = cancel
        End Sub
        Public Sub New(value As String, cancel As Boolean)
            Me.Value = value : Me.Cancel = cancel
        End Sub
        Public Property ObjectID As Integer
        Public Sub New(ByVal objID As Integer, ByVal cancel As Boolean)
            Me.ObjectID = objID
            Me.Cancel = cancel
        End Sub
        Public Sub New(ByVal objID As Integer, ByVal value As String, ByVal cancel As Boolean)
            Me.ObjectID = objID
            Me.Value = value
            Me.Cancel = cancel
        End Sub

    End Class
    Public Event Action(ByVal sender As Object, ByVal e As TextKeyboardEntryEventARgs)

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Value stays Nothing here, so handlers should test Cancel before reading Value.
        RaiseEvent Action(sender, New TextKeyboardEntryEventARgs(True))
    End Sub
    Public ReadOnly Property KP As KeyBoard
        Get
            Return KeyBoard1
        End Get

    End Property

    Private Sub btnContinue_Click(sender As Object, e As EventArgs) Handles btnContinue.Click
        ' Value is the text as it stands at the moment of the click.
        RaiseEvent Action(sender, New TextKeyboardEntryEventARgs(PosTextBox1.Text, False))
    End Sub

    Public Property Value As String
        Get
            Return PosTextBox1.Text
        End Get
        Set(value As String)
            PosTextBox1.Text = value
        End Set
    End Property
    Public Property PasswordChar As String
        Get
            Return CStr(PosTextBox1.PasswordChar)
        End Get
        Set(value As String)
            ' CChar keeps only the first character, so setting "*#" masks with '*'.
            PosTextBox1.PasswordChar = CChar(value)
        End Set
    End Property

    Public Property Numeric As Boolean
        Get
            Return PosTextBox1.Numeric
        End Get
        Set(value As Boolean)
            PosTextBox1.Numeric = value
        End Set
    End Property
    Public Property Title As String
        Get
            Return PosLabel1.Text
        End Get
        Set(value As String)
            PosLabel1.Text = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        Me.BackColor = basePOSPreferences.DefaultBackColor
        KeyBoard1.ShowToggle = False
    End Sub

    Public ReadOnly Property TBL As TableLayoutPanel
        Get
            Return tblStations
        End Get
    End Property


    Public Sub LoadStations()
        tblStations.Controls.Clear()
    End Sub

    Public Property ObjectID As Integer

    Private Sub Station_clicked(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextKeyboardEntry_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' VisibleChanged also fires when hiding, so focus moves only when the control is shown and
        ' the text box is not already focused.
        If Me.Visible AndAlso Not PosTextBox1.Focused Then
            PosTextBox1.Focus()
        End If
    End Sub
End Class
