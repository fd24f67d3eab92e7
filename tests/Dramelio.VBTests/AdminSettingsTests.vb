Imports System.ComponentModel
Imports Dramelio.Common
Imports Dramelio.POS.Controls.Admin.UI
Imports Xunit

''' <summary>
''' Company info and preferences saved from the preferences panel (008 CompanyInfoBLK) against the
''' SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminSettingsTests

    <Fact>
    Public Sub CompanyInfoAndReportPreferencesEditedInTheGridAreSaved()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim phone As String = "555-" & New Random().Next(1000, 9999)
                ' This till's receipt printer, which the grid shows among the machine settings.
                Dim receipts As New Dramelio.Catalog.Station With {.StationName = "r" & phone, .PrinterPath = "receipts", .LineWidth = 40}
                receipts.Save()
                thisMachineSettings.RecieptStationID = receipts.StationID
                Dim blk As New CompanyInfoBLK
                Using f As Form = ShowOnForm(blk)
                    ' What a grid edit does: the property's descriptor sets the value.
                    Dim info As Object = AdminAccountingTests.Part(Of PropertyGrid)(blk, "pgrid").SelectedObject
                    Dim props = TypeDescriptor.GetProperties(info)
                    Dim showBar As Boolean = Not CBool(props("ShowBarTables").GetValue(info))
                    props("Phone").SetValue(info, phone)
                    props("ShowBarTables").SetValue(info, showBar)
                    blk.PreformSaveClose(False)

                    Assert.Equal(phone, New Dramelio.Common.AddressBook(-1, ContactInfoType.Business, AddressType.Business, Nothing).Phone)
                    Dim saved = CStr(Dramelio.Data.Common.PrefItem.getValue("MainReportTypes", Services.CurrentCompanyID).Value).Split(","c)
                    Assert.Equal(showBar, saved.Contains(CStr(CInt(Dramelio.TableType.BarTable))))
                End Using
            End Sub)
    End Sub
End Class
