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
                    ' The phone is typed on the keyboard that a tap on its row opens (the dialog's
                    ' modal loop reloads the grid under Mono); the rest as a grid edit does it.
                    Dim grid = AdminAccountingTests.Part(Of PropertyGrid)(blk, "pgrid")
                    Dim info As Object = grid.SelectedObject
                    Dim props = TypeDescriptor.GetProperties(info)
                    Dim showBar As Boolean = Not CBool(props("ShowBarTables").GetValue(info))
                    Dim root As GridItem = grid.SelectedGridItem
                    While root.Parent IsNot Nothing : root = root.Parent : End While
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmKeyboardEntry)(Sub(k)
                                                                                                 k.Value = phone
                                                                                                 k.DialogResult = DialogResult.OK
                                                                                             End Sub)
                    grid.SelectedGridItem = root.GridItems.Cast(Of GridItem).SelectMany(Function(c) c.GridItems.Cast(Of GridItem)).Single(Function(r) r.Label = "Phone")
                    props("ShowBarTables").SetValue(info, showBar)
                    blk.PreformSaveClose(False)

                    Assert.Equal(phone, New Dramelio.Common.AddressBook(-1, ContactInfoType.Business, AddressType.Business, Nothing).Phone)
                    Dim saved = CStr(Dramelio.Data.Common.PrefItem.getValue("MainReportTypes", Services.CurrentCompanyID).Value).Split(","c)
                    Assert.Equal(showBar, saved.Contains(CStr(CInt(Dramelio.TableType.BarTable))))
                End Using
            End Sub)
    End Sub
End Class
