' Provides an admin control for editing a task group. The constructor fills the status and parent
' combos. The Group setter copies an existing group into the controls, and Save copies the
' controls back into the group and persists it. Parent choices are every loaded group, with a
' "[None]" entry inserted first. Save creates a new group when none was assigned.
Imports Dramelio.Reminders
Imports Dramelio.Data
Imports Dramelio.Common

Public Class TaskGroupEditBlock
    Inherits BaseAdminControl

    Dim m_Grp As TaskGroup
    Public Property Group() As TaskGroup
        Get
            Return m_Grp
        End Get
        Set(ByVal value As TaskGroup)
            ' Assigning Nothing is ignored, so the previous group and the control values stay as
            ' they were.
            If value Is Nothing Then
                Exit Property
            End If

            m_Grp = value


            CboParent.Combo.SelectedValue = value.ParentID
            cboStatus.Combo.SelectedIndex = cboStatus.Combo.FindString(value.Status.ToString())
            txtGroupName.Text = value.GroupName

        End Set
    End Property

    Public Sub Save()
        Try
            If m_Grp Is Nothing Then
                m_Grp = New TaskGroup
            End If

            Group.GroupName = txtGroupName.Text
            Group.ParentID = CInt(CboParent.Combo.SelectedValue)
            ' The status is parsed from the displayed text, so the combo items must match
            ' ObjectStatus names.
            Group.Status = [Enum].Parse(GetType(ObjectStatus), cboStatus.SelectedItem.ToString())
            Group.Save()
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Friend Sub ReloadGroups()
        ' Without a connection string, the parent combo is left unbound.
        If Services.ConnectionString = "" Then Exit Sub

        Dim grps As New TaskGroupCollection
        grps.LoadAll()
        Dim n As New TaskGroup
        n.GroupName = "[None]"
        grps.Insert(0, n)

        CboParent.Combo.DisplayMember = "GroupName"
        CboParent.Combo.ValueMember = "GroupID"
        CboParent.Combo.DataSource = grps

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        POS.UI.CommonPOSTools.GetEnumValues(GetType(ObjectStatus), cboStatus.Combo)
        ReloadGroups()
        CboParent.Combo.DropDownStyle = ComboBoxStyle.DropDownList
        cboStatus.Combo.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub
End Class
