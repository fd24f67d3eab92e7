' Supplies a navigation panel whose buttons switch the global navigator's selection and show an
' icon for their kind. Each button's Tag holds a numeric selection type. Click handlers convert it
' and forward it to GlobalNavigator.Fs when that is set, and SetImage uses the same Tag to pick a
' resource image and place it above the text. Scaling also resizes fixed table rows and columns so
' buttons stay inside their cells.
Imports System.Windows.Forms
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class BaseNavigatorCenter

  Public Sub New()

    ' Add any initialization after the InitializeComponent() call.
    InitializeComponent()
    ' Colors come from shared preferences instead of the designer, so every panel built from this
    ' class follows them.
    Me.BackColor = basePOSPreferences.DefaultBackColor
    Me.ForeColor = basePOSPreferences.DefaultForeColor


  End Sub

  ''' <summary>
  ''' The fixed rows and columns of its tables grow with the buttons they hold when the font scales
  ''' the panel, as on Windows; Mono scales only the buttons, which then fall outside their table.
  ''' </summary>
  Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
    MyBase.ScaleControl(factor, specified)
    ScaleTables(Me, factor)
  End Sub

  ''' <summary>
  ''' Walks the whole control tree recursively, so tables nested at any depth are reached. Only
  ''' Absolute-sized styles are multiplied, since Percent and AutoSize styles follow the table's own
  ''' size. With a factor of 1.25, an 80-pixel column becomes 100 pixels.
  ''' </summary>
  Private Shared Sub ScaleTables(ByVal parent As Control, ByVal factor As SizeF)
    For Each c As Control In parent.Controls
      If TypeOf c Is TableLayoutPanel Then
        For Each cs As ColumnStyle In CType(c, TableLayoutPanel).ColumnStyles
          If cs.SizeType = SizeType.Absolute Then cs.Width *= factor.Width
        Next
        For Each rs As RowStyle In CType(c, TableLayoutPanel).RowStyles
          If rs.SizeType = SizeType.Absolute Then rs.Height *= factor.Height
        Next
      End If
      ScaleTables(c, factor)
    Next
  End Sub

  ''' <summary>
  ''' Suited to wiring as a shared click handler: Tag is read late-bound from any sender. If a Tag
  ''' cannot convert to a number, the exception is swallowed and the click does nothing.
  ''' </summary>
  Public Sub RaiseChangeNavSel(ByVal sender As Object, ByVal e As EventArgs)
    Dim strtype As String = CStr(sender.tag)
    Try
      Dim Type As GlobalNavigator.NavSelType
      Type = CInt(strtype)

      RaiseChangeNavSel(Type)
    Catch ex As Exception
    End Try
  End Sub

  Protected Friend Sub RaiseChangeNavSel(ByVal Type As GlobalNavigator.NavSelType)

    ' With no navigator assigned, the request is dropped instead of failing.
    If Not GlobalNavigator.Fs Is Nothing Then GlobalNavigator.Fs.ChangeSelection(Type)

  End Sub

  Public Function GetImage(ByVal ty As GlobalNavigator.NavSelType) As Image
    ' Several types share an image: both commission entries, both station entries, and personnel
    ' with roles. Unlisted types yield Nothing.
    Select Case ty
      Case GlobalNavigator.NavSelType.ccards
        Return My.Resources.CCTxnLog
      Case GlobalNavigator.NavSelType.Commissions
        Return My.Resources.EmployeesCommission
      Case GlobalNavigator.NavSelType.CommissionRules
        Return My.Resources.EmployeesCommission
      Case GlobalNavigator.NavSelType.EMP_Types
        Return My.Resources.EmployeesRoles
      Case GlobalNavigator.NavSelType.giftcards
        Return My.Resources.GiftCard
      Case GlobalNavigator.NavSelType.invAdjust
        Return My.Resources.InventoryAdjust
      Case GlobalNavigator.NavSelType.invtransfer
        Return My.Resources.InvenoryTransfer
      Case GlobalNavigator.NavSelType.MaintainInventoryUnitMeasure
        Return My.Resources.UnitMeasure
      Case GlobalNavigator.NavSelType.Personnell
        Return My.Resources.EmployeesRoles
      Case GlobalNavigator.NavSelType.pmtmaint
        Return My.Resources.Reminder
      Case GlobalNavigator.NavSelType.stationsmaint
        Return My.Resources.Stations
      Case GlobalNavigator.NavSelType.stationstations
        Return My.Resources.Stations
      Case GlobalNavigator.NavSelType.tables
        Return My.Resources.TablesManager
      Case GlobalNavigator.NavSelType.End_of_day
        Return My.Resources.DailySummary
      Case GlobalNavigator.NavSelType.inv
        Return My.Resources.InventorySummary

      Case GlobalNavigator.NavSelType.addressbook
        Return My.Resources.AddressBook

      Case Else
        Return Nothing
    End Select
  End Function

  Public Function GetImage(ByVal Ctl As Control) As Image

    Dim Type As GlobalNavigator.NavSelType
    ' If the Tag fails to convert to a number, the exception is caught and the function falls
    ' through to return Nothing.
    Try
      Type = CInt(Ctl.Tag)
      Return GetImage(Type)
    Catch

    End Try
    Return Nothing

  End Function

  Public Sub SetImage(ByVal Ctl As System.Windows.Forms.FlowLayoutPanel)
    ' Only direct children are visited, so a POSButton inside another container keeps its current
    ' look. A button whose type has no image gets Image set to Nothing, which clears any earlier
    ' image.
    For Each Ctl2 As Control In Ctl.Controls
      If TypeOf Ctl2 Is POSButton Then
        Dim Btn As POSButton = CType(Ctl2, POSButton)
        Btn.Image = GetImage(Btn)
        Btn.ImageAlign = ContentAlignment.MiddleCenter
        Btn.TextImageRelation = TextImageRelation.ImageAboveText
        Btn.TextAlign = ContentAlignment.BottomCenter
      End If
    Next
  End Sub

End Class
