' Lets the user step through archives from the past year in a combo box, and reports each archive
' that becomes current through the ArchiveChanged event. LoadArchives fills the binding source
' once, and only after the handle exists and a connection string is set. The Init flag then blocks
' any reload and lets the CurrentItemChanged handler raise events. The two buttons call
' LoadArchives first, then move the combo box selection one step back or forward within its
' bounds.
Imports Dramelio.Common
Imports Dramelio.POS.Financial

Public Class ArchiveScroller
    Public Init As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ArchiveBindingSource.DataSource = GetType(IPOSArchive)
    End Sub

    Private Sub PosButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton2.Click

        Try

            LoadArchives()
            Me.Enabled = False
            ' Stepping back from index 0 is skipped, so the first archive stays selected; with no
            ' selection (-1) nothing moves either.
            If ComboBox1.SelectedIndex - 1 >= 0 Then
                ComboBox1.SelectedIndex -= 1
            End If
        Catch ex As Exception
            Throw
        Finally
            Me.Enabled = True
        End Try
    End Sub

    Private Sub PosButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PosButton1.Click
        Try
            LoadArchives()
            Me.Enabled = False
            ' Forward moves stop at the last item; with 3 items, index 2 stays because 3 is not
            ' below Count.
            If ComboBox1.SelectedIndex + 1 < ComboBox1.Items.Count Then
                ComboBox1.SelectedIndex += 1
            End If
        Catch ex As Exception
            Throw
        Finally
            Me.Enabled = True
        End Try
    End Sub

    Public Sub LoadArchives()
        If Not IsHandleCreated Then Exit Sub
        If Init Then Exit Sub
        If Services.ConnectionString = "" Then Exit Sub
        Dim arcs As New Archives
        ' The window runs from one year before today up to tomorrow, so archives dated today fall
        ' inside it.
        arcs.Load(Today.AddYears(-1), Today.AddDays(1))
        ArchiveBindingSource.SuspendBinding()
        ArchiveBindingSource.DataSource = arcs
        Init = True
        ' Binding goes on again, so each archive picked next is reported, and so is the one shown.
        ArchiveBindingSource.ResumeBinding()
        If Current IsNot Nothing Then RaiseEvent ArchiveChanged(Current)
    End Sub

    Public Event ArchiveChanged(ByVal arc As Archive)

    Public ReadOnly Property Current() As Archive
        Get
            If ArchiveBindingSource.Current Is Nothing Then Return Nothing
            Return ArchiveBindingSource.Current
        End Get
    End Property

    Public ReadOnly Property SelectedArchiveID() As Integer
        Get
            If ArchiveBindingSource.Current Is Nothing Then Return -1
            Return Current.ArchiveID
        End Get
    End Property

    Private Sub ArchiveBindingSource_CurrentItemChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchiveBindingSource.CurrentItemChanged
        ' Before the first load the binding source holds only the type, so nothing is reported for
        ' it.
        If Not Init Then Exit Sub
        RaiseEvent ArchiveChanged(ArchiveBindingSource.Current)
    End Sub

    Private Sub ArchiveScroller_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated
        ' The list is filled once the scroller can show it (a report may open on the archive type).
        LoadArchives()
    End Sub
End Class
