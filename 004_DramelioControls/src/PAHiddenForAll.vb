''' <summary>
''' Every member here carries Browsable(False), so the designer's property grid does not list it.
''' The getters have no body and return only the default value.
''' </summary>
Friend Class PAHiddenForAll

#Region "Common Control Members"

    ''' <summary>
    ''' An empty getter returns 0, and the setter discards whatever is assigned.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property TabIndex() As Integer
        Get
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' With no declared type this property is Object, and its empty getter returns Nothing. The
    ''' members that follow behave the same way.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Backcolor()
        Get

        End Get
    End Property

    ''' <summary>
    ''' Being ReadOnly with no setter, any assignment to this or the later Object properties fails
    ''' to compile, unlike the TabIndex setter, which accepts a value and drops it.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property BackGroundImage()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ContextMenuStrip()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property UseWaitCursor()
        Get

        End Get
    End Property

    ''' <summary>
    ''' A caller that reads this into a Boolean gets False, because Nothing converts to the default
    ''' of a value type.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Visible()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Tag()
        Get

        End Get
    End Property


    ''' <summary>
    ''' Read into a String, the Nothing result stays a null reference, so calling a String method on
    ''' it throws a NullReferenceException.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Text()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Enabled()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Anchor()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AllowDrop()
        Get

        End Get
    End Property

    ''' <summary>
    ''' Read into a Boolean, this gives False, the same as the other Boolean-like members here.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property TabStop()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Cursor()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Dock()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property RightToLeft()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property CausesValidation()
        Get

        End Get
    End Property

    ''' <summary>
    ''' Read into a Point, the Nothing result becomes the default Point, with X and Y both 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Location()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ImeMode()
        Get

        End Get
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AccessibleName()
        Get

        End Get
    End Property


    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AccessibleDescription()
        Get

        End Get
    End Property

    ''' <summary>
    ''' Read into an Integer or an enum, the Nothing result gives 0.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property AccessibleRole()
        Get

        End Get
    End Property


    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property Padding()
        Get

        End Get
    End Property

    ''' <summary>
    ''' A property declared without an As clause, like this one and the others typed as Object here,
    ''' compiles only while Option Strict is Off.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property BackGroundImageLayout()
        Get

        End Get
    End Property

#End Region


End Class
