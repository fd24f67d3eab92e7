
''' <summary>
''' A user control that pairs a caption label with a UI.POSLabel in a table layout panel. It
''' forwards text, format, numeric mode and password character to the inner POSLabel, and LabelBox
''' exposes that label directly. The title gets a trailing colon in the same way as the combo
''' variant, and it is also copied to the POSLabel.
''' </summary>
Public Class LabelLabel

    Private m_Text As String

    <ComponentModel.DefaultValue("")> Public Overloads Property Text() As String
        Get
            Return txt.Text
        End Get
        Set(ByVal value As String)
            txt.Text = value
        End Set
    End Property

    Public ReadOnly Property LabelBox() As UI.POSLabel
        Get
            Return txt
        End Get
    End Property

    <ComponentModel.DefaultValue("Title")> Public Property Title() As String
        Get
            Return lblCap.Text
        End Get
        Set(ByVal value As String)
            If Not value Is Nothing Then
                If Not value.Trim.EndsWith(":") Then value &= ":"
            End If
            lblCap.Text = value

            ' The colon-terminated value, or Nothing, is also stored as the POSLabel's
            ' KeyboardFormTitle, so both always show the same caption.
            txt.KeyboardFormTitle = value
        End Set
    End Property

    <ComponentModel.DefaultValue("")> Public Property Format() As String
        Get
            Return txt.Format
        End Get
        Set(ByVal value As String)
            txt.Format = value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> Public Property Numeric() As Boolean
        Get
            Return txt.Numeric
        End Get
        Set(ByVal value As Boolean)
            txt.Numeric = value
        End Set
    End Property

    <ComponentModel.DefaultValue("")> Public Property PasswordChar() As Char
        Get
            Return txt.Parameters.PasswordChar
        End Get
        Set(ByVal value As Char)
            ' The password character is kept on the POSLabel's Parameters object, not on the label
            ' itself.
            txt.Parameters.PasswordChar = value
        End Set
    End Property


    <ComponentModel.DefaultValue(86)> Public Property TitleWidth() As Integer
        Get
            ' The width is read from the column that currently holds lblCap.
            Return tblAll.ColumnStyles.Item(tblAll.GetColumn(lblCap)).Width
        End Get
        Set(ByVal value As Integer)
            tblAll.ColumnStyles.Item(tblAll.GetColumn(lblCap)).Width = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = ""

        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

End Class
