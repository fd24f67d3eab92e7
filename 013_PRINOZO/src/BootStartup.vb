Imports Dramelio.Common

''' <summary>
''' The program's start and close. StartUp sets the company the program works for until an
''' employee logs in (the CompanyID setting) and runs the startup sequence of My.Application
''' (BatchOpening), which connects to the database of the ConnectionString setting.
''' </summary>
Public Module BootStartup

    Public Sub StartUp()
        Services.CurrentCompanyID = My.Settings.CompanyID
        My.Application.BatchOpening()
    End Sub

    Public Sub ClosingApp()
        My.Application.ClosingApp()
    End Sub
End Module
