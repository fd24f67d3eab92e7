' Previews how an object's user-defined style attributes look on a button. One of the Original*
' setters picks a source control, calls Reset to discard any earlier preview, and places a new
' preview control of the matching type in the layout panel. Setting CurrentObject then runs
' LoadMe, which passes the object's attributes to the shared ApplyUDFStyle overload for that
' control type. The colour, image and hide-text editors write attributes back to the object and
' reload the preview. busyLoading and isreseting stop the editor event handlers from writing back
' values that the code itself is loading.
Imports Dramelio.POS.UI
Imports Dramelio.API
Imports Dramelio.Controls
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Common
Imports Dramelio
Imports Dramelio.UserDefinedFields
Public Class ObjectPreview
    ''' <summary>
    ''' Unspesified is 0, so Category and Item take 1 and 2 by implicit numbering.
    ''' </summary>
    Enum ObjectPreviewType
        Unspesified = 0
        Category
        Item
    End Enum
#Region "Object Preview"
    Private m_CurrentObject As Dramelio.Interfaces.IUDF
    ''' <summary>
    ''' Nothing is ignored, so the previous object stays current. Any other value is stored and
    ''' loaded at once. A preview control must already exist, because LoadMe ends by refreshing
    ''' PreviewControl, which throws when none is set.
    ''' </summary>
    Public Property CurrentObject() As Dramelio.Interfaces.IUDF
        Get
            Return m_CurrentObject
        End Get
        Set(ByVal value As Dramelio.Interfaces.IUDF)
            If value Is Nothing Then
                Return
            End If
            m_CurrentObject = value
            If Not m_CurrentObject Is Nothing Then LoadMe()
        End Set
    End Property

#End Region
#Region "Preview Window"
    ''' <summary>
    ''' Returns True when the button, radio, gRadio and gButton preview fields are all Nothing.
    ''' PreviewTitle and the image-size setters use it to avoid touching a preview that is not
    ''' there.
    ''' </summary>
    Private Function isNotSet() As Boolean
        Dim b As Boolean = True
        If Not m_btnPreview Is Nothing Then b = False
        If Not m_rdPreview Is Nothing Then b = False
        If Not m_rdgPreview Is Nothing Then b = False
        If Not m_rdgPButton Is Nothing Then b = False
        Return b
    End Function
    ''' <summary>
    ''' Kept apart from the preview's Text so that chkHideText can bring the title back after
    ''' blanking it.
    ''' </summary>
    Private m_prevTitle As String
    ''' <summary>
    ''' True while LoadMe or LoadMeGControl fill the preview. Those methods and
    ''' BrowseFile1_FileChange return at once while it is set, so loading cannot re-enter and a file
    ''' path set during loading is not written back to the object.
    ''' </summary>
    Private busyLoading As Boolean
    Public Property PreviewTitle() As String
        Get
            Return Me.m_prevTitle
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then
                Return
            End If
            Me.m_prevTitle = value
            ' The title is stored even with no preview, but it is copied to the preview's Text
            ' only when a preview exists.
            If isNotSet() Then Return
            If PreviewControl Is Nothing Then Return
            Me.PreviewControl.Text = value
        End Set
    End Property
