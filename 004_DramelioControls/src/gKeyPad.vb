Imports System.ComponentModel

''' <summary>
''' On-screen numeric keypad with one or two value fields. Its keys (gKeyboardButton) type into
''' the focused field; Enter reports the first field's value and the index of the field in use
''' (EnterClicked), Cancel raises CancelClicked. The fields are labels (UseLabels) or text boxes.
''' </summary>
Public Class gKeyPad
    Inherits UserControl

    ''' <summary>
    ''' How the pad is attached to the control it types into.
    ''' </summary>
    Public Enum ControlAttachType
        None
        Attached
        Linked
        Separated
        AttachName
        Showcenter
        Pad
        Right
        MobileKeyboard
        default_
    End Enum

    Public Event EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer)
    Public Event CancelClicked(ByVal sender As Object, ByVal e As EventArgs)
    Public Event TextChanged2(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The header row holds the two field titles. Its second column is narrowed to 0 by
    ''' Show2TextBoxes when only one field is shown.
    ''' </summary>
    Private ReadOnly tblHeader As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .RowCount = 1, .Height = 24}
    Private ReadOnly tblValues As New TableLayoutPanel With {.Dock = DockStyle.Top, .ColumnCount = 2, .RowCount = 1, .Height = 40}
    Private ReadOnly tblKeys As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 3, .RowCount = 4}
    Private ReadOnly tblFooter As New TableLayoutPanel With {.Dock = DockStyle.Bottom, .ColumnCount = 2, .RowCount = 1, .Height = 48}
    Private ReadOnly lblTitle1 As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private ReadOnly lblTitle2 As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private ReadOnly btnEnter As New gKeyboardButton With {.Dock = DockStyle.Fill, .Tag = "enter", .Text = "Enter"}
    Private ReadOnly btnCancel As New gKeyboardButton With {.Dock = DockStyle.Fill, .Tag = "cancel", .Text = "Cancel"}
    ''' <summary>
    ''' Set inside the constructor's key loop. That is why it can be ReadOnly without an
    ''' initializer.
    ''' </summary>
    Private ReadOnly btnDot As gKeyboardButton
    ''' <summary>
    ''' Holds the twelve grid keys in caption order (indices 0 to 11), then Enter (12) and Cancel
    ''' (13). Index 11 is the blank Back key, which ApplyImages and FunctionsColorStyle reach by
    ''' that index.
    ''' </summary>
    Private ReadOnly m_Keys As New List(Of gKeyboardButton)
    ''' <summary>
    ''' Both fields are replaced by new controls whenever UseLabels changes. Any reference held
    ''' outside the pad stops pointing at the live field after that.
    ''' </summary>
    Private txtValue1 As Control
    Private txtValue2 As Control

    Private m_UseLabels As Boolean
    Private m_Style As ControlAttachType
    Private m_Show2TextBoxes As Boolean
    ''' <summary>
    ''' True by default, so both fields start out numeric.
    ''' </summary>
    Private m_IsNumuric As Boolean = True
    ''' <summary>
    ''' ChrW(0) means no masking. ApplyFields turns it into an empty string for labels.
    ''' </summary>
    Private m_PasswordChar As Char
    Private m_Format As StringFormatType, m_Format2 As StringFormatType
    Private m_CustomFormat As String
    ''' <summary>
    ''' Leaving FocussedColor empty turns the fields' focus colours off (see ApplyFields).
    ''' </summary>
    Private m_FocussedColor As Color, m_FocussedForeColor As Color
    Private m_UseDefaultFocusColors As Boolean
    Private m_ColorStyle As FadedColorStyle, m_EnterColorStyle As FadedColorStyle
    Private m_CancelColorStyle As FadedColorStyle, m_FunctionsColorStyle As FadedColorStyle
    Private m_KeysForeColor As Color
    Private m_KeysFont As Font
    Private m_UseDefaultImages As Boolean = True

    ''' <summary>
    ''' Builds the layout, the keys and the fields in that order. Show2TextBoxes needs txtValue2, so
    ''' it must run after BuildFields.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        SuspendLayout()
        tblHeader.Controls.Add(lblTitle1, 0, 0)
        tblHeader.Controls.Add(lblTitle2, 1, 0)
        tblFooter.Controls.Add(btnEnter, 0, 0)
        tblFooter.Controls.Add(btnCancel, 1, 0)
        ' Header, values and footer each get two 50% columns. Only the values and header second
        ' columns are collapsed later.
        For Each t As TableLayoutPanel In {tblHeader, tblValues, tblFooter}
            t.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            t.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
        Next
        For i As Integer = 0 To 2
            tblKeys.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 33.33F))
        Next
        For i As Integer = 0 To 3
            tblKeys.RowStyles.Add(New RowStyle(SizeType.Percent, 25))
        Next
        ' Captions are laid out row by row. The empty caption is the Back key and the "." caption
        ' is kept as btnDot.
        Dim caps As String() = {"7", "8", "9", "4", "5", "6", "1", "2", "3", ".", "0", ""}
        For i As Integer = 0 To caps.Length - 1
            ' Cell position comes from the index: for i = 10 ("0"), 10 Mod 3 = 1 and 10 \ 3 = 3,
            ' so column 1 of the last row.
            Dim k As New gKeyboardButton With {.Dock = DockStyle.Fill, .Text = caps(i), .Margin = New Padding(1)}
            If caps(i) = "" Then k.Tag = "BK"
            If caps(i) = "." Then btnDot = k
            m_Keys.Add(k)
            tblKeys.Controls.Add(k, i Mod 3, i \ 3)
        Next
        ' Enter and Cancel are appended after the grid, so indices 0 to 11 stay equal to grid
        ' positions.
        m_Keys.Add(btnEnter)
        m_Keys.Add(btnCancel)
        AddHandler btnEnter.Click, AddressOf btnEnter_Click
        AddHandler btnCancel.Click, AddressOf btnCancel_Click
        ' Docking is resolved from the last added control backwards. The footer takes the bottom
        ' first, then the header the top, then the values below it, and the keys fill what is
        ' left.
        Controls.Add(tblKeys)
        Controls.Add(tblValues)
        Controls.Add(tblHeader)
        Controls.Add(tblFooter)
        ' Creates the fields before ShowHeader and Show2TextBoxes, which use txtValue2 and the
        ' column styles.
        BuildFields()
        ApplyImages()
        ShowHeader = False
        Show2TextBoxes = False
        ResumeLayout(False)
    End Sub

#Region " Fields "

    ''' <summary>
    ''' Makes the two value fields: focusable labels or text boxes, as UseLabels says.
    ''' </summary>
    Private Sub BuildFields()
        ' Keeps the current texts so switching between labels and text boxes does not lose what
        ' was typed.
        Dim t1 As String = "", t2 As String = ""
        ' Nothing only on the first call, from the constructor, when there is nothing to carry
        ' over.
        If txtValue1 IsNot Nothing Then
            t1 = txtValue1.Text : t2 = txtValue2.Text
            ' The old fields are taken out of the table before being disposed, so the table never
            ' holds a disposed control.
            tblValues.Controls.Clear()
            txtValue1.Dispose() : txtValue2.Dispose()
        End If
        If m_UseLabels Then
            ' Focusable lets a click focus the label. That makes it the pad's ActiveControl, which
            ' ActiveIndex and KeyField read.
            txtValue1 = New gLabel With {.Focusable = True, .TextAlign = ContentAlignment.MiddleRight, .BorderStyle = BorderStyle.FixedSingle}
            txtValue2 = New gLabel With {.Focusable = True, .TextAlign = ContentAlignment.MiddleRight, .BorderStyle = BorderStyle.FixedSingle}
        Else
            txtValue1 = New GATextBox With {.TextAlign = HorizontalAlignment.Right}
            txtValue2 = New GATextBox With {.TextAlign = HorizontalAlignment.Right}
        End If
        For Each f As Control In {txtValue1, txtValue2}
            f.Dock = DockStyle.Fill
        Next
        ' Texts are restored before the TextChanged handlers are attached, so a rebuild raises
        ' neither TextChanged nor TextChanged2.
        txtValue1.Text = t1 : txtValue2.Text = t2
        tblValues.Controls.Add(txtValue1, 0, 0)
        tblValues.Controls.Add(txtValue2, 1, 0)
        ' A rebuilt second field keeps the current Show2TextBoxes visibility.
        txtValue2.Visible = m_Show2TextBoxes
        AddHandler txtValue1.TextChanged, AddressOf Value1_TextChanged
        AddHandler txtValue2.TextChanged, AddressOf Value2_TextChanged
        ' New field controls start with their own defaults, so every stored setting is pushed to
        ' them again here.
        ApplyFields()
        ActiveControl = txtValue1
    End Sub

    ''' <summary>
    ''' Copies the pad's stored settings onto both fields. Each settings setter calls it, and so
    ''' does BuildFields, so the fields always match the pad.
    ''' </summary>
    Private Sub ApplyFields()
        For Each f As Control In {txtValue1, txtValue2}
            ' The first field uses Format and the second uses Format2. All other settings are
            ' shared.
            Dim fmt As StringFormatType = If(f Is txtValue1, m_Format, m_Format2)
            If TypeOf f Is gLabel Then
                Dim l As gLabel = DirectCast(f, gLabel)
                l.Numeric = m_IsNumuric
                l.Format = fmt
                l.CustomFormat = m_CustomFormat
                ' gLabel takes the mask as a string: ChrW(0) gives "", any other char gives a
                ' one-character string.
                l.Parameters.PasswordChar = If(m_PasswordChar = ChrW(0), "", CStr(m_PasswordChar))
                l.FocussedColor = m_FocussedColor
                l.FocussedForeColor = m_FocussedForeColor
                ' Focus colours are on only when FocussedColor is not Color.Empty.
                l.UseFocusColors = Not m_FocussedColor.IsEmpty
                ' This only ever turns the default colours on. Setting UseDefaultFocusColors back
                ' to False does not reset them on the fields.
                If m_UseDefaultFocusColors Then l.UseDefaultFocusColors = True
            Else
                Dim t As GATextBox = DirectCast(f, GATextBox)
                t.Numeric = m_IsNumuric
                t.Format = fmt
                ' A Nothing CustomFormat is passed to the text box as an empty string.
                t.CustomFormat = If(m_CustomFormat, "")
                t.PasswordChar = m_PasswordChar
                t.FocussedColor = m_FocussedColor
                t.FocussedForeColor = m_FocussedForeColor
                t.UseFocusColors = Not m_FocussedColor.IsEmpty
                If m_UseDefaultFocusColors Then t.UseDefaultsColors = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' First-field edits surface as the pad's own TextChanged, since Text reads that field.
    ''' </summary>
    Private Sub Value1_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' Second-field edits have their own event because Text2 has no built-in change event.
    ''' </summary>
    Private Sub Value2_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent TextChanged2(Me, e)
    End Sub

    ''' <summary>
    ''' The pad's Text is the first field's text, not a caption of the UserControl.
    ''' </summary>
    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return txtValue1.Text
        End Get
        Set(ByVal value As String)
            txtValue1.Text = value
        End Set
    End Property

    Public Property Text2() As String
        Get
            Return txtValue2.Text
        End Get
        Set(ByVal value As String)
            txtValue2.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The number the first field starts with, 0 when it is empty.
    ''' </summary>
    Public Property Value() As Decimal
        Get
            ' Val reads the leading number and stops at the first character it cannot use: "12.5"
            ' gives 12.5, "7x" gives 7, and "" gives 0.
            Return CDec(Val(txtValue1.Text))
        End Get
        Set(ByVal value As Decimal)
            txtValue1.Text = FormatValue(value)
        End Set
    End Property

    Public Property Value2() As Decimal
        Get
            Return CDec(Val(txtValue2.Text))
        End Get
        Set(ByVal value As Decimal)
            txtValue2.Text = FormatValue(value)
        End Set
    End Property

    ''' <summary>
    ''' With no CustomFormat, 3.5 is written as "3.5". With CustomFormat "0.00", it is written as
    ''' "3.50".
    ''' </summary>
    Private Function FormatValue(ByVal value As Decimal) As String
        If String.IsNullOrEmpty(m_CustomFormat) Then Return value.ToString()
        Return value.ToString(m_CustomFormat)
    End Function

    ''' <summary>
    ''' Entered again after another control of the form had the focus, the keypad types into its
    ''' first field.
    ''' </summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        MyBase.OnEnter(e)
        ' Only fills an empty ActiveControl. A second field chosen earlier stays the one in use.
        If ActiveControl Is Nothing Then ActiveControl = txtValue1
    End Sub

    ''' <summary>
    ''' 1 while the second field is the one typed into, else 0.
    ''' </summary>
    Private ReadOnly Property ActiveIndex() As Integer
        Get
            ' The second field counts only while it is shown, so a hidden second field never makes
            ' the index 1.
            If m_Show2TextBoxes AndAlso ActiveControl Is txtValue2 Then Return 1
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' The pad's own field its keys type into (the second while it is the one in use).
    ''' </summary>
    Friend ReadOnly Property KeyField() As Control
        Get
            ' gLabel.SendToLabel falls back to this field when the form's focus is not on a
            ' gLabel. It casts with TryCast, so in text-box mode that fallback types nothing.
            Return If(ActiveIndex = 1, txtValue2, txtValue1)
        End Get
    End Property

