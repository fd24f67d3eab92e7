Public Class frmBaseSplash


    ''' <summary>
    ''' Zaisťuje nadstavenie a následne získanie aktuálneho textu v splash okne
    ''' - stavu z prostredia aplikácie.
    ''' </summary>
    Public Property StatusText() As String
        Get
            Return lblStatus.Text
        End Get
        Set(ByVal value As String)
            SetLblStatusText(value)
        End Set
    End Property

    ''' <summary>
    ''' Nadstavenie ProgressBar-u
    ''' </summary>
    ''' <param name="max"></param>
    ''' <param name="value"></param>
    ''' <param name="Status"></param>
    Public Sub SetProgValue(ByVal max As Integer, ByVal value As Integer, ByVal Status As String)
        If SpBar.InvokeRequired Then
            Dim d As New SetProgValueDelegate(AddressOf SetProgValue)
            ' Asynchrónne -> Synchrónne volanie -- kvôli stavu že pri otváraní splash- okna- vypisuje chybu.
            SpBar.Invoke(d, New Object() {max, value, Status})
        Else
            ' A max of zero or less keeps the current Maximum. An empty Status leaves the label
            ' unchanged.
            If max > 0 Then SpBar.Maximum = max
            SpBar.Value = value
            If Status <> "" Then
                SetLblStatusText(Status)
            End If
        End If
    End Sub

    Public Sub ProgreformStep()
        If SpBar.InvokeRequired Then
            Dim d As New ProgPreformStepDelegate(AddressOf ProgreformStep)
            ' The step is posted without waiting, so it is applied later on the UI thread.
            SpBar.BeginInvoke(d, New Object() {})
        Else
            SpBar.PerformStep()
        End If
    End Sub

    Private Delegate Sub SetProgValueDelegate(ByVal max As Integer, ByVal value As Integer, ByVal Status As String)
    Private Delegate Sub ProgPreformStepDelegate()
    Private Delegate Sub SetLblStatusDelegate(ByVal stat As String)

    Private Sub SetLblStatusText(ByVal stat As String)
        If lblStatus.InvokeRequired Then
            Dim d As New SetLblStatusDelegate(AddressOf SetLblStatusText)
            ' Posted without waiting. From a worker thread, StatusText may still return the
            ' previous text right after setting it.
            lblStatus.BeginInvoke(d, New Object() {stat})
        Else
            Me.lblStatus.Text = stat
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' The most recently constructed splash is the one registered as SpScreen.
        POSForms.SpScreen = Me
        Me.Size = New Size(600, 248)
        Me.MinimumSize = New Size(600, 248)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmBaseSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set again on load so the 600x248 floor holds when the form first appears. The form is
        ' then centered on its parent.
        Me.MinimumSize = New Size(600, 248)
        CenterToParent()
    End Sub
End Class
