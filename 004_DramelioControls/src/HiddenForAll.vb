' HiddenForAll declares properties that share their names with common Windows Forms control
' properties, and marks each one Browsable(False). That attribute keeps a property out of property
' grids, including the designer's Properties window, whenever an instance of this class is shown
' there. None of the getters contains a Return, so each one yields its type's default value, and
' no property holds any state.
Imports System.ComponentModel
Friend Class HiddenForAll

    ''' <summary>
    ''' TabIndex is the only property with a setter. The setter discards the value it is given, and
    ''' the getter returns 0.
    ''' </summary>
    <Browsable(False)> _
    Public Property TabIndex() As Integer
        Get

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' This property and the ones after it are read-only and declared without a type, so they are
    ''' Object and their getters return Nothing.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Backcolor()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property BackGroundImage()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property UseWaitCursor()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Tag()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Text()
        Get

        End Get
    End Property

    <Browsable(False)> _
    Public ReadOnly Property Enabled()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Anchor()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property AllowDrop()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property TabStop()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Cursor()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Dock()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property RightToLeft()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property CausesValidation()
        Get

        End Get
    End Property
    ''' <summary>
    ''' Because Location is read-only here, a property grid showing this class offers no way to move
    ''' anything.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property Location()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property ImeMode()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property AccessibleName()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property AccessibleDescription()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property AccessibleRole()
        Get

        End Get
    End Property
    <Browsable(False)> _
    Public ReadOnly Property Padding()
        Get

        End Get
    End Property

    ''' <summary>
    ''' The spelling with a capital G is kept as it stands, like BackGroundImage above.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property BackGroundImageLayout()
        Get

        End Get
    End Property

End Class
