''' <summary>
''' A user control that steps through a prebuilt list of values with up and down buttons and shows
''' the current entry in a text box. BuildList fills the list from Min, Max and the increment,
''' either as whole numbers or as quarter-hour time labels, and resets the shared position index
''' that the button handlers and the Value setter move. Redrawme arranges the image, buttons and
''' text box in the columns of the table layout, and is rerun when layout-related properties change
''' or the control resizes or becomes visible. Max and Min take effect only on the next BuildList,
''' which runs when Type or Increameant is set.
''' </summary>
Public Class Counter
    Enum CounterType
        Time = 0
        Numbers = 1
        ''' <summary>
        ''' Every name after Numbers is an alias with the same value, so choosing any of them builds
        ''' the numeric list; only Time selects the clock list.
        ''' </summary>
        Arrows = Numbers : HorizontalArrow = Numbers : Increamentation = Numbers : [Long] = Numbers : Type1 = Numbers
    End Enum

    Private m_Type As CounterType
    Private m_Max As Integer
    Private m_Min As Integer
    Private m_Increament As Decimal = 1
    Private m_FlipImageAndArrow As Boolean
    ''' <summary>
    ''' Position of the displayed entry within list; the button handlers move it and BuildList
    ''' resets it to 0.
    ''' </summary>
    Private index As Integer = 0
    ''' <summary>
    ''' Entries the control steps through: Integers for Numbers, HH:mm strings for Time. Created by
    ''' BuildList, so it is Nothing until Type or Increameant is set.
    ''' </summary>
    Private list As ArrayList
    Private m_ShowImage As Boolean

#Region "Publics"
    Public Property Type() As CounterType
        Get
            Return m_Type
        End Get
        Set(ByVal value As CounterType)
            m_Type = value
            reset = True
            ' Changing the type rebuilds the list, which replaces the displayed text and resets
            ' the position.
            BuildList()
            Redrawme()
        End Set
    End Property

    Public ReadOnly Property BtnDown() As GAButton
        Get
            Return btnMoveDown
        End Get
    End Property

    Public ReadOnly Property BtnUp() As GAButton
        Get
            Return btnMoveUP
        End Get
    End Property

    Public Property FlipImageAndArrow() As Boolean
        Get
            Return m_FlipImageAndArrow
        End Get
        Set(ByVal value As Boolean)
            m_FlipImageAndArrow = value
            reset = True
            Redrawme()
        End Set
    End Property

    Public Property ButtonsBackground() As Color
        Get
            Return btnMoveDown.BackColor
        End Get
        Set(ByVal value As Color)
            btnMoveDown.BackColor = value
            btnMoveUP.BackColor = value
            reset = True
        End Set
    End Property

    Public Property ImageUp() As Image
        Get
            Return btnMoveUP.Image
        End Get
        Set(ByVal value As Image)
            btnMoveUP.Image = value
            Redrawme()
        End Set
    End Property

    Public Property ImageDown() As Image
        Get
            Return btnMoveDown.Image
        End Get
        Set(ByVal value As Image)
            btnMoveDown.Image = value
            Redrawme()
        End Set
    End Property

    Public Property ButtonsFlatApperance() As FlatButtonAppearance
        Get

        End Get
        Set(ByVal value As Windows.Forms.FlatButtonAppearance)
        End Set
    End Property

    Public Property TextBox() As TextBox
        Get
            Return txt
        End Get
        Set(ByVal value As TextBox)
            txt = value
        End Set
    End Property

    Public Property Increameant() As Decimal
        Get
            Return m_Increament
        End Get
        Set(ByVal value As Decimal)
            m_Increament = value
            ' Rebuilding also uses the current Min and Max, so it applies any bounds set since the
            ' last rebuild.
            BuildList()
        End Set
    End Property

    Public Property Max() As Integer
        Get
            Return m_Max
        End Get
        Set(ByVal value As Integer)
            m_Max = value
        End Set
    End Property

    Public Property Min() As Integer
        Get
            Return m_Min
        End Get
        Set(ByVal value As Integer)
            m_Min = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Value() As String
        Get
            Return txt.Text
        End Get
        Set(ByVal value As String)
            ' Only values already present in the list are accepted; anything else is ignored and
            ' leaves both the text and the position unchanged. For a numeric list, setting "4"
            ' matches the entry 4 because items are compared as strings.
            Dim myI As Integer = GetIndex(value)
            If myI > -1 Then
                txt.Text = value
                index = myI
            End If
        End Set
    End Property

    ''' <summary>
    ''' Linear search returning the first list position whose string form equals Value, or -1 when
    ''' none does.
    ''' </summary>
    Private Function GetIndex(ByVal Value As String)
        For i As Integer = 0 To list.Count - 1
            If CStr(list(i)) = Value Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Property ShowImage() As Boolean
        Get
            Return m_ShowImage
        End Get
        Set(ByVal value As Boolean)
            m_ShowImage = value
            reset = True
            Redrawme()
        End Set
    End Property

    Public Property ValueFont() As Font
        Get
            Return txt.Font
        End Get
        Set(ByVal value As Font)
            txt.Font = value
        End Set
    End Property

    Private Sub BuildList()
        list = New ArrayList
        ' Numbers: starts at Min and adds the increment, rounding the sum to an Integer with CInt,
        ' while it stays at or below Max; with Min 0, Max 5 and increment 2 the list is 0, 2, 4.
        If m_Type = CounterType.Numbers Then
            Dim i As Integer = Min
            Do While i <= Max
                list.Add(i)
                Dim nextI As Integer = CInt(i + Increameant)
                ' Stops when rounding leaves the value unchanged or lower, e.g. an increment of 0
                ' or 0.4, which would otherwise loop forever; the list then holds only Min.
                If nextI <= i Then Exit Do
                i = nextI
            Loop
        Else
            ' Time: Min and Max are hours; each hour yields five labels for minutes 0, 15, 30, 45
            ' and 60 clamped to 59, so hour 9 gives 09:00, 09:15, 09:30, 09:45 and 09:59.
            For i As Integer = Min To Max
                Dim c As Integer = 0
                Dim d As Integer
                For M As Integer = 0 To 60 Step 15
                    c = M
                    d = i
                    If c >= 60 Then
                        c = 59
                    End If
                    Dim mstr As String = Format(i, "00") + ":" & Format(c, "00")
                    list.Add(mstr)
                Next
            Next
        End If
        ' Start on the first entry whenever the list is rebuilt.
        index = 0
        If list.Count > 0 Then
            txt.Text = list(index)
        End If

        ' For Time, the control then tries to show the current hour with minutes mapped to a list
        ' slot: 0-15 gives 00, 16-30 gives 15, 31-45 gives 45, 46-59 gives 59, so 14:40 becomes
        ' 14:45. Through Value, this applies only if that hour lies within Min..Max.
        If Type = CounterType.Time Then
            Dim Minuts As Integer = 0
            If Now.Minute > 15 Then Minuts = 15
            If Now.Minute > 30 Then Minuts = 45
            If Now.Minute > 45 Then Minuts = 59
            Me.Value = Format(Now.Hour, "00") & ":" & Format(Minuts, "00")
        End If

    End Sub

    ''' <summary>
    ''' Number of entries; the up button stops one below this, at the last index.
    ''' </summary>
    Private ReadOnly Property ActualMax() As Integer
        Get
            Return list.Count

        End Get
    End Property

    Private ReadOnly Property ActualMin() As Integer
        Get
            Return 0
        End Get
    End Property

    Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub btnMoveUP_Click(sender As Object, e As EventArgs) Handles btnMoveUP.Click
        ' Clamps at the last entry; pressing up there redisplays the same value.
        If index < ActualMax - 1 Then
            index += 1
        End If
        txt.Text = list(index)
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs) Handles btnMoveDown.Click
        ' Clamps at index 0, the first entry.
        If index > ActualMin Then
            index -= 1
        End If
        If index >= 0 Then
            txt.Text = list(index)
        End If
    End Sub

    Private Sub txt_SizeChanged(sender As Object, e As EventArgs) Handles txt.SizeChanged
        FixHeights()
    End Sub
    ''' <summary>
    ''' Stacks both buttons undocked at the top-left of their cells with the text box's height; each
    ''' property is written only when it differs, so unchanged values are not reassigned each time
    ''' this runs from SizeChanged or Redrawme.
    ''' </summary>
    Private Sub FixHeights()
        If Not btnMoveDown.Dock = DockStyle.None Then
            btnMoveDown.Dock = DockStyle.None
        End If
        If Not btnMoveDown.Top = 0 Then
            btnMoveDown.Top = 0
        End If
        If Not btnMoveDown.Left = 0 Then
            btnMoveDown.Left = 0
        End If
        If Not btnMoveDown.Height = txt.Height Then
            btnMoveDown.Height = txt.Height
        End If
        If Not btnMoveUP.Dock = btnMoveDown.Dock Then
            btnMoveUP.Dock = btnMoveDown.Dock
        End If
        If Not btnMoveUP.Height = btnMoveDown.Height Then
            btnMoveUP.Height = btnMoveDown.Height
        End If
        If Not btnMoveUP.Top = btnMoveDown.Top Then
            btnMoveUP.Top = btnMoveDown.Top
        End If
        If Not btnMoveUP.Left = btnMoveDown.Left Then
            btnMoveUP.Left = btnMoveDown.Left
        End If
    End Sub

#Region "Images"
    Private m_ImageSizeMode As PictureBoxSizeMode
    Private m_ImageWidth As Integer = 48
    Public Property ImageSizeMode() As PictureBoxSizeMode
        Get
            Return m_ImageSizeMode
        End Get
        Set(ByVal value As PictureBoxSizeMode)
            m_ImageSizeMode = value
            reset = True
            Redrawme()
        End Set
    End Property
    Public Property ImageWidth() As Integer
        Get
            Return m_ImageWidth
        End Get
        Set(ByVal value As Integer)
            m_ImageWidth = value
            reset = True
            Redrawme()
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return imgBox.Image
        End Get
        Set(ByVal value As Image)
            imgBox.Image = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Set while Redrawme runs so that resize events raised by its own layout changes do not
    ''' re-enter it.
    ''' </summary>
    Dim working As Boolean
    Dim reset As Boolean = True
    Private Sub Redrawme()
        If working Then Exit Sub
        working = True
        Try
            Me.SuspendLayout()
            FixHeights()

            Dim imgcol As Integer = 1
            imgBox.Visible = m_ShowImage

            If m_ShowImage Then
                imgBox.SizeMode = m_ImageSizeMode

                ' Column order with the image: flipped puts image, up button, text, down button in
                ' columns 0-3; unflipped swaps the first two so the up button leads.
                If m_FlipImageAndArrow Then
                    imgcol = 0
                    tbAll.SetColumn(imgBox, imgcol)
                    tbAll.SetColumn(btnMoveUP, 1)
                    tbAll.SetColumn(txt, 2)
                    tbAll.SetColumn(btnMoveDown, 3)
                Else
                    imgcol = 1
                    tbAll.SetColumn(imgBox, imgcol)
                    tbAll.SetColumn(btnMoveUP, 0)
                    tbAll.SetColumn(txt, 2)
                    tbAll.SetColumn(btnMoveDown, 3)
                End If
                ' Makes the up button's column as wide as the button is tall, giving a square
                ' button.
                tbAll.ColumnStyles(tbAll.GetColumn(btnMoveUP)).Width = btnMoveUP.Height

                If m_ShowImage Then
                    tbAll.ColumnStyles(tbAll.GetColumn(imgBox)).Width = m_ImageWidth
                End If
            Else
                ' Without an image, column 1 is collapsed to zero width and the image box stays
                ' parked there, keeping the up button in column 0.
                tbAll.ColumnStyles(imgcol).Width = 0
                tbAll.SetColumn(imgBox, imgcol)
                tbAll.SetColumn(btnMoveUP, 0)
                tbAll.SetColumn(txt, 2)
                tbAll.SetColumn(btnMoveDown, 3)
            End If
            reset = True
            working = False
        Catch ex As Exception
            Throw
        Finally
            tbAll.ResumeLayout()
            Me.ResumeLayout()
        End Try

        ' After layout resumes, visibility is reapplied and every part is repainted.
        imgBox.Visible = m_ShowImage

        imgBox.Invalidate()
        btnMoveUP.Refresh()

        btnMoveDown.Refresh()
        tbAll.Update()

        tbAll.Invalidate()
        tbAll.Refresh()

    End Sub

    ''' <summary>
    ''' Invalidate, such as from the Min setter, reapplies image visibility and repaints the table.
    ''' </summary>
    Private Sub Counter_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        imgBox.Visible = m_ShowImage
        tbAll.Invalidate()
    End Sub


#End Region


    ''' <summary>
    ''' Re-raises the text box's change as the control's own TextChanged, passing the text box as
    ''' sender.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt.TextChanged
        RaiseEvent TextChanged(sender, e)
    End Sub

    Private Sub Counter_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Redrawme()
    End Sub

    Private Sub Counter_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Layout is redone only when the control becomes visible.
        If Me.Visible Then
            Redrawme()
        End If
    End Sub
End Class
