''' <summary>
''' Stores the current check and, when a non-Nothing check is assigned, makes it
''' CheckBindingSource's data source; assigning Nothing leaves that data source unchanged.
''' </summary>
Public Class CheckHandler

   Private m_Check As Dramelio.Financial.Checks.Check


   Public Property CrCheck() As Dramelio.Financial.Checks.Check
       Get
           Return Me.m_Check
       End Get
       Set(ByVal value As Dramelio.Financial.Checks.Check)
           Me.m_Check = value
           If Me.m_Check Is Nothing Then
           Else
               Me.CheckBindingSource.DataSource = value
           End If

       End Set
   End Property


End Class
