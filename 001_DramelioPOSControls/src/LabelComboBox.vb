
''' <summary>
''' A user control that pairs a caption label with a combo box inside a table layout panel. Each
''' data, binding and selection property is forwarded in both directions to the inner combo box, so
''' callers can treat the control as the combo itself, and Combo exposes the combo directly. The
''' caption always gets a trailing colon, and its column width can be set. The selection properties
''' are hidden from the property grid with Browsable(False), so they are meant to be set from code
''' at run time rather than in the designer.
''' </summary>
Public Class LabelComboBox

    Private m_Text As String

    <ComponentModel.DefaultValue("")> Public Overloads Property Text() As String
        Get
            Return txt.Text
        End Get
        Set(ByVal value As String)
            txt.Text = value
        End Set
    End Property

    Public ReadOnly Property Combo() As ComboBox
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
                ' The check is made on a trimmed copy but the colon is added to the original, so
                ' "Price" becomes "Price:" while "Price: " is left as it is; Nothing is passed
                ' through without a colon.
                If Not value.Trim.EndsWith(":") Then value &= ":"
            End If
            lblCap.Text = value

        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Object), Nothing)> _
 Public Property DatSource() As Object
        Get
            Return txt.DataSource
        End Get
        Set(ByVal value As Object)
            txt.DataSource = value
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(String), Nothing)> _
 Public Property DisplayMember() As String
        Get
            Return txt.DisplayMember
        End Get
        Set(ByVal value As String)
            txt.DisplayMember = value
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(String), Nothing)> _
 Public Property ValueMember() As String
        Get
            Return txt.ValueMember
        End Get
        Set(ByVal value As String)
            txt.ValueMember = value
        End Set
    End Property

    <ComponentModel.Browsable(False), ComponentModel.DefaultValue(-1)> _
    Public Property SelectedIndex() As Integer
        Get
            Return txt.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            txt.SelectedIndex = value
        End Set
    End Property

    <ComponentModel.Browsable(False), ComponentModel.DefaultValue(GetType(Object), Nothing)> _
 Public Property SelectedValue() As Object
        Get
            Return txt.SelectedValue
        End Get
        Set(ByVal value As Object)
            txt.SelectedValue = value
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(Object), Nothing), ComponentModel.Browsable(False)> _
Public Property SelectedItem() As Object
        Get
            Return txt.SelectedItem
        End Get
        Set(ByVal value As Object)
            txt.SelectedItem = value
        End Set
    End Property

    <ComponentModel.DefaultValue(GetType(String), Nothing), ComponentModel.Browsable(False)> _
    Public Property SelectedText() As String
        Get
            Return txt.SelectedText
        End Get
        Set(ByVal value As String)
            txt.SelectedText = value
        End Set
    End Property


    <ComponentModel.DefaultValue(86)> Public Property TitleWidth() As Integer
        Get
            ' The column that holds lblCap is looked up on each access, so the width still follows
            ' the caption if the layout columns are rearranged.
            Return tblAll.ColumnStyles.Item(tblAll.GetColumn(lblCap)).Width
        End Get
        Set(ByVal value As Integer)
            ' Width is written in whatever SizeType that column style already uses; the value 86
            ' is only the default the designer compares against.
            tblAll.ColumnStyles.Item(tblAll.GetColumn(lblCap)).Width = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Text = ""

        ' This style lets BackColor be set to Transparent so the parent shows through behind the
        ' caption and combo.
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

End Class
