' Provides a base for admin screens whose child controls are redirected into an inner panel that
' fills the control. The constructor builds that panel, runs the designer setup, applies the admin
' font, and adds the panel to the base collection last. The shadowed Controls property then hands
' callers the panel's collection, so anything they add lands inside it. The display flags are
' plain stored values. The edit subclass adds an item ID that raises an event only when its value
' actually changes.
Imports System.ComponentModel
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

<System.ComponentModel.Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner))> _
Partial Public Class BaseAdminControl
  Inherits BaseControl

  Public Delegate Sub PrintClickedEventHandler()

  Public Event PrintClicked As PrintClickedEventHandler

  Public Delegate Sub ShowReportClickedEventHandler()

  Public Event ShowReportClicked As ShowReportClickedEventHandler

  Private WithEvents pnlIn As Panel

  Public Sub New()
    ' Created before InitializeComponent because the shadowed Controls property dereferences
    ' pnlIn, and any use of it before this point would fail.
    pnlIn = New Panel()
    pnlIn.Dock = DockStyle.Fill
    pnlIn.Location = New System.Drawing.Point(0, 43)
    pnlIn.Name = "pnlIn"
    pnlIn.Size = New System.Drawing.Size(628, 397)
    pnlIn.TabIndex = 1
    ' This call is required by the Windows Form Designer.
    InitializeComponent()
    ' Add any initialization after the InitializeComponent() call.
    Me.Font = basePOSPreferences.DefaultAdminFont
    ' Added through MyBase because Me.Controls now returns the panel's own collection, and adding
    ' the panel there would try to make it a child of itself.
    MyBase.Controls.Add(pnlIn)

  End Sub

  Protected ReadOnly Property IsListEditControl() As Boolean
    Get
      Return False
    End Get
  End Property

  Private m_ShowCloseButton As Boolean = True

  ''' <summary>
  ''' DefaultValue matches the field initializer, so the designer only writes the property when it
  ''' differs from True.
  ''' </summary>
  <ComponentModel.DefaultValue(True)> _
  Public Overrides Property ShowCloseButton() As Boolean
    Get
      Return m_ShowCloseButton
    End Get
    Set(ByVal value As Boolean)
      m_ShowCloseButton = value
    End Set
  End Property

  Private m_ShowPrintButton As Boolean

  <ComponentModel.DefaultValue(False)> _
  Public Property ShowPrintButton() As Boolean
    Get
      Return m_ShowPrintButton
    End Get
    Set(ByVal value As Boolean)
      m_ShowPrintButton = value
    End Set
  End Property

  Private m_ShowCalc As Boolean = True

  <ComponentModel.DefaultValue(True), Browsable(True)> _
  Public Property ShowCalc() As Boolean
    Get
      Return m_ShowCalc
    End Get
    Set(ByVal value As Boolean)
      m_ShowCalc = value
    End Set
  End Property

  Private m_ShowMenu As Boolean = True

  <ComponentModel.DefaultValue(True), Browsable(True)> _
  Public Property ShowMenu() As Boolean
    Get
      Return m_ShowMenu
    End Get
    Set(ByVal value As Boolean)
      m_ShowMenu = value
    End Set
  End Property

  ''' <summary>
  ''' Runs for controls added to the base collection, including pnlIn. Bringing each one to the
  ''' front puts later controls above earlier ones, so the Fill-docked panel takes only the space
  ''' other docked controls leave. Errors are ignored.
  ''' </summary>
  Private Sub BaseAdminControl_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
    Try
      e.Control.BringToFront()
    Catch ex As Exception
    End Try
  End Sub

  <ComponentModel.Browsable(False)> _
  Public Shadows ReadOnly Property Controls() As System.Windows.Forms.Control.ControlCollection
    Get
      Return pnlIn.Controls
    End Get
  End Property


End Class

Public Class BaseAdminEditControl
  Inherits BaseAdminControl

  Public Event ObjectItemIDChanged(ByVal sender As Object, ByVal e As EventArgs)
  Protected m_ObjectItemID As Integer
  <DefaultValue(0), Browsable(False)> _
  Public Property ObjectItemID() As Integer
    Get
      Return m_ObjectItemID
    End Get
    Set(ByVal value As Integer)
      ' Returning early on an equal value means that assigning 5 and then 5 again raises
      ' ObjectItemIDChanged only once.
      If m_ObjectItemID = value Then Exit Property
      m_ObjectItemID = value
      RaiseEvent ObjectItemIDChanged(Me, New EventArgs())
    End Set
  End Property

  ''' <summary>
  ''' This shadows rather than overrides, so code holding a BaseAdminControl reference still reads
  ''' False.
  ''' </summary>
  Protected Shadows ReadOnly Property IsListEditControl() As Boolean
    Get
      Return True
    End Get
  End Property

End Class
