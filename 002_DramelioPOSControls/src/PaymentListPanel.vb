' Shows a top-down column of buttons, one for each available payment option, and reports which one
' the user clicks. The constructor styles a template button, btnCashCredit, and then calls
' PreInit. PreInit creates one button per option, copies the template's styling onto each, and
' hides the template once any option button exists. A click stores the button's Tag as PayType and
' raises PayTypeChanged. ReLoad disposes every button except the template and runs PreInit again.
' SizeChanged keeps every child button's width at the panel width minus 10.
Imports Dramelio.Payments
Imports Dramelio.Common
Imports Dramelio.POS.UI

Public Class PaymentListPanel

    Inherits FlowLayoutPanel

    ''' <summary>
    ''' Holds the enum's default value until a button is clicked; the PayType setter writes it
    ''' without raising any event.
    ''' </summary>
    Private m_PayType As PaymentOptionType


    Public Sub New()
        Try
            ' ResumeLayout sits in the Finally block, so layout resumes even when PreInit throws;
            ' the exception is then rethrown unchanged.
            Me.SuspendLayout()
            btnCashCredit = New Dramelio.POS.UI.POSButton
            btnCashCredit.BackColor = Color.FromArgb(14, 13, 32)

            btnCashCredit.FadeApperance.BackColor = Color.FromArgb(14, 13, 32)
            btnCashCredit.FadeApperance.BackColorDark = Color.FromArgb(62, 62, 62)
            btnCashCredit.FadeApperance.BackColorMedium = Color.FromArgb(62, 62, 62)
            btnCashCredit.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
            btnCashCredit.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
            btnCashCredit.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Aqua_Dark
            btnCashCredit.FadeApperance.ForeColor = Color.White
            btnCashCredit.FadeApperance.IsFaded = True
            btnCashCredit.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
            btnCashCredit.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
            btnCashCredit.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
            btnCashCredit.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
            btnCashCredit.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
            btnCashCredit.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
            btnCashCredit.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            btnCashCredit.FadeApperance.TextStyle.Font = New System.Drawing.Font("Verdana", 16.0!)
            btnCashCredit.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
            btnCashCredit.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            btnCashCredit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
            btnCashCredit.Font = New System.Drawing.Font("Verdana", 16.0!)
            btnCashCredit.ForeColor = Color.White
            btnCashCredit.Location = New System.Drawing.Point(6, 0)
            btnCashCredit.MinimumSize = New System.Drawing.Size(0, 0)
            btnCashCredit.Name = "btnCashCredit"
            btnCashCredit.Padding = New System.Windows.Forms.Padding(0)
            btnCashCredit.Size = New System.Drawing.Size(190, 74)
            btnCashCredit.TabIndex = 2
            ' If no option buttons are created, this tag makes the template itself report
            ' CashAndCredit when clicked.
            btnCashCredit.Tag = PaymentOptionType.CashAndCredit
            btnCashCredit.Text = "Cash And Credit"
            Me.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Padding = New System.Windows.Forms.Padding(3, 0, 1, 4)

            Me.Size = New System.Drawing.Size(220, 553)
            Me.TabIndex = 1
            Me.Controls.Add(btnCashCredit)
            PreInit()
        Catch ex As Exception
            Throw
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the payment options anew, so that one added while the program runs is offered.
    ''' </summary>
    Friend Sub ReLoad()
        ' Iterates over an array snapshot because disposing a child removes it from Controls,
        ' which would change the collection during the loop.
        For Each c As Control In Me.Controls.Cast(Of Control).ToArray()
            If c IsNot btnCashCredit Then c.Dispose()
        Next
        ' Shown again here so that, if PreInit exits early or adds nothing, the template remains
        ' the only choice.
        btnCashCredit.Visible = True
        PreInit()
    End Sub

    Private Sub PreInit()
        If Services.ConnectionString = "" Then Exit Sub
        If Not DesignMode Then
            btnCashCredit.Size = New System.Drawing.Size(Me.Width - 10, btnCashCredit.Height)
            Dim paymentoptions() As Dramelio.Payments.PaymentOptionType
            paymentoptions = Dramelio.Payments.PaymentOptionCollection.GetAvaPaymentOptions()
            If Not paymentoptions Is Nothing Then
                Dim i As Integer
                For i = 0 To paymentoptions.Length - 1
                    Dim optionButton As New Dramelio.POS.UI.POSButton
                    optionButton.FadeApperance.IsFaded = True
                    optionButton.AutoSize = False
                    optionButton.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Aqua_Dark
                    ' Option buttons take the template's current size and font, so they match its
                    ' 210-pixel width.
                    optionButton.Size = btnCashCredit.Size
                    optionButton.Font = btnCashCredit.Font
                    ' The option's name supplies the caption and its PaymentType picks the icon;
                    ' types other than Cash and Credit get no image.
                    Dim payOption As PaymentOption = Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(paymentoptions(i))
                    optionButton.Text = payOption.Name
                    optionButton.CopyFrom(btnCashCredit)
                    ' The Tag carries the option's enum value, which the click handler later
                    ' unboxes into PayType.
                    optionButton.Tag = paymentoptions(i)
                    optionButton.ImageAlign = ContentAlignment.MiddleLeft
                    optionButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                    If payOption.PaymentType = PaymentOptionType.Cash Then
                        optionButton.Image = My.Resources.CAsh
                    ElseIf payOption.PaymentType = PaymentOptionType.Credit Then
                        optionButton.Image = My.Resources.CC
                    End If

                    ' Dynamic buttons are wired up here, while the template is wired through the
                    ' Handles clause on SelectPayament_Click.
                    AddHandler optionButton.Click, AddressOf SelectPayament_Click
                    Me.Controls.Add(optionButton)
                Next
            End If
        End If
        ' A count above one means at least one option button was added beside the template.
        If Me.Controls.Count > 1 Then
            btnCashCredit.Visible = False
        End If
    End Sub

#Region "Custom Events"
    ''' <summary>
    ''' Raised after PayType is updated, with the clicked button's tag as the argument.
    ''' </summary>
    Public Event PayTypeChanged(ByVal type As PaymentOptionType)
#End Region

    Friend WithEvents btnCashCredit As Dramelio.POS.UI.POSButton

    ''' <summary>
    ''' Serves both the template and every dynamic button; whichever button raised Click supplies
    ''' its Tag as the new type.
    ''' </summary>
    Private Sub SelectPayament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCashCredit.Click
        PayType = CType(CType(sender, POSButton).Tag, PaymentOptionType)
        ' Raise the custom event
        RaiseEvent PayTypeChanged(PayType)
    End Sub


    Public Property PayType() As PaymentOptionType
        Get
            Return m_PayType
        End Get
        Set(ByVal value As PaymentOptionType)
            m_PayType = value
        End Set
    End Property

#Region "avoid recreate size"
    ''' <summary>
    ''' Stores the last size applied to the children, so a SizeChanged event without a real size
    ''' change does not resize them again.
    ''' </summary>
    Private sz As Size

    Private Sub PaymentListPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If sz.Equals(Me.Size) = False Then
            sz = Me.Size
            For Each ctl As Control In Me.Controls
                ' Only the width follows the panel and heights are kept; for example, a panel 300
                ' wide gives each button a width of 290.
                ctl.Size = New System.Drawing.Size(Me.Width - 10, ctl.Height)
            Next
        End If
    End Sub
#End Region

End Class
