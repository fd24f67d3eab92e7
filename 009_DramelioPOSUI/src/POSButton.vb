' Provides a themed point-of-sale button built on GAButton that also carries the IPOSControl
' marked flag and two scratch colours. Setting ThemeObjectKey hands the button to ThemeController
' at once. Setting UseDefaulttemplate copies the default colours from basePOSPreferences. Setting
' TemplateType runs ApplyTemplate, which overwrites a fixed set of layout, colour and font
' properties for the chosen preset. Each of these setters acts immediately, so whichever of
' UseDefaulttemplate and TemplateType is assigned last wins for BackColor and ForeColor.
Option Strict On

Imports Dramelio.Controls
Imports System.Drawing
Imports Dramelio.POS.Common.POS
Imports Dramelio.POS.Tools
Imports System.Drawing.Text
Imports Dramelio.Tools
Imports Dramelio.Data
Partial Public Class POSButton
    Inherits GAButton
    Implements IThemeObject, IPOSControl
#Region "IThemeObject Methods"

    ''' <summary>
    ''' Key handed to the theme system; empty by default, matching the designer default below.
    ''' </summary>
    Private m_ThemeObjectKey As String = ""
    <ComponentModel.Browsable(True), ComponentModel.DefaultValue(GetType(String), "")> _
    Public Property ThemeObjectKey() As String Implements IThemeObject.ThemeObjectKey
        Get
            Return Me.m_ThemeObjectKey
        End Get
        Set(ByVal value As String)
            Me.m_ThemeObjectKey = value
            ' Runs on every assignment, even when the key is unchanged.
            ThemeController.ApplyTheme(Me)
        End Set
    End Property
#End Region
#Region "Properties"

    ''' <summary>
    ''' Stored as an Integer: -1 (VB's value for True) by default and 0 for False. The getter treats
    ''' any nonzero value as True, so the default reads True, as the DefaultValue attribute states.
    ''' </summary>
    Private m_IsMarked As Integer = -1
    <ComponentModel.DefaultValue(GetType(Boolean), "True")> _
    Public Property IsMarked() As Boolean Implements IPOSControl.IsMarked
        Get
            Return Me.m_IsMarked <> 0
        End Get
        Set(ByVal value As Boolean)
            ' In VB, CInt(True) is -1 and CInt(False) is 0, which keeps the stored value in the
            ' form the getter expects.
            Me.m_IsMarked = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Scratch colour slot required by IPOSControl; this property only stores and returns it, and
    ''' it is hidden from the property grid.
    ''' </summary>
    Private m_TempColor1 As Drawing.Color
    <ComponentModel.DefaultValue(GetType(System.Drawing.Color), ""), ComponentModel.Browsable(False)> _
    Public Property TempColor1() As Drawing.Color Implements IPOSControl.TempColor1
        Get
            Return Me.m_TempColor1
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor1 = value
        End Set
    End Property

    Private m_TempColor2 As Drawing.Color
    <ComponentModel.DefaultValue(GetType(System.Drawing.Color), ""), ComponentModel.Browsable(False)> _
    Public Property TempColor2() As Drawing.Color Implements IPOSControl.TempColor2
        Get
            Return Me.m_TempColor2
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor2 = value
        End Set
    End Property

    Private m_UseDefaultTemplate As Boolean = False
    <ComponentModel.DefaultValue(GetType(Boolean), "False")> _
    Public Property UseDefaulttemplate() As Boolean
        Get
            Return Me.m_UseDefaultTemplate
        End Get
        Set(ByVal value As Boolean)
            Me.m_UseDefaultTemplate = value
            ' Only True triggers the copy; setting False leaves whatever colours the button
            ' already has.
            If Me.m_UseDefaultTemplate Then
                Me.BackColor = basePOSPreferences.DefaultBackColor
                Me.ForeColor = basePOSPreferences.DefaultForeColor
            End If
        End Set
    End Property
    ''' <summary>
    ''' Presets consumed by ApplyTemplate; None and PrintButton32 make no changes.
    ''' </summary>
    Public Enum POSButtonTemplateType
        None
        CloseButton32
        PrintButton32
        AdminButton
        HeaderAdminButton
    End Enum
    Private m_TemplateType As POSButtonTemplateType = POSButtonTemplateType.None
    <ComponentModel.DefaultValue(GetType(POSButtonTemplateType), "0")> _
    Public Property TemplateType() As POSButtonTemplateType
        Get
            Return Me.m_TemplateType
        End Get
        Set(ByVal value As POSButtonTemplateType)
            Me.m_TemplateType = value
            ' Applies the preset at once, so assigning the same value again re-applies it and
            ' overwrites manual edits to the affected properties.
            POSButton.ApplyTemplate(Me)
        End Set
    End Property

    ''' <summary>
    ''' Each case assigns only the properties it lists, and none resets the others, so switching
    ''' presets leaves leftovers. For example, going from CloseButton32 to AdminButton keeps
    ''' DialogResult Cancel, Dock Fill, the close image and the 17pt Arial font. Choosing None
    ''' changes nothing.
    ''' </summary>
    Private Shared Sub ApplyTemplate(ByVal btn As POSButton)
        Try
            ' The flag and SuspendLayout bracket the batch of assignments; the Finally block
            ' undoes both even if an assignment throws, so layout is not left suspended.
            btn.isBusyApplyingTemplate = True
            btn.SuspendLayout()
            Select Case btn.TemplateType
                Case POSButtonTemplateType.CloseButton32
                    btn.BackColor = Drawing.Color.Navy
                    ' With DialogResult Cancel, clicking the button on a modal form closes that
                    ' form with this result.
                    btn.DialogResult = Windows.Forms.DialogResult.Cancel
                    ' Fill docking lets the parent's layout set the bounds, so it takes precedence
                    ' over the Location and Size assigned below.
                    btn.Dock = DockStyle.Fill
                    btn.FadeApperance.BackColor = Drawing.Color.Navy
                    btn.FadeApperance.BackColorDark = Drawing.Color.DarkBlue
                    btn.FadeApperance.BorderColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
                    btn.FadeApperance.BorderWidth = 0
                    btn.FadeApperance.ForeColor = Drawing.Color.White
                    btn.FadeApperance.IsFaded = True
                    btn.FadeApperance.IsRounded = False
                    btn.FadeApperance.MouseHoverColors.BackColor = Drawing.Color.SlateGray
                    btn.FadeApperance.RoundSize = 60
                    btn.FadeApperance.TextAlign = ContentAlignment.TopCenter
                    btn.FadeApperance.TextImageRelation = TextImageRelation.ImageBeforeText
                    btn.FadeApperance.TextStyle.Font = New Drawing.Font("Arial", 17.0!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    btn.FadeApperance.TextStyle.ForeColor = Drawing.Color.White
                    btn.FadeApperance.TextStyle.TextAlign = ContentAlignment.TopCenter
                    btn.FadeApperance.WaterMarkFontStyle.Font = New Drawing.Font("Microsoft Sans Serif", 8.25!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    btn.FlatStyle = Windows.Forms.FlatStyle.Flat
                    btn.Font = New Drawing.Font("Arial", 17.0!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    btn.ForeColor = Drawing.Color.White
                    btn.Image = My.Resources.Close_32
                    btn.Location = New System.Drawing.Point(787, 2)
                    btn.Margin = New System.Windows.Forms.Padding(2)
                    btn.MinimumSize = New System.Drawing.Size(30, 30)
                    btn.Padding = New System.Windows.Forms.Padding(0)
                    btn.Size = New System.Drawing.Size(56, 39)
                    btn.TabIndex = 3
                    btn.TextAlign = System.Drawing.ContentAlignment.TopCenter
                Case POSButtonTemplateType.PrintButton32
                ' Neutral grey split look; sets no DialogResult, Dock, Size or image, leaving
                ' those as they were.
                Case POSButtonTemplateType.AdminButton
                    btn.BackColor = System.Drawing.Color.LightGray
                    btn.FadeApperance.BackColor = Drawing.Color.LightGray
                    btn.FadeApperance.BackColorDark = Drawing.Color.WhiteSmoke
                    btn.FadeApperance.BackColorMedium = Drawing.Color.LightGray
                    btn.FadeApperance.BorderColor = Drawing.Color.Black
                    btn.FadeApperance.BorderMouseOverColor = Drawing.Color.DarkGray
                    btn.FadeApperance.ColorStyle = FadedColorStyle.SplitVertical
                    btn.FadeApperance.ForeColor = Drawing.Color.Black
                    btn.FadeApperance.MouseHoverColors.BackColor = Drawing.Color.DarkBlue
                    btn.FadeApperance.IsFaded = True
                    btn.FadeApperance.IsRounded = False
                    btn.FadeApperance.TextImageRelation = TextImageRelation.ImageBeforeText
                    btn.FadeApperance.WaterMarkFontStyle.Font = New Drawing.Font("Verdana", 8.25!, Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    btn.ForeColor = Drawing.Color.Black
                    btn.MinimumSize = New Drawing.Size(30, 30)
                    btn.TextImageRelation = Windows.Forms.TextImageRelation.ImageBeforeText
                ' Same navy look as CloseButton32, and it also cancels a dialog. It is undocked,
                ' however, with no image, font or size change, and its text is centred vertically.
                Case POSButtonTemplateType.HeaderAdminButton
                    btn.BackColor = Drawing.Color.Navy
                    btn.DialogResult = Windows.Forms.DialogResult.Cancel
                    btn.Dock = DockStyle.None
                    btn.FadeApperance.BackColor = Drawing.Color.Navy
                    btn.FadeApperance.BackColorDark = Drawing.Color.DarkBlue
                    btn.FadeApperance.BorderColor = Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
                    btn.FadeApperance.BorderWidth = 0
                    btn.FadeApperance.ForeColor = Drawing.Color.White
                    btn.FadeApperance.IsFaded = True
                    btn.FadeApperance.IsRounded = False
                    btn.FadeApperance.MouseHoverColors.BackColor = Drawing.Color.SlateGray
                    btn.FadeApperance.RoundSize = 60
                    btn.FadeApperance.TextImageRelation = TextImageRelation.ImageBeforeText
                    btn.FadeApperance.TextStyle.ForeColor = Drawing.Color.White
                    btn.FadeApperance.TextStyle.TextAlign = ContentAlignment.MiddleCenter
                    btn.ForeColor = Drawing.Color.White
                    btn.Margin = New System.Windows.Forms.Padding(2)
                    btn.MinimumSize = New System.Drawing.Size(30, 30)
                    btn.Padding = New System.Windows.Forms.Padding(0, 1, 0, 1)
            End Select
        Catch ex As Exception

        Finally
            btn.ResumeLayout()
            btn.isBusyApplyingTemplate = False
        End Try
    End Sub
#End Region
#Region "Initialization"

    ''' <summary>
    ''' True only while ApplyTemplate runs; set and cleared there.
    ''' </summary>
    Private isBusyApplyingTemplate As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Turned off after InitializeComponent so the button keeps its assigned Size instead of
        ' sizing to its text and image.
        Me.AutoSize = False
    End Sub
#End Region
 
End Class