#End Region

#Region " Enter / Cancel "

    ''' <summary>
    ''' Raises EnterClicked with the value and the index of the field in use.
    ''' </summary>
    Public Sub PerformEnter(ByVal Value As Decimal)
        ' The index is read when the event is raised, so it reflects whichever field holds the
        ' pad's focus at that moment.
        RaiseEvent EnterClicked(Value, ActiveIndex)
    End Sub

    Private Sub btnEnter_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Always sends the first field's number. A handler that gets cboIndex 1 reads Value2 for
        ' the second number.
        PerformEnter(Value)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Forwards the click's EventArgs but names the pad as sender.
        RaiseEvent CancelClicked(Me, e)
    End Sub

#End Region

#Region " Settings "

    <DefaultValue(False)> _
    Public Property UseLabels() As Boolean
        Get
            Return m_UseLabels
        End Get
        Set(ByVal value As Boolean)
            ' The early return avoids rebuilding, and so disposing, the fields when nothing
            ' changes.
            If m_UseLabels = value Then Return
            m_UseLabels = value
            ' Every key, including Enter and Cancel, gets the same UseLabels value as the fields.
            For Each k As gKeyboardButton In m_Keys
                k.UseLabels = value
            Next
            BuildFields()
        End Set
    End Property

    <DefaultValue(GetType(ControlAttachType), "0")> _
    Public Property Style() As ControlAttachType
        Get
            Return m_Style
        End Get
        Set(ByVal value As ControlAttachType)
            ' The style is only stored and handed to every key. The pad itself does not act on it.
            m_Style = value
            For Each k As gKeyboardButton In m_Keys
                k.Style = value
            Next
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property Show2TextBoxes() As Boolean
        Get
            Return m_Show2TextBoxes
        End Get
        Set(ByVal value As Boolean)
            ' The second column is collapsed to width 0 rather than removed, so the first field
            ' spans the whole row when it is alone.
            m_Show2TextBoxes = value
            txtValue2.Visible = value
            ' The second title shows only when both the second field and ShowSecondTitles are on.
            lblTitle2.Visible = value AndAlso ShowSecondTitles
            tblValues.ColumnStyles(1).Width = If(value, 50, 0)
            tblHeader.ColumnStyles(1).Width = If(value, 50, 0)
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property ShowHeader() As Boolean
        Get
            Return tblHeader.Visible
        End Get
        Set(ByVal value As Boolean)
            tblHeader.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowFirstTitles() As Boolean
        Get
            Return lblTitle1.Visible
        End Get
        Set(ByVal value As Boolean)
            lblTitle1.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Kept separately because lblTitle2's Visible also depends on Show2TextBoxes and cannot serve
    ''' as the stored setting.
    ''' </summary>
    Private m_ShowSecondTitles As Boolean = True
    <DefaultValue(True)> _
    Public Property ShowSecondTitles() As Boolean
        Get
            Return m_ShowSecondTitles
        End Get
        Set(ByVal value As Boolean)
            m_ShowSecondTitles = value
            ' Same two-way condition as in Show2TextBoxes, so whichever setter runs last gives the
            ' same result.
            lblTitle2.Visible = value AndAlso m_Show2TextBoxes
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowFooter() As Boolean
        Get
            Return tblFooter.Visible
        End Get
        Set(ByVal value As Boolean)
            tblFooter.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowEnter() As Boolean
        Get
            Return btnEnter.Visible
        End Get
        Set(ByVal value As Boolean)
            btnEnter.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowCancel() As Boolean
        Get
            Return btnCancel.Visible
        End Get
        Set(ByVal value As Boolean)
            btnCancel.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowDot() As Boolean
        Get
            Return btnDot.Visible
        End Get
        Set(ByVal value As Boolean)
            btnDot.Visible = value
        End Set
    End Property

    Public Property FirstTitle() As String
        Get
            Return lblTitle1.Text
        End Get
        Set(ByVal value As String)
            lblTitle1.Text = value
        End Set
    End Property

    Public Property SecondTitle() As String
        Get
            Return lblTitle2.Text
        End Get
        Set(ByVal value As String)
            lblTitle2.Text = value
        End Set
    End Property

    Public Property EnterTitle() As String
        Get
            Return btnEnter.Text
        End Get
        Set(ByVal value As String)
            btnEnter.Text = value
        End Set
    End Property

    Public Property CancelTitle() As String
        Get
            Return btnCancel.Text
        End Get
        Set(ByVal value As String)
            btnCancel.Text = value
        End Set
    End Property

    Public Property EnterImage() As Image
        Get
            Return btnEnter.Image
        End Get
        Set(ByVal value As Image)
            btnEnter.Image = value
        End Set
    End Property

    Public Property CancelImage() As Image
        Get
            Return btnCancel.Image
        End Get
        Set(ByVal value As Image)
            btnCancel.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Gives Enter, Cancel and Back the images of the on-screen keyboard.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property UseDefaultImages() As Boolean
        Get
            Return m_UseDefaultImages
        End Get
        Set(ByVal value As Boolean)
            m_UseDefaultImages = value
            ApplyImages()
        End Set
    End Property

    Private Sub ApplyImages()
        ' Turning this off leaves the images already on the keys until EnterImage or CancelImage
        ' replace them.
        If Not m_UseDefaultImages Then Return
        btnEnter.Image = My.Resources.Collapse_Right_32
        btnCancel.Image = My.Resources.Close
        ' Index 11 of m_Keys is the blank-caption Back key from the constructor.
        m_Keys(11).Image = My.Resources.Collapse_Left_32
    End Sub

    <DefaultValue(True)> _
    Public Property IsNumuric() As Boolean
        Get
            Return m_IsNumuric
        End Get
        Set(ByVal value As Boolean)
            m_IsNumuric = value
            ' Numeric is passed to both fields. For labels, SendToLabel then accepts only digits,
            ' the point and the minus sign.
            ApplyFields()
        End Set
    End Property

    Public Property PasswordChar() As Char
        Get
            Return m_PasswordChar
        End Get
        Set(ByVal value As Char)
            m_PasswordChar = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(GetType(StringFormatType), "0")> _
    Public Property Format() As StringFormatType
        Get
            Return m_Format
        End Get
        Set(ByVal value As StringFormatType)
            m_Format = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(GetType(StringFormatType), "0")> _
    Public Property Format2() As StringFormatType
        Get
            Return m_Format2
        End Get
        Set(ByVal value As StringFormatType)
            m_Format2 = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(GetType(String), "")> _
    Public Property CustomFormat() As String
        Get
            Return m_CustomFormat
        End Get
        Set(ByVal value As String)
            m_CustomFormat = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedColor() As Color
        Get
            Return m_FocussedColor
        End Get
        Set(ByVal value As Color)
            m_FocussedColor = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedForeColor() As Color
        Get
            Return m_FocussedForeColor
        End Get
        Set(ByVal value As Color)
            m_FocussedForeColor = value
            ApplyFields()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UseDefaultFocusColors() As Boolean
        Get
            Return m_UseDefaultFocusColors
        End Get
        Set(ByVal value As Boolean)
            m_UseDefaultFocusColors = value
            ApplyFields()
        End Set
    End Property

    ''' <summary>
    ''' Colour style of the number keys.
    ''' </summary>
    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property ColorStyle() As FadedColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_ColorStyle = value
            For Each k As gKeyboardButton In m_Keys
                ' Only keys whose IsFunctionKey is false take this style. Enter, Cancel and Back
                ' have their own style properties below.
                If Not k.IsFunctionKey Then k.Parameters.ColorStyle = value
            Next
        End Set
    End Property

    ''' <summary>
    ''' Colour style of the Back key.
    ''' </summary>
    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property FunctionsColorStyle() As FadedColorStyle
        Get
            Return m_FunctionsColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_FunctionsColorStyle = value
            ' Applied to the Back key alone, found by its fixed index 11.
            m_Keys(11).Parameters.ColorStyle = value
        End Set
    End Property

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property EnterColorStyle() As FadedColorStyle
        Get
            Return m_EnterColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_EnterColorStyle = value
            btnEnter.Parameters.ColorStyle = value
        End Set
    End Property

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property CancelColorStyle() As FadedColorStyle
        Get
            Return m_CancelColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_CancelColorStyle = value
            btnCancel.Parameters.ColorStyle = value
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property KeysForeColor() As Color
        Get
            Return m_KeysForeColor
        End Get
        Set(ByVal value As Color)
            m_KeysForeColor = value
            For Each k As gKeyboardButton In m_Keys
                ' Loops over m_Keys, so Enter and Cancel take the colour as well as the grid keys.
                k.ForeColor = value
            Next
        End Set
    End Property

    <DefaultValue(GetType(Font), "")> _
    Public Property KeysFont() As Font
        Get
            Return m_KeysFont
        End Get
        Set(ByVal value As Font)
            m_KeysFont = value
            ' Nothing is stored but leaves the keys' current fonts unchanged.
            If value Is Nothing Then Return
            For Each k As gKeyboardButton In m_Keys
                k.Font = value
            Next
        End Set
    End Property

#End Region
End Class
