' Copies a QuickBooks customer record, read through the QBFC customer interface, onto the
' inherited client fields and saves it. Name, active flag and type are always overwritten. Phone,
' fax and email are copied only when present and non-blank, so existing values survive empty
' source fields. A successful save also sets SyncStatus to 1 on the client row.
Imports QBFC7Lib
Imports Dramelio.Common
Imports Dramelio.Clients

Namespace Dramelio.ClientsModal
Public Class ClientQB
	Inherits Client
	Public Function UpdateCustomer(cust As ICustomerRet) As Boolean
		Name = cust.FullName.GetValue()
		OfficialName = cust.FullName.GetValue()
		Active = cust.IsActive.GetValue()
		' Every imported customer gets this same client type, whatever the source data says.
		Type = ClientType.RentalLimousinesAndSUVCars
		
		' AndAlso short-circuits, so GetValue runs only on a present field; a whitespace-only
		' phone leaves the current value.
		If cust.Phone IsNot Nothing AndAlso cust.Phone.GetValue().Trim() <> "" Then 
			Phone = cust.Phone.GetValue()
		End If

		If cust.Fax IsNot Nothing AndAlso cust.Fax.GetValue().Trim() <> "" Then
			Fax = cust.Fax.GetValue()
		End If

		If cust.BillAddress IsNot Nothing Then
			Dim billState as String = ""
			If cust.BillAddress.City IsNot Nothing AndAlso cust.BillAddress.City.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Country IsNot Nothing AndAlso cust.BillAddress.Country.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.State IsNot Nothing AndAlso cust.BillAddress.State.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Note IsNot Nothing AndAlso cust.BillAddress.Note.GetValue().Trim() <> "" Then
			End If

			If billState <> State Then
			End If	
			If cust.BillAddress.PostalCode IsNot Nothing AndAlso cust.BillAddress.PostalCode.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Addr1 IsNot Nothing AndAlso cust.BillAddress.Addr1.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Addr2 IsNot Nothing AndAlso cust.BillAddress.Addr2.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Addr3 IsNot Nothing AndAlso cust.BillAddress.Addr3.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Addr4 IsNot Nothing AndAlso cust.BillAddress.Addr4.GetValue().Trim() <> "" Then
			End If
			If cust.BillAddress.Addr5 IsNot Nothing AndAlso cust.BillAddress.Addr5.GetValue().Trim() <> "" Then
			End If
		End If
		
		If cust.Email IsNot Nothing AndAlso cust.Email.GetValue().Trim() <> "" Then
			Email = cust.Email.GetValue()
		End If
		
		' A nonzero Save result counts as success; zero skips the status update and returns False.
		If Save() <> 0 Then
			Services.ExecuteQuery("Update Clients Set SyncStatus=1 where id = " & ID)
			Return True
		Else
			Return False
		End If
		
	End Function
	
End Class
End Namespace
