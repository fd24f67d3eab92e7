Imports System.ComponentModel
''' <summary>
''' A TextBox that can limit its text to numbers, reformat the text on every change and change its
''' colours on focus. It also has an optional caption label.
''' </summary>
<CLSCompliant(True)> _
Public Class NumericTextBoxWeltevel
    ''' <summary>
    ''' Current TransLator object for changing control direction
    ''' </summary>
    Public TransLator As Dramelio.Controls.CtlTranslator = New Dramelio.Controls.CtlTranslator(Me)

    ''' <summary>
    ''' WeltevelNumricTextBox Class consturctor
    ''' used to initailze variables and component used in project
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The caption starts hidden, which matches the False default of ShowTitle.
        lblTitle.Visible = False
        ' Add any initialization after the InitializeComponent() call.
        Invalidate()
    End Sub

#Region "Variables"

    ''' <summary>
    ''' Used to change control direction depending on translation boolean
    ''' </summary>
    ''' <param name="Arabic">Boolean used to determine control direction
    ''' if true then control set to be arabic (Right to left) else 
    ''' control set to Left to right languages</param>
    Public Sub Translate(ByVal Arabic As Boolean)
        TransLator.Translate(Arabic)
    End Sub

    ''' <summary>
    ''' Used to show or detect if the control title is visible or hide
    ''' </summary>
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property ShowTitle() As Boolean
        Get
            Return mShowTitle
        End Get
        Set(ByVal value As Boolean)
            mShowTitle = value
            lblTitle.Visible = value
            ' Showing the caption copies the stored title into it. Hiding it clears the label
            ' text, but mTitle keeps its value.
            If mShowTitle Then
                lblTitle.Text = Me.mTitle
                lblTitle.Left = 2
            Else
                lblTitle.Text = ""
                lblTitle.Left = 0
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the current value of NumericTextBoxWeltevel Control
    ''' </summary>
    <Browsable(False)> _
   <DefaultValue(0)> _
    <EditorBrowsable(EditorBrowsableState.Never)> _
   Public Property Value() As Decimal
        Get
            ' Val reads only the leading number and always uses a dot as the decimal point, so
            ' "12abc" gives 12, "1,234" gives 1 and "" gives 0. If the conversion throws, the
            ' exception is swallowed and the property returns 0.
            Try
                Value = Val(MyBase.Text)
            Catch ex As Exception

            End Try
        End Get
        Set(ByVal value As Decimal)
            ' When Numeric is False, setting Value leaves the text untouched.
            If (Not (mNumeric)) Then
                Exit Property
            End If

            MyBase.Text = value.ToString
        End Set
    End Property

    ''' <summary>
    ''' Determine if the control is filtering non numeric values
    ''' </summary>
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property Numeric() As Boolean
        Get
            Return mNumeric
        End Get
        Set(ByVal value As Boolean)
            ' Changing this does not reformat the text already shown. It takes effect from the
            ' next text change.
            mNumeric = value
        End Set
    End Property

    ''' <summary>
    ''' Holds the current value of numeric boolean
    ''' </summary>
    Private mNumeric As Boolean = False


    ''' <summary>
    ''' Detect if the control title is used
    ''' </summary>
    <DefaultValue(GetType(String), "")> _
        Public Property Title() As String
        Get
            Return mTitle
        End Get
        Set(ByVal value As String)
            ' The title is always stored, so turning ShowTitle on later still shows it.
            mTitle = value
            If mShowTitle Then
                lblTitle.Text = value
                lblTitle.Left = 2
            Else
                lblTitle.Text = ""
                lblTitle.Left = 0
            End If
        End Set
    End Property
    Private mTitle As String = ""
    Private mShowTitle As Boolean = False

    ''' <summary>
    ''' Used to change the color of the control text title
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.Color), "")> _
    Public Property TitleForeColor() As Color
        Get
            Return lblTitle.ForeColor
        End Get
        Set(ByVal value As Color)
            lblTitle.ForeColor = value

        End Set
    End Property

    ''' <summary>
    ''' Font of text inside the current controll
    ''' </summary>
    <DefaultValue(GetType(Font), "")> _
    Public Property TitleFont() As Font
        Get
            Return lblTitle.Font
        End Get
        Set(ByVal value As Font)
            lblTitle.Font = value
        End Set
    End Property