#End Region
#Region "Object Preview Radio GRadio"
    Private m_OrgItemRadion As ItemButtonBase
    ''' <summary>
    ''' Set during Reset and during the gRadioButton and gButton ApplyUDFStyle runs, so their own
    ''' changes to chkHideText do not trigger a HideButtonText write back to the object.
    ''' </summary>
    Private isreseting As Boolean
    Private m_OrgRadio As Dramelio.POS.UI.POSRadioButton
    Public Property OriginalRadion() As Dramelio.POS.UI.POSRadioButton
        Get
            Return Me.m_OrgRadio
        End Get
        Set(ByVal value As Dramelio.POS.UI.POSRadioButton)
            If value Is Nothing Then Return
            ' Reset must come first. It removes the old preview from the panel and nulls every
            ' preview field, so afterwards PreviewControl can only return the control created
            ' here.
            Reset()
            Me.m_OrgRadio = value
            Me.m_rdPreview = New POSRadioButton
            Me.m_rdPreview.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Trans
            ' The preview starts as a copy of the source radio, made after its fade colour style
            ' is set to Trans.
            Me.m_rdPreview.CopyFrom(value)
            SetBrnPrewiew()
        End Set
    End Property

    Public Property OriginalItembRadion() As ItemButtonBase
        Get
            Return Me.m_OrgItemRadion
        End Get
        Set(ByVal value As ItemButtonBase)
            If value Is Nothing Then Return
            Reset()
            Me.m_OrgItemRadion = value
            ' An item button source gets a fresh POSRadioButton preview with default settings.
            Me.m_rdPreview = New POSRadioButton
            SetBrnPrewiew()
        End Set
    End Property
    Public Property OriginalRdbutton() As Dramelio.Controls.RDButton
        Get
            Return Me.m_OrgRDButton
        End Get
        Set(ByVal value As Dramelio.Controls.RDButton)
            If value Is Nothing Then Return
            Reset()
            Me.m_OrgRDButton = value
            Me.m_rDBtnPreview = New RDButton
            ' The RDButton preview is drawn with button appearance rather than as a round radio.
            Me.m_rDBtnPreview.Appearance = Windows.Forms.Appearance.Button
            SetBrnPrewiew()
        End Set
    End Property
    Public Property OriginalGRadion() As Dramelio.Controls.gRadioButton
        Get
            Return Me.m_OrgGRadio
        End Get
        Set(ByVal value As Dramelio.Controls.gRadioButton)
            If value Is Nothing Then Return
            Reset()
            Me.m_OrgGRadio = value
            ' The gRadioButton preview is made to look like a button before SetBrnPrewiew places
            ' it: button appearance, two-colour rendering, Trans colour style and centred text.
            Me.m_rdgPreview = New gRadioButton
            Me.m_rdgPreview.Appearance = Windows.Forms.Appearance.Button
            Me.m_rdgPreview.RenderType = SelectionBoxRenderType.TwoColorRenderer
            Me.m_rdgPreview.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Trans
            Me.m_rdgPreview.TextAlign = ContentAlignment.MiddleCenter
            SetBrnPrewiew()
        End Set
    End Property

    Public Property OriginalGButton() As Dramelio.Controls.gButton
        Get
            Return Me.m_OrgGButton
        End Get
        Set(ByVal value As Dramelio.Controls.gButton)
            If value Is Nothing Then Return
            Reset()
            Me.m_OrgGButton = value
            ' The gButton preview only has its colour style set to Trans before it is placed.
            Me.m_rdgPButton = New gButton
            Me.m_rdgPButton.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Trans
            SetBrnPrewiew()
        End Set
    End Property
    ''' <summary>
    ''' Removes whichever preview control sits in TableLayoutPanel1 and clears the image path and
    ''' the hide-text box. In Finally it nulls all five preview fields whether or not the removal
    ''' succeeded. The Original* source fields keep their values.
    ''' </summary>
    Private Sub Reset()
        Try
            ' isreseting stays True while chkHideText is unchecked below, so the CheckedChanged
            ' handler does not store HideButtonText = False on the current object.
            isreseting = True
            For Each c As Control In TableLayoutPanel1.Controls
                If c Is m_btnPreview Then
                    TableLayoutPanel1.Controls.Remove(c)
                    Continue For
                ElseIf c Is m_rdPreview Then
                    TableLayoutPanel1.Controls.Remove(c)
                    Continue For
                ElseIf c Is m_rdgPreview Then
                    TableLayoutPanel1.Controls.Remove(c)
                    Continue For
                ElseIf c Is m_rdgPButton Then
                    TableLayoutPanel1.Controls.Remove(c)
                    Continue For
                ElseIf c Is m_rDBtnPreview Then
                    TableLayoutPanel1.Controls.Remove(c)
                    Continue For
                End If
            Next
            Me.BrowseFile1.FilePath = ""
            chkHideText.Checked = False
        Catch ex As Exception
            ' Errors are shown in a message box instead of being thrown, so the calling setter
            ' still goes on to create its new preview.
            GAMsgBox.ShowMsgbox(ex)
        Finally
            m_btnPreview = Nothing
            m_rdPreview = Nothing
            m_rdgPreview = Nothing
            m_rdgPButton = Nothing
            m_rDBtnPreview = Nothing
            isreseting = False
        End Try

    End Sub
    ''' <summary>
    ''' Docks the current preview to fill its cell and adds it at column 0, row 3 of
    ''' TableLayoutPanel1, then moves it to column 2. PreviewControl throws if no preview exists, so
    ''' callers assign a preview field first.
    ''' </summary>
    Private Sub SetBrnPrewiew()
        PreviewControl.Dock = DockStyle.Fill
        TableLayoutPanel1.Controls.Add(PreviewControl, 0, 3)
        TableLayoutPanel1.SetColumn(PreviewControl, 2)
    End Sub

    Private m_OrgButn As POSButton
    Private m_OrgGRadio As Dramelio.Controls.gRadioButton
    Private m_OrgGButton As Dramelio.Controls.gButton
    Private m_OrgRDButton As Dramelio.Controls.RDButton
    ''' <summary>
    ''' At most one of these five preview fields is non-Nothing at a time, because every Original*
    ''' setter calls Reset, which nulls them all, before creating its own preview.
    ''' </summary>
    Private m_btnPreview As Dramelio.POS.UI.POSButton
    Private m_rdPreview As Dramelio.POS.UI.POSRadioButton
    Private m_rdgPreview As Dramelio.Controls.gRadioButton
    Private m_rdgPButton As Dramelio.Controls.gButton
    Private m_rDBtnPreview As Dramelio.Controls.RDButton
    Private busyPr As Boolean
    ''' <summary>
    ''' Follows the same pattern as the other setters: Reset, remember the source, create a
    ''' POSButton preview copied from it, then place it.
    ''' </summary>
    Public Property OriginalButton() As Dramelio.POS.UI.POSButton
        Get
            Return m_OrgButn
        End Get
        Set(ByVal value As Dramelio.POS.UI.POSButton)
            If value Is Nothing Then Return
            Reset()
            Me.m_OrgButn = value
            Me.m_btnPreview = New POSButton
            Me.m_btnPreview.CopyFrom(value)
            SetBrnPrewiew()
        End Set
    End Property

    ''' <summary>
    ''' Throws instead of returning Nothing when no button preview exists.
    ''' </summary>
    Private ReadOnly Property btnPreview() As Dramelio.POS.UI.POSButton
        Get
            If m_btnPreview Is Nothing Then Throw New Exceptions.TORVARAExecption("Original Preview Button is not set")
            Return m_btnPreview
        End Get
    End Property
    Private ReadOnly Property RDPreview() As Dramelio.POS.UI.POSRadioButton
        Get
            If Me.m_rdPreview Is Nothing Then Throw New Exceptions.TORVARAExecption("Original Preview Radio is not set")
            Return m_rdPreview
        End Get
    End Property
    ''' <summary>
    ''' Checks the five preview fields in turn and returns the one that is set, with later checks
    ''' taking precedence. Throws when none is set, so every caller needs a preview to exist first.
    ''' </summary>
    Private ReadOnly Property PreviewControl() As Control
        Get
            Dim ctl As Control = Nothing
            If Not m_btnPreview Is Nothing Then ctl = Me.m_btnPreview
            If Not m_rdPreview Is Nothing Then ctl = Me.m_rdPreview
            If Not m_rdgPreview Is Nothing Then ctl = Me.m_rdgPreview
            If Not m_rdgPButton Is Nothing Then ctl = Me.m_rdgPButton

            If Not Me.m_rDBtnPreview Is Nothing Then ctl = Me.m_rDBtnPreview
            If ctl Is Nothing Then Throw New Exceptions.TORVARAExecption("Preview Control Is not set")
            Return ctl
        End Get
    End Property
    ''' <summary>
    ''' Makes the same choice as PreviewControl but is typed Object, so callers reach Image and
    ''' FadeApperance through late binding on whichever preview type is current. A member the actual
    ''' control lacks raises an error at run time.
    ''' </summary>
    Private Function GetPrevCtl() As Object
        Dim ctl As Control = Nothing
        If Not m_btnPreview Is Nothing Then ctl = Me.m_btnPreview
        If Not m_rdPreview Is Nothing Then ctl = Me.m_rdPreview
        If Not m_rdgPreview Is Nothing Then ctl = Me.m_rdgPreview
        If Not m_rdgPButton Is Nothing Then ctl = Me.m_rdgPButton
        If Not Me.m_rDBtnPreview Is Nothing Then ctl = Me.m_rDBtnPreview

        If ctl Is Nothing Then Throw New Exceptions.TORVARAExecption("Preview Control Is not set")
        Return ctl
    End Function
    ''' <summary>
    ''' Fills the preview directly from the BackColor, ForeColor, BackColorMed and Image attributes,
    ''' each in its own Try so that one bad or missing attribute does not stop the rest. It then
    ''' redraws any image with each side capped at MaxWidth or MaxHeight.
    ''' </summary>
    Private Sub LoadMeGControl()
        Dim ih As Integer, iw As Integer
        If busyLoading Then Return
        If m_CurrentObject Is Nothing Then Return
        Dim gctl As Dramelio.Controls.IGControl, gcctl As Dramelio.Controls.IGCheckControl
        If TypeOf Me.PreviewControl Is Dramelio.Controls.IGControl Then gctl = Me.PreviewControl
        If TypeOf Me.PreviewControl Is Dramelio.Controls.IGCheckControl Then gcctl = Me.PreviewControl

        Try
            busyLoading = True
            Dim udf As UserDefinedFields.UDFItem
            Try
                udf = m_CurrentObject.Attributes.Item("BackColor")
                If Not udf Is Nothing AndAlso udf.Value <> "" Then
                    ' Colours are stored as the packed integer from Color.ToArgb, and Val parses
                    ' the text back with its sign. For example, opaque red is stored as -65536,
                    ' and FromArgb(-65536) gives red again.
                    PreviewControl.BackColor = Color.FromArgb(Val(udf.Value))
                    btnBackColor.BackColor = PreviewControl.BackColor
                End If
            Catch ex As Exception

            End Try
            Try
                udf = m_CurrentObject.Attributes.Item("ForeColor")
                If Not udf Is Nothing AndAlso udf.Value <> "" Then
                    PreviewControl.ForeColor = Color.FromArgb(Val(udf.Value))
                    btnForeColor.BackColor = PreviewControl.ForeColor
                End If
            Catch ex As Exception

            End Try
            ' With no BackColorMed stored, the fade's medium colour is set to the back colour just
            ' copied into btnBackColor.
            Try
                udf = m_CurrentObject.Attributes.Item("BackColorMed")
                If Not udf Is Nothing AndAlso udf.Value <> "" Then

                Else
                    Me.GetPrevCtl.FadeApperance.BackColorMedium = btnBackColor.BackColor
                End If
            Catch ex As Exception

            End Try
            Try
                udf = m_CurrentObject.Attributes.Item("Image")
                If Not udf Is Nothing AndAlso Not udf.Value Is Nothing Then
                    Me.GetPrevCtl.Image = Drawing.Image.FromFile(udf.Value)
                    Me.BrowseFile1.FilePath = udf.Value
                    ' The image's natural size is recorded so that only sides larger than the
                    ' limits get reduced below.
                    If Not GetPrevCtl.Image Is Nothing Then
                        ih = Me.GetPrevCtl.Image.Height
                        iw = Me.GetPrevCtl.Image.Width
                    End If
                End If
            Catch ex As Exception

            End Try

            ' Example: a 300 by 60 image is redrawn at 128 by 60.
            If Not Me.GetPrevCtl.Image Is Nothing Then
                If ih > MaxHeight Then ih = MaxHeight
                If iw > MaxWidth Then iw = MaxWidth
                Me.GetPrevCtl.Image = New Drawing.Bitmap(Me.GetPrevCtl.Image, New Drawing.Size(iw, ih))
            End If
        Catch ex As Exception
            ' The exception is rethrown, but Finally still clears busyLoading, so later loads are
            ' not blocked.
            Throw
        Finally
            busyLoading = False
        End Try

        Me.PreviewControl.Refresh()
    End Sub
    ''' <summary>
    ''' For gRadioButton, gButton, POSButton and POSRadioButton previews, it hands styling to the
    ''' matching shared ApplyUDFStyle and then syncs the two colour swatch buttons. Other preview
    ''' types only get the BackColor attribute. busyLoading prevents re-entry and keeps the file
    ''' path set by ApplyUDFStyle from being written back.
    ''' </summary>
    Private Sub LoadMe()
        If busyLoading Then Return
        If m_CurrentObject Is Nothing Then Return
        Try
            busyLoading = True
            Try
                If TypeOf Me.PreviewControl Is Dramelio.Controls.gRadioButton Or TypeOf Me.PreviewControl Is Dramelio.Controls.gButton Or TypeOf Me.PreviewControl Is UI.POSButton Or TypeOf Me.PreviewControl Is UI.POSRadioButton Then
                    If TypeOf Me.PreviewControl Is Dramelio.Controls.gRadioButton Then
                        Dim o As Dramelio.Controls.gRadioButton = Me.PreviewControl
                        ' A Catalog.LineItem counts as an item, which makes ApplyUDFStyle use its
                        ' item palette. Passing Me lets the shared method update this control's
                        ' swatches, file box and checkbox.
                        ApplyUDFStyle(CurrentObject, o, IIf(TypeOf Me.CurrentObject Is Catalog.LineItem, True, False), Me)
                    ElseIf TypeOf Me.PreviewControl Is Dramelio.Controls.gButton Then
                        Dim o As Dramelio.Controls.gButton = Me.PreviewControl
                        ApplyUDFStyle(CurrentObject, o, IIf(TypeOf Me.CurrentObject Is Catalog.LineItem, True, False), Me)
                    ElseIf TypeOf Me.PreviewControl Is UI.POSButton Then
                        Dim o As UI.POSButton = Me.PreviewControl
                        ApplyUDFStyle(CurrentObject, o)
                    ElseIf TypeOf Me.PreviewControl Is UI.POSRadioButton Then
                        Dim o As UI.POSRadioButton = Me.PreviewControl
                        ApplyUDFStyle(CurrentObject, o)
                    End If
                    Dim udf As UserDefinedFields.UDFItem
                    udf = m_CurrentObject.Attributes.Item("BackColor")
                    ' This FromArgb call takes the attribute text directly through implicit
                    ' string-to-Integer conversion, so the text must be a plain integer.
                    If Not udf Is Nothing AndAlso udf.Value <> "" Then btnBackColor.BackColor = Color.FromArgb(udf.Value)
                    udf = m_CurrentObject.Attributes.Item("ForeColor")
                    If Not udf Is Nothing AndAlso udf.Value <> "" Then btnForeColor.BackColor = Color.FromArgb(udf.Value)
                    ' Returning inside the Try skips the Refresh at the end, while Finally still
                    ' clears busyLoading.
                    Return

                End If
                Dim udf1 As UserDefinedFields.UDFItem
                udf1 = m_CurrentObject.Attributes.Item("BackColor")
                If Not udf1 Is Nothing AndAlso udf1.Value <> "" Then
                    If TypeOf Me.PreviewControl Is Dramelio.Controls.gRadioButton Then
                        Dim o As Dramelio.Controls.gRadioButton = Me.PreviewControl
                        ApplyUDFStyle(udf1, o)
                    Else
                        ' Other preview types, such as the RDButton preview, only take the back
                        ' colour here.
                        Me.PreviewControl.BackColor = Color.FromArgb(Val(udf1.Value))
                        btnBackColor.BackColor = PreviewControl.BackColor

                    End If
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception
            Throw
        Finally
            busyLoading = False
        End Try
        Me.PreviewControl.Refresh()
    End Sub
    ''' <summary>
    ''' Uses MaxWidth and MaxHeight as the image size limits.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As Dramelio.POS.UI.POSButton)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight)
    End Sub
    ''' <summary>
    ''' Walks the attributes once and applies each recognised title. Empty values are skipped, and a
    ''' Nothing value also equals "" in VB comparisons, so it is skipped too. ImageHeight and
    ''' ImageWidth are only collected during the loop and applied afterwards, so their order
    ''' relative to Image does not matter.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As Dramelio.POS.UI.POSButton, ByVal mWidth As Integer, ByVal mHeight As Integer)
        Dim medSet As Boolean
        Dim ih As Integer, iw As Integer
        Dim fileImg As Image = Nothing
        For Each udf As UserDefinedFields.UDFItem In value.Attributes
            If udf.Value = "" Then Continue For
            Select Case udf.Title
                Case "BackColor"
                    If Not udf.Value Is Nothing Then btn.BackColor = Color.FromArgb(Val(udf.Value))
                Case "BackColorMed"
                    If Not udf.Value Is Nothing Then
                        btn.FadeApperance.BackColorMedium = Color.FromArgb(Val(udf.Value))
                        medSet = True
                    End If
                Case "ForeColor"
                    If Not udf.Value Is Nothing Then btn.ForeColor = Color.FromArgb(Val(udf.Value))
                Case "TextImageRelation"
                    If Not udf.Value Is Nothing Then
                        ' Enum.Parse accepts either the member name or its number as text, for
                        ' example "ImageBeforeText" or "4".
                        Dim rel As TextImageRelation = [Enum].Parse(GetType(TextImageRelation), udf.Value)
                        btn.TextImageRelation = rel
                    End If
                Case "Image"
                    If System.IO.File.Exists(udf.Value) Then
                        fileImg = Drawing.Image.FromFile(udf.Value)
                        btn.Image = fileImg
                    End If
                Case "ImageHeight"
                    ih = CInt(udf.Value)
                Case "ImageWidth"
                    iw = CInt(udf.Value)
                Case "HideButtonText"
                    ' The text is converted to Boolean: "True" blanks the button text and "False"
                    ' keeps it. IIf evaluates both branches before choosing.
                    btn.Text = IIf(udf.Value, "", btn.Text)
            End Select
        Next
        ' Without a BackColorMed attribute, the medium fade colour copies the fade back colour.
        If Not medSet Then btn.FadeApperance.BackColorMedium = btn.FadeApperance.BackColor
        If btn.Image IsNot Nothing Then
            ' Example: an ImageHeight of 200 is capped to 128. A missing size attribute leaves
            ' that side at 0, the Bitmap constructor then throws, and the empty Catch keeps the
            ' image at its loaded size.
            If ih > mHeight Then
                ih = mHeight
            End If
            If iw > mWidth Then
                iw = mWidth
            End If
            Try
                Dim oldImg As Image = btn.Image
                btn.Image = New Drawing.Bitmap(oldImg, New Drawing.Size(iw, ih))
                ' Only an image loaded from file in this call is disposed after rescaling. An
                ' image the button already had is left alone.
                If oldImg Is fileImg Then oldImg.Dispose()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Fixed at True, so the gRadioButton overload always takes the simple-fading branch with its
    ''' two-entry starting palettes.
    ''' </summary>
    Private Shared ReadOnly Property UseSimpleFading() As Boolean
        Get
            Return True
        End Get
    End Property
    ''' <summary>
    ''' This overload and the next two fill in MaxWidth, MaxHeight, False for isItem and Nothing for
    ''' the preview as needed, then forward to the full overload.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gRadioButton)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight, False, Nothing)
    End Sub
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gRadioButton, ByVal objPrv As ObjectPreview)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight, False, objPrv)
    End Sub
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gRadioButton, ByVal isItem As Boolean, ByVal objPrv As ObjectPreview)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight, isItem, objPrv)
    End Sub
    ''' <summary>
    ''' Builds two palettes from fixed starting colours plus the BackColor and BackColorMed
    ''' attributes: backColors for ordinary buttons and itemColors for items. It assigns the chosen
    ''' palette as the unchecked gradient. When objPrv is given, it also mirrors the values into
    ''' that preview's swatches, file box and hide-text box. Errors are shown in a message box, not
    ''' thrown.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gRadioButton, ByVal mWidth As Integer, ByVal mHeight As Integer, ByVal isItem As Boolean, ByVal objPrv As ObjectPreview)
        Dim bc As Color = Drawing.Color.Empty
        Try
            ' Setting isreseting on objPrv keeps the chkHideText.Checked change below from writing
            ' back to the object.
            If Not objPrv Is Nothing Then objPrv.isreseting = True
            Dim itemColors As New ArrayList, backColors As New ArrayList
            If UseSimpleFading Then
                itemColors.Add(Color.FromArgb(105, 105, 105))
                itemColors.Add(Color.FromArgb(53, 52, 55))
                backColors.Add(Color.FromArgb(245, 245, 245))
                backColors.Add(Color.FromArgb(245, 245, 245))
            Else
                itemColors.Add(Color.Wheat)
                itemColors.Add(Color.WhiteSmoke)
                itemColors.Add(Color.Wheat)
                itemColors.Add(Color.Wheat)
                itemColors.Add(Color.Wheat)
                backColors.Add(Color.FromArgb(245, 245, 245))
                backColors.Add(Color.FromArgb(245, 245, 245))
                backColors.Add(Color.FromArgb(232, 232, 232))
                backColors.Add(Color.FromArgb(245, 245, 245))
            End If
            ' Border width and font are always forced. The border colour is set to gray only when
            ' none is set.
            btn.Parameters.BorderWidth = 1
            btn.Font = New Font("Verdana", 10, FontStyle.Bold)
            If btn.Parameters.Colors.BorderColor = Color.Empty Then btn.Parameters.Colors.BorderColor = Color.Gray
            Dim c As Color
            Dim argb As Integer
            For Each udf As UserDefinedFields.UDFItem In value.Attributes
                If udf.Value = "" Then Continue For
                Select Case udf.Title
                    ' Example with simple fading and a BackColor c: backColors becomes
                    ' [(245,245,245), (245,245,245), c] and itemColors becomes [c, c, c at alpha
                    ' 100].
                    Case "BackColor"
                        c = Color.FromArgb(Val(udf.Value))
                        argb = Val(udf.Value)
                        If Not UseSimpleFading Then
                            backColors(0) = c
                        End If
                        backColors.Add(c)
                        If Not UseSimpleFading Then
                            itemColors(0) = c
                            itemColors(1) = c
                        Else
                            itemColors(0) = c
                            itemColors(1) = c
                            ' Color.FromArgb(100, c) is c with its alpha set to 100, a partly
                            ' transparent copy.
                            itemColors.Add(Color.FromArgb(100, c))
                        End If
                        If Not objPrv Is Nothing Then objPrv.btnBackColor.BackColor = c
                    Case "BackColorMed"
                        argb = Val(udf.Value)
                        ' BackColorMed goes in at index 1 of backColors, between the first grey and
                        ' any BackColor appended later, whatever order the attributes come in.
                        backColors.Insert(1, Color.FromArgb(argb))
                        itemColors.Add(Color.FromArgb(argb))
                    Case "ForeColor"
                        argb = Val(udf.Value)
                        ' The fore colour is held in bc and applied after the loop, so the
                        ' unchecked colours receive it as well.
                        bc = Color.FromArgb(argb)
                        If Not objPrv Is Nothing Then objPrv.btnForeColor.BackColor = btn.ForeColor
                    Case "Image"
                        ' A CategoryButton takes its image from the cached thumbnail for its
                        ' CategoryID and ignores the stored path. Other buttons load the file if
                        ' it exists and report the path to objPrv.
                        If TypeOf btn Is CategoryButton Then
                            Dim cb As CategoryButton = btn
                            Dim img As DBImage = DbImageCollection.GetCachedImage(cb.CategoryID, DbImageType.Thumbnail, Dramelio.Common.Caching.CacheItemStatusType.CategoriesImages)
                            If Not img Is Nothing Then cb.Image = img.ToImage
                        Else
                            If System.IO.File.Exists(udf.Value) Then btn.Image = Drawing.Image.FromFile(udf.Value)
                            If Not objPrv Is Nothing Then objPrv.BrowseFile1.FilePath = udf.Value
                        End If
                    Case "HideButtonText"
                        btn.Text = IIf(udf.Value, "", btn.Text)
                        If Not objPrv Is Nothing Then objPrv.chkHideText.Checked = udf.Value
                End Select
            Next
            ' When neither BackColor nor BackColorMed was present, the list still holds only its
            ' two starting entries, so a third fixed colour is appended.
            If backColors.Count = 2 Then backColors.Add(Color.FromArgb(189, 187, 192))
checkColors:
            ' Any Color.Empty entry is removed. Because RemoveAt shifts later entries down, the
            ' scan restarts from index 0 after each removal instead of continuing with a stale
            ' index.
            For i As Integer = 0 To backColors.Count - 1
                If CType(backColors(i), Color) = Color.Empty Then
                    backColors.RemoveAt(i)
                    GoTo checkColors
                End If
            Next
            ' Item buttons take the itemColors palette in place of backColors. The empty-colour
            ' filtering above applies only to backColors.
            If isItem Then backColors = itemColors
            ' ToArray with the Color type produces a typed Color() array rather than an Object
            ' array.
            btn.Parameters.UnCheckedColors.BackColors = backColors.ToArray(GetType(Color))
            ' The fore colour is applied to the button and to the unchecked colours only when a
            ' ForeColor attribute was present.
            If bc <> Color.Empty Then
                btn.ForeColor = bc
                btn.Parameters.UnCheckedColors.ForeColor = bc
            End If
            Return
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            If Not objPrv Is Nothing Then objPrv.isreseting = False
        End Try
    End Sub
    ''' <summary>
    ''' This overload and the next two forward to the full gButton overload, supplying False for
    ''' isItem, Nothing for the preview, and MaxWidth and MaxHeight as needed.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gButton)
        ApplyUDFStyle(value, btn, False, Nothing)
    End Sub
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gButton, ByVal objPrv As ObjectPreview)
        ApplyUDFStyle(value, btn, False, objPrv)
    End Sub
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gButton, ByVal isItem As Boolean, ByVal objPrv As ObjectPreview)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight, isItem, objPrv)
    End Sub
    ''' <summary>
    ''' Has the same structure as the gRadioButton version, with these differences: the starting
    ''' palettes hold three item colours and two back colours, the border is always gray, ForeColor
    ''' is applied at once, and image size attributes are collected and applied after the loop. The
    ''' result goes to Colors.BackColors.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As gButton, ByVal mWidth As Integer, ByVal mHeight As Integer, ByVal isItem As Boolean, ByVal objPrv As ObjectPreview)
        Dim ih As Integer, iw As Integer
        Try
            If Not objPrv Is Nothing Then objPrv.isreseting = True
            Dim itemColors As New ArrayList
            itemColors.Add(Color.Wheat)
            itemColors.Add(Color.WhiteSmoke)
            itemColors.Add(Color.Wheat)
            Dim backColors As New ArrayList
            backColors.Add(Color.FromArgb(245, 245, 245))
            backColors.Add(Color.FromArgb(232, 232, 232))
            btn.Parameters.BorderWidth = 1
            btn.Parameters.Colors.BorderColor = Color.Gray
            Dim fC As Color
            Dim c As Color
            Dim argb As Integer
            For Each udf As UserDefinedFields.UDFItem In value.Attributes
                If udf.Value = "" Then Continue For
                Select Case udf.Title
                    Case "BackColor"
                        c = Color.FromArgb(Val(udf.Value))
                        argb = Val(udf.Value)
                        backColors.Add(c)
                        itemColors.Add(c)
                        If Not objPrv Is Nothing Then
                            objPrv.btnBackColor.BackColor = c
                        End If
                    Case "BackColorMed"
                        argb = Val(udf.Value)
                        ' Example: BackColor c followed by BackColorMed m gives backColors
                        ' [(245,245,245), m, (232,232,232), c].
                        backColors.Insert(1, Color.FromArgb(argb))
                        itemColors.Add(Color.FromArgb(argb))
                    Case "ForeColor"
                        fC = Color.FromArgb(Val(udf.Value))
                        argb = Val(udf.Value)
                        btn.ForeColor = fC
                        If Not objPrv Is Nothing Then
                            objPrv.btnForeColor.BackColor = fC
                        End If
                    Case "Image"

                        If System.IO.File.Exists(udf.Value) Then

                            btn.Image = Drawing.Image.FromFile(udf.Value)
                            If Not objPrv Is Nothing Then
                                objPrv.BrowseFile1.FilePath = udf.Value
                            End If

                        End If

                    Case "ImageHeight"
                        ih = CInt(Val(udf.Value))
                    Case "ImageWidth"
                        iw = CInt(Val(udf.Value))
                    Case "HideButtonText"
                        btn.Text = IIf(udf.Value, "", btn.Text)
                        If Not objPrv Is Nothing Then
                            objPrv.chkHideText.Checked = udf.Value
                        End If

                End Select
            Next
            ' The list is still at two entries only when no colour attribute was present, and then
            ' it gets a third fixed colour.
            If backColors.Count = 2 Then backColors.Add(Color.FromArgb(189, 187, 192))
checkColors:
            For i As Integer = 0 To backColors.Count - 1
                If CType(backColors(i), Color) = Color.Empty Then
                    backColors.RemoveAt(i)
                    GoTo checkColors
                End If
            Next

            ' The item palette likewise stays at its three starting colours when no colour
            ' attribute was present, and then gets WhiteSmoke as a fourth entry.
            If itemColors.Count = 3 Then itemColors.Add(Color.WhiteSmoke)
            If isItem Then backColors = itemColors
            btn.Parameters.Colors.BackColors = backColors.ToArray(GetType(Color))
            ' Image scaling works as in the POSButton version: each side is capped at the limit,
            ' and a failed resize leaves the image unscaled.
            If btn.Image IsNot Nothing Then
                If ih > mHeight Then
                    ih = mHeight
                End If
                If iw > mWidth Then
                    iw = mWidth
                End If
                Try
                    btn.Image = New Drawing.Bitmap(btn.Image, New Drawing.Size(iw, ih))
                Catch ex As Exception

                End Try
            End If
            Return
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            If Not objPrv Is Nothing Then objPrv.isreseting = False
        End Try
    End Sub
    ''' <summary>
    ''' Forwards with MaxWidth and MaxHeight as the image size limits.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As Dramelio.POS.UI.POSRadioButton)
        ApplyUDFStyle(value, btn, MaxWidth, MaxHeight)
    End Sub
    ''' <summary>
    ''' Works like the POSButton version, but without the BackColorMed default or image disposal,
    ''' and every numeric attribute goes through Val and then CInt.
    ''' </summary>
    Public Shared Sub ApplyUDFStyle(ByVal value As Dramelio.Interfaces.IUDF, ByRef btn As Dramelio.POS.UI.POSRadioButton, ByVal mWidth As Integer, ByVal mHeight As Integer)
        Dim ih As Integer, iw As Integer
        Dim argb As Integer
        For Each udf As UserDefinedFields.UDFItem In value.Attributes
            If udf.Value = "" Then Continue For
            Select Case udf.Title
                Case "BackColor"
                    argb = CInt(Val(udf.Value))
                    btn.BackColor = Color.FromArgb(argb)
                Case "BackColorMed"
                    argb = CInt(Val(udf.Value))
                    btn.FadeApperance.BackColorMedium = Color.FromArgb(argb)
                Case "ForeColor"
                    argb = CInt(Val(udf.Value))
                    btn.ForeColor = Color.FromArgb(argb)
                Case "TextImageRelation"
                    ' TextImageRelation is read as a number only. A name such as "ImageBeforeText"
                    ' gives Val 0 and parses as Overlay, while "4" gives ImageBeforeText.
                    argb = CInt(Val(udf.Value))
                    Dim rel As TextImageRelation = [Enum].Parse(GetType(TextImageRelation), CStr(argb))
                    btn.TextImageRelation = rel
                Case "Image"
                    If System.IO.File.Exists(udf.Value) Then btn.Image = Drawing.Image.FromFile(udf.Value)
                Case "ImageHeight"
                    ih = CInt(Val(udf.Value))
                Case "HideButtonText"
                    btn.Text = IIf(udf.Value, "", btn.Text)
                Case "ImageWidth"
                    iw = CInt(Val(udf.Value))
            End Select
        Next
        If btn.Image IsNot Nothing Then
            If ih > mHeight Then
                ih = mHeight
            End If
            If iw > mWidth Then
                iw = mWidth
            End If
            Try
                btn.Image = New Drawing.Bitmap(btn.Image, New Drawing.Size(iw, ih))
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads the image with typed access for gRadioButton and gButton previews and late binding for
    ''' other types. SetObjImage and ClearImage use the same split.
    ''' </summary>
    Private Function GetObjImage() As Image
        If TypeOf Me.PreviewControl Is gRadioButton Then
            Dim o As gRadioButton = Me.PreviewControl
            Return o.Image
        ElseIf TypeOf Me.PreviewControl Is gButton Then
            Dim o As gButton = Me.PreviewControl
            Return o.Image
        Else
            Return Me.GetPrevCtl.Image
        End If
    End Function
    Private Sub SetObjImage(ByVal img As Image)
        If TypeOf Me.PreviewControl Is gRadioButton Then
            Dim o As gRadioButton = Me.PreviewControl
            o.Image = img
        ElseIf TypeOf Me.PreviewControl Is gButton Then
            Dim o As gButton = Me.PreviewControl
            o.Image = img
        Else
            Me.GetPrevCtl.Image = img
        End If
    End Sub
    Private Sub ClearImage()
        If TypeOf Me.PreviewControl Is gRadioButton Then
            Dim o As gRadioButton = Me.PreviewControl
            o.Image = Nothing
        ElseIf TypeOf Me.PreviewControl Is gButton Then
            Dim o As gButton = Me.PreviewControl
            o.Image = Nothing
        Else
            Me.GetPrevCtl.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' MaxHeight and MaxWidth cap every rescaled image in this class. m_imageHt and m_imageWd start
    ''' at 32.
    ''' </summary>
    Public Const MaxHeight As Integer = 128
    Private m_imageHt As Integer = 32
    Public Const MaxWidth As Integer = 128
    Private m_imageWd As Integer = 32
    Private temptxt As String
    ''' <summary>
    ''' Values below 1 are ignored. The stored value is capped to MaxHeight only when a preview
    ''' image exists, and the image is then rebuilt from its current bitmap at ImageWidth by
    ''' ImageHeight. For example, setting 300 stores 128 and redraws at 32 by 128 with the default
    ''' width.
    ''' </summary>
    Private Property ImageHeight() As Integer
        Get
            Return m_imageHt
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then
                Return
            End If
            Me.m_imageHt = value
            If isNotSet() Then Return
            Dim img As Image = GetObjImage()
            If Not img Is Nothing Then
                If Me.m_imageHt > MaxHeight Then Me.m_imageHt = MaxHeight
                If Me.m_imageHt < 1 Then Me.m_imageHt = 1
                img = New Drawing.Bitmap(img, New Drawing.Size(ImageWidth, ImageHeight))
                SetObjImage(img)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Mirrors ImageHeight for the width: values below 1 are ignored, and the cap to MaxWidth and
    ''' the redraw happen only when a preview image exists.
    ''' </summary>
    Private Property ImageWidth() As Integer
        Get
            Return m_imageWd
        End Get
        Set(ByVal value As Integer)
            If value < 1 Then
                Return
            End If
            Me.m_imageWd = value
            If isNotSet() Then Return
            Dim img As Image = GetObjImage()
            If Not img Is Nothing Then
                If Me.m_imageWd > MaxWidth Then Me.m_imageWd = MaxWidth
                If Me.m_imageWd < 1 Then Me.m_imageWd = 1
                img = New Drawing.Bitmap(img, New Drawing.Size(ImageWidth, ImageHeight))
                SetObjImage(img)
            End If
        End Set
    End Property
    ''' <summary>
    ''' An empty path deletes the stored Image attribute record, removes it from the collection and
    ''' clears the preview image. Any other path is stored as the Image attribute before the load,
    ''' so a file that fails to load keeps its path in the object while the preview keeps its old
    ''' image.
    ''' </summary>
    Private Sub BrowseFile1_FileChange(ByVal OldFilePath As String, ByVal NewFilePath As String) Handles BrowseFile1.FileChange
        If busyLoading Then Return
        If m_CurrentObject Is Nothing Then Return
        If String.IsNullOrEmpty(NewFilePath) Then
            If Not CurrentObject.Attributes.Item("Image") Is Nothing Then
                CurrentObject.Attributes.Item("Image").Delete()
                CurrentObject.Attributes.Remove(CurrentObject.Attributes.Item("Image"))
            End If
            ClearImage()
            Return
        End If
        CurrentObject.Attributes.Add("Image", NewFilePath)
        Try
            Dim img As Image = Drawing.Image.FromFile(NewFilePath)
            SetObjImage(img)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The chosen colour is stored as its packed ARGB integer, the form that LoadMe and
    ''' ApplyUDFStyle read back. Cancelling the dialog stores nothing but still refreshes the
    ''' preview.
    ''' </summary>
    Private Sub btnBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBackColor.Click
        If m_CurrentObject Is Nothing Then Return
        Dim cdlg As New ColorDialog
        If cdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            CurrentObject.Attributes.Add("BackColor", cdlg.Color.ToArgb)
            LoadMe()
        End If
        PreviewControl.Refresh()
    End Sub
    Private Sub btnForeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForeColor.Click
        If m_CurrentObject Is Nothing Then Return
        Dim cdlg As New ColorDialog
        If cdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            CurrentObject.Attributes.Add("ForeColor", cdlg.Color.ToArgb)
            LoadMe()
        End If
        PreviewControl.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' After the designer setup, the caption is centred and the clear button gets its delete icon.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        XpCaption3.TextAlign = ContentAlignment.MiddleCenter
        btnClear.Image = My.Resources.Delete_24
    End Sub
    ''' <summary>
    ''' Puts both swatch buttons back to Navy once the colour attributes are cleared.
    ''' </summary>
    Private Sub ResetButtonColors()
        btnBackColor.BackColor = Color.Navy
        btnForeColor.BackColor = Color.Navy
    End Sub
    ''' <summary>
    ''' Writes Nothing for BackColor and ForeColor, and for BackColorMed only if that attribute
    ''' exists. Nothing equals "" in VB comparisons, so the ApplyUDFStyle loops skip these entries
    ''' on the next load.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If m_CurrentObject Is Nothing Then Return
        CurrentObject.Attributes.Add("BackColor", Nothing)
        If Not CurrentObject.Attributes.Item("BackColorMed") Is Nothing Then CurrentObject.Attributes.Add("BackColorMed", Nothing)
        CurrentObject.Attributes.Add("ForeColor", Nothing)
        ResetButtonColors()
    End Sub

    ''' <summary>
    ''' Ignored while Reset or ApplyUDFStyle have isreseting set. Otherwise it stores the checkbox
    ''' state as HideButtonText and shows either no text or PreviewTitle on the preview.
    ''' </summary>
    Private Sub chkShowText_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideText.CheckedChanged
        If isreseting Then Return
        If CurrentObject Is Nothing Then Return
        CurrentObject.Attributes.Add("HideButtonText", chkHideText.Checked)

        Me.PreviewControl.Text = IIf(chkHideText.Checked, "", Me.PreviewTitle)

    End Sub
End Class
