' Adds the IPOSControl members to GACheckBox: a marked flag that reads True by default and two
' scratch colours that are only stored and are hidden from the property grid.
Imports Dramelio.Controls
Imports System.ComponentModel
Imports System.Drawing
Imports Dramelio.POS.Common.POS
Public Class POSCheckBox
    Inherits GACheckBox
    Implements IPOSControl
    ''' <summary>
    ''' -1 means True. The setter's implicit Boolean-to-Integer conversion stores True as -1 and
    ''' False as 0, and the getter treats nonzero as True.
    ''' </summary>
    Private m_IsMarked As Integer = -1
    <DefaultValue(GetType(Boolean), "True")> _
    Public Property IsMarked() As Boolean Implements IPOSControl.IsMarked
        Get
            Return Me.m_IsMarked <> 0
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsMarked = value
        End Set
    End Property

    Private m_TempColor1 As Drawing.Color
    <DefaultValue(GetType(System.Drawing.Color), ""), Browsable(False)> _
    Public Property TempColor1() As Drawing.Color Implements IPOSControl.TempColor1
        Get
            Return Me.m_TempColor1
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor1 = value
        End Set
    End Property

    Private m_TempColor2 As Drawing.Color
    <DefaultValue(GetType(System.Drawing.Color), ""), Browsable(False)> _
    Public Property TempColor2() As Drawing.Color Implements IPOSControl.TempColor2
        Get
            Return Me.m_TempColor2
        End Get
        Set(ByVal value As Drawing.Color)
            Me.m_TempColor2 = value
        End Set
    End Property
End Class