#Region " Focused control "
    ''' <summary>
    ''' <para>
    ''' Color to be shown when control is focussed
    ''' </para>
    ''' <para>
    ''' &lt;Description(" Color to be shown when control is focussed ")&gt;
    ''' </para>
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedColor() As Color
        Get
            Return m_FocussedColor
        End Get
        Set(ByVal Value As Color)
            m_FocussedColor = Value
            ' Invalidate raises Invalidated, whose handler applies the focus colours again at
            ' once.
            Invalidate()
        End Set
    End Property
    Private m_FocussedColor As Color

    ''' <summary>
    ''' <para>
    ''' Color to be shown when control is in not focussed status
    ''' </para>
    ''' <para>
    ''' &lt;Description(" Color to be shown when control is in not focussed status ")&gt;.
    ''' </para>
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property NotFocussedColor() As Color
        Get
            Return m_NotFocussedColor
        End Get
        Set(ByVal Value As Color)
            m_NotFocussedColor = Value
            Invalidate()
        End Set
    End Property
    Private m_NotFocussedColor As Color

    ''' <summary>
    ''' <para>
    ''' Color of text inside control when focussed
    ''' </para>
    ''' <para>
    ''' &lt;Description(" Color of text inside GUI Textbox when focussed ")&gt;
    ''' </para>
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedForeColor() As Color
        Get
            Return m_FocussedForeColor
        End Get
        Set(ByVal Value As Color)
            m_FocussedForeColor = Value
            Invalidate()
        End Set
    End Property
    Private m_FocussedForeColor As Color

    ''' <summary>
    ''' <para>
    ''' Color of text inside control when not focussed
    ''' </para>
    ''' <para>
    ''' &lt;Description(" Color of text inside control when not focussed ")&gt;
    ''' </para>
    ''' </summary>
    <DefaultValue(GetType(Color), "")> _
    Public Property NotFocussedForeColor() As Color
        Get
            Return m_NotFocussedForeColor
        End Get
        Set(ByVal Value As Color)
            m_NotFocussedForeColor = Value
            Invalidate()
        End Set
    End Property
    Private m_NotFocussedForeColor As Color

    ''' <summary>
    ''' <para>
    ''' Determines whether to show focus colors or not
    ''' </para>
    ''' <para>
    ''' &lt;Description(" Determines whether to show focus colors or not ")&gt;
    ''' </para>
    ''' </summary>
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property UseFocusColors() As Boolean
        Get
            Return m_UseFocusColors
        End Get
        Set(ByVal Value As Boolean)
            m_UseFocusColors = Value
            Invalidate()
        End Set
    End Property
    Private m_UseFocusColors As Boolean = False

#End Region

#End Region

#Region "Events"


    ''' <summary>
    ''' Used to apply the focus colors depending on whether the control is focused
    ''' </summary>
    Private Sub PreformColors()
        ' Colours change only when UseFocusColors is on and the back colour is neither Empty nor
        ' Transparent. The fore colour is applied only together with the back colour.
        If Me.Focused Then
            If (m_UseFocusColors) Then
                If (m_FocussedColor <> Color.Empty) AndAlso (m_FocussedColor <> Color.Transparent) Then
                    BackColor = m_FocussedColor
                    If m_FocussedForeColor <> Color.Empty Then
                        ForeColor = m_FocussedForeColor
                    End If
                End If
            End If
        Else
            If (m_UseFocusColors) Then
                If (m_NotFocussedColor <> Color.Empty) AndAlso (m_NotFocussedColor <> Color.Transparent) Then
                    BackColor = m_NotFocussedColor
                    If m_NotFocussedForeColor <> Color.Empty Then
                        ForeColor = m_NotFocussedForeColor
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Select all text inside the current control when click 
    ''' </summary>
    Private Sub NumericTextBoxWeltevel_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) _
    Handles Me.Click
        Try

            ' Clicking selects the whole text only in numeric mode.
            If Me.Numeric Then
                Me.HideSelection = True
                Me.SelectionStart = 0
                Me.SelectionLength = Me.TextLength
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Used to change control color based in focus status
    ''' </summary>
    Private Sub WeltevelNumricTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

        Try
            ' Unlike PreformColors, this branch does not skip a Transparent back colour. It also
            ' sets the fore colour even when no back colour is set.
            If (m_UseFocusColors) Then
                If m_FocussedColor <> Color.Empty Then
                    BackColor = m_FocussedColor
                End If
                If m_FocussedForeColor <> Color.Empty Then
                    ForeColor = m_FocussedForeColor
                End If
            End If
            ' With the default -2020 argument, SetMyText leaves the text unchanged.
            Me.SetMyText(-2020)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This runs on every invalidation, so the colours follow the current focus state whenever the
    ''' control is invalidated.
    ''' </summary>
    Private Sub NumericTextBoxWeltevel_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        PreformColors()
    End Sub

    ''' <summary>
    ''' Retrive busy state of textbox numeric value 
    ''' used to avoid extra calculations or assignments 
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return m_IsBusy
        End Get
    End Property

    ''' <summary>
    ''' Handles the keydown event of the control
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
  Handles Me.KeyDown

    End Sub

    ''' <summary>
    ''' Restore control color status when out of focus
    ''' </summary>
    Private Sub NumericTextBoxWeltevel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            If m_UseFocusColors Then
                If m_NotFocussedColor <> Color.Empty Then
                    BackColor = m_NotFocussedColor
                End If

                If m_NotFocussedForeColor <> Color.Empty Then
                    ForeColor = m_NotFocussedForeColor
                End If
                ' Leaving also resets the font style to Regular, but only when focus colours are
                ' used.
                If Font.Style <> FontStyle.Regular Then Font = New Font(Font, FontStyle.Regular)
            End If

            If mNumeric Then SetMyText(-2020)


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Used to detect if current control format task is string format according to X, Y, Z, or T
    ''' </summary>
    <DefaultValue(GetType(StringFormatType), "0")> _
    Public Property Format() As StringFormatType
        Get
            Return m_Format
        End Get
        Set(ByVal value As StringFormatType)
            m_Format = value
        End Set
    End Property
    ''' <summary>
    ''' Used to adjust string format according to format display needed
    ''' </summary>
    <DefaultValue(GetType(String), "")> _
    Public Property CustomFormat() As String
        Get
            Return m_CustomFormat
        End Get
        Set(ByVal value As String)
            m_CustomFormat = value
        End Set
    End Property
    ''' <summary>
    ''' Used to reposition the title when the control is resized
    ''' </summary>
    Private Sub WeltevelNumricTextBox_Resize(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.Resize
        ' Hiding the caption also clears its text, as ShowTitle does.
        If mShowTitle Then
            lblTitle.Left = 20
        Else
            lblTitle.Text = ""
            lblTitle.Left = 0
        End If
    End Sub

    ''' <summary>
    ''' Represents current status of control if not ready or busy  
    ''' </summary>
    Private m_IsWorking As Boolean
    ''' <summary>
    ''' When True, the numeric reformatting in TextChanged does not move the caret after assigning
    ''' the new text.
    ''' </summary>
    Friend IsAttachSync As Boolean
    ''' <summary>
    ''' Used to Detect of the textbox value is a number or not
    ''' if numeric then update value else check for comma/digit 
    ''' and if valid update value else keep old value
    ''' </summary>
    Private Sub NumericTextBoxWeltevel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.TextChanged
        Dim AddZero As Boolean
        Dim tmpStr As String
        Try
            m_IsBusy = True
            ' Assigning MyBase.Text below raises TextChanged again. This flag makes that nested
            ' call exit at once instead of reformatting a second time.
            If m_IsWorking Then Exit Sub
            If Numeric Then
                Try
                    m_IsWorking = True
                    ' The caret position is saved because assigning Text moves the caret.
                    Dim tmpP As Integer = Me.SelectionStart
                    ' An empty box is remembered so that the reformatted text can be fully
                    ' selected, letting the next keystroke replace it.
                    If MyBase.Text = "" Then AddZero = True
                    ' Only these two formats pass a pattern to GetNumString.
                    If m_Format = StringFormatType.DoubleNumber Or m_Format = StringFormatType.Money Then
                        tmpStr = GeneralFunctions.GetNumString(MyBase.Text, GetFrmatStr)
                    Else
                        tmpStr = GeneralFunctions.GetNumString(MyBase.Text)
                    End If

                    MyBase.Text = tmpStr
                    If AddZero Then
                        Me.SelectionStart = 0
                        Me.SelectionLength = MyBase.Text.Length
                    Else
                        If Not IsAttachSync Then
                            ' The saved caret is put back only if it lies from 1 to the new text
                            ' length. Otherwise, including position 0, it goes to the end.
                            If tmpP > 0 AndAlso tmpP <= MyBase.Text.Length Then
                                Me.SelectionStart = tmpP
                            Else
                                Me.SelectionStart = MyBase.Text.Length
                            End If
                        End If

                    End If
                Catch ex As Exception

                Finally
                    m_IsWorking = False
                End Try


            Else
                Try
                    m_IsWorking = True
                    PreformFormat(sender)
                    ' Removes every character with code 127 from the text.
                    MyBase.Text = MyBase.Text.Replace(Chr(127), "")
                Finally
                    m_IsWorking = False
                End Try
            End If


        Catch ex As Exception

        Finally
            m_IsBusy = False
        End Try


    End Sub

    ''' <summary>
    ''' Used to validate if current control change visibility status need to 
    ''' reassign control property of the new text
    ''' </summary>
    Private Sub NumericTextBoxWeltevel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Invalidate()
        SetMyText(-2020)
    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Used to reassign the control text from the current value
    ''' </summary>
    Private Sub SetMyText(Optional ByVal Value As Decimal = -2020)
        If Not mNumeric Then
            Exit Sub
        End If

        ' -2020 is the default of Value, and calling with it changes nothing. A non-zero value
        ' writes the parsed current Value back as text, and zero clears the text.
        If Value <> -2020 Then
            If Value <> 0 Then
                Text = CStr(Me.Value)
            Else
                Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Used to format the text of the textbox according to the current format type
    ''' </summary>
    Private Sub PreformFormat(ByVal sender As Object)
        ' sender must be a TextBox. Each case replaces its Text, and the saved caret position is
        ' put back at the end.
        Dim tmpPos As Integer = CType(sender, TextBox).SelectionStart
        Select Case m_Format
            Case StringFormatType.Number
                Dim numStr As String = CType(sender, TextBox).Text
                Dim numValue As Double = GeneralFunctions.GetNumOnly(CType(sender, TextBox).Text)
                ' CustomFormat needs a {0} placeholder for the value to appear. Unmatched braces
                ' throw FormatException, which TextChanged swallows.
                numStr = String.Format(CustomFormat, numValue)
                CType(sender, TextBox).Text = numStr
            Case StringFormatType.Text
                Dim textStr As String = CType(sender, TextBox).Text
                textStr = String.Format(CustomFormat, textStr)
                CType(sender, TextBox).Text = textStr
            Case StringFormatType.Money
                Dim moneyStr As String = CType(sender, TextBox).Text
                moneyStr = String.Format(GetFrmatStr(), moneyStr)
                CType(sender, TextBox).Text = moneyStr
            Case StringFormatType.DoubleNumber
                ' For example, "3.456" becomes 3.456 and is shown as "3.46". Text with no leading
                ' number is shown as "0.00".
                Dim doubleValue As Double = Val(CType(sender, TextBox).Text)
                Dim doubleStr As String = doubleValue.ToString(GetFrmatStr())
                CType(sender, TextBox).Text = doubleStr
            Case StringFormatType.Custom
                Dim customStr As String = CType(sender, TextBox).Text
                customStr = String.Format(CustomFormat, customStr)
                CType(sender, TextBox).Text = customStr
        End Select
        CType(sender, TextBox).SelectionStart = tmpPos
    End Sub

    ''' <summary>
    ''' Used to detect string format to be converted to string
    ''' </summary>
    Private Function GetFrmatStr() As String
        ' Formats other than these three get an empty pattern.
        Select Case m_Format
            Case StringFormatType.DoubleNumber
                Return "0.00"
            Case StringFormatType.Money
                Return "c{0:0.00}"
            Case StringFormatType.Custom
                Return CustomFormat
            Case Else

                Return ""

        End Select
    End Function

    Private m_Format As StringFormatType
    Private m_CustomFormat As String = ""


#End Region

#Region "Variables"

    ''' <summary>
    ''' Represents current status of control if not ready or busy  
    ''' </summary>
    Private m_IsBusy As Boolean


#End Region


End Class
