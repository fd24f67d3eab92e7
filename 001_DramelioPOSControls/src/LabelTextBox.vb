' A composite input control that pairs a caption label with a POSTextBox inside a table layout,
' plus a show-character button and a keyboard button. Most properties forward to the inner text
' box, while the visibility and width properties resize table columns. The two TextChanged
' handlers keep the control's Text and the inner box's text equal in both directions. Title feeds
' both the caption and the text box's KeyboardFormTitle.
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports Dramelio.POS.UI

Public Class LabelTextBox

    Inherits Control

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        Text = ""
        ' Without this style, assigning Color.Transparent to BackColor throws an
        ' ArgumentException.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public ReadOnly Property TextBox() As POSTextBox
        Get
            Return txt
        End Get
    End Property

    <DefaultValue(0)> _
    Public Property MaxLength() As Integer
        Get
            Return txt.MaxLength
        End Get
        Set(ByVal value As Integer)
            txt.MaxLength = value
        End Set
    End Property

    Private m_Text As String
    Private m_TitleFont As Font
    <DefaultValue(GetType(Font), "")> _
    Public Property TitleFont() As Font
        Get
            Return m_TitleFont
        End Get
        Set(ByVal value As Font)
            ' A Nothing font is ignored, so the caption keeps its previous font.
            If value Is Nothing Then Return
            m_TitleFont = value
            lblCap.Font = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property Numeric() As Boolean
        Get
            Return txt.Numeric
        End Get
        Set(ByVal value As Boolean)
            txt.Numeric = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property OpenKeybaordOnFocus() As Boolean
        Get
            Return txt.OpenKeybaordOnFocus
        End Get
        Set(ByVal value As Boolean)
            txt.OpenKeybaordOnFocus = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UseFocusColors() As Boolean
        Get
            Return txt.UseFocusColors
        End Get
        Set(ByVal value As Boolean)
            txt.UseFocusColors = value
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Value() As Decimal
        Get
            Return txt.Value
        End Get
        Set(ByVal value As Decimal)
            txt.Value = value
        End Set
    End Property

    <DefaultValue("Title")> _
    Public Property Title As String
        Get
            Return lblCap.Text
        End Get
        Set(ByVal value As String)
            ' This appends a colon unless the trimmed title already ends with one. "Name" becomes
            ' "Name:", "Name :" stays as it is, and Nothing passes through unchanged.
            If Not value Is Nothing AndAlso Not (value.Trim.EndsWith(":")) Then
                value += ":"
            End If
            lblCap.Text = value
            ' The same captioned title is handed to the text box as its keyboard form title.
            txt.KeyboardFormTitle = value
        End Set
    End Property

    <DefaultValue(False)> _
   Public Property MultiLine() As Boolean
        Get
            Return txt.Multiline
        End Get
        Set(ByVal value As Boolean)
            txt.Multiline = value
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ShowCharacterButton() As Boolean
        Get
            ' Any nonzero column width counts as shown, and a width of 0 counts as hidden.
            Return IIf(tblAll.ColumnStyles(tblAll.GetColumn(btnShowChar)).Width = 0, False, True)
        End Get
        Set(ByVal value As Boolean)
            ' Showing the button always restores a fixed width of 70, whatever width the column
            ' had before.
            tblAll.ColumnStyles(tblAll.GetColumn(btnShowChar)).Width = IIf(value = True, 70, 0)
        End Set
    End Property

    Private m_KeyBoardButtonWidth As Integer = 60
    <DefaultValue(60)> _
    Public Property KeyBoardButtonWidth As Integer
        Get
            Return m_KeyBoardButtonWidth
        End Get
        Set(ByVal value As Integer)
            ' The width is only stored here. It takes effect the next time ShowKeyBoardButton is
            ' set to True, so changing it while the button is shown leaves the column as it is.
            m_KeyBoardButtonWidth = value
        End Set
    End Property


    Private m_ShowKeyboardButton As Boolean
    <DefaultValue(False)> _
    Public Property ShowKeyBoardButton As Boolean
        Get
            Return m_ShowKeyboardButton
        End Get
        Set(ByVal value As Boolean)
            m_ShowKeyboardButton = value
            If value = True Then
                ' The button is shown or hidden by setting its column's width to the stored width
                ' or to 0.
                Me.tblAll.ColumnStyles(tblAll.GetColumn(txtBtn)).Width = m_KeyBoardButtonWidth
            Else
                Me.tblAll.ColumnStyles(tblAll.GetColumn(txtBtn)).Width = 0
            End If
        End Set
    End Property

    <DefaultValue("")> _
     Public Property PasswordChar() As Char
        Get
            Return txt.PasswordChar
        End Get
        Set(ByVal value As Char)
            txt.PasswordChar = value
        End Set
    End Property

    <DefaultValue(86)> _
    Public Property TitleWidth() As Integer
        Get
            Return CInt(tblAll.ColumnStyles(tblAll.GetColumn(lblCap)).Width)
        End Get
        Set(ByVal value As Integer)
            tblAll.ColumnStyles(tblAll.GetColumn(lblCap)).Width = value
        End Set
    End Property

    Private Sub LabelTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' The inequality check keeps this handler and txt_TextChanged from setting each other in a
        ' loop.
        If txt.Text <> Text Then
            txt.Text = Text
        End If
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt.TextChanged
        ' The typed text flows back to the control's Text, which raises this control's own
        ' TextChanged event for its consumers.
        If txt.Text <> Text Then
            Text = txt.Text
        End If
    End Sub
    ''' <summary>
    ''' This holds the saved mask character while the text is revealed. An empty string means the
    ''' mask is currently applied.
    ''' </summary>
    Dim orgPschar As String
    Private Sub btnShowChar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowChar.Click
        If orgPschar <> "" Then
            btnShowChar.Text = "Show"
            ' This restores the saved mask and clears the saved value, so the next click reveals
            ' the text again.
            txt.PasswordChar = orgPschar
            orgPschar = ""
        Else
            ' The current mask is saved before it is cleared, so the next click can put it back.
            orgPschar = txt.PasswordChar
            txt.PasswordChar = ""
            btnShowChar.Text = "Hide"
        End If
    End Sub

End Class
