' Declares managed views of COM interfaces from the QBFC7Lib type library so VB code can read
' responses, result lists and query filter objects through COM interop. Each interface is matched
' to its native counterpart by its Guid, and TypeIdentifier lets the runtime treat it as the same
' type as any other definition with that GUID. Responses come from IResponseList.GetAt as
' IResponse objects. Their Detail is typed only as IQBBase, and Type.GetValue reports which kind
' of response it is. Most other interfaces inherit IQBBase and return nested wrapper objects
' rather than plain values.
Imports System.Runtime.InteropServices
Namespace QBFC7Lib
''' <summary>
''' Because these interfaces are ComImport, early-bound calls reach native slots by declaration
''' order, with inherited IQBBase members first. Reordering members or inserting new ones changes
''' which native method each call reaches. DispId values only govern late-bound IDispatch calls.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70724-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface IRefNumberRangeFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property FromRefNumber() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBStringType

    ''' <summary>
    ''' ToRefNumber and FromRefNumber are the two ends of the range. Both return IQBStringType
    ''' wrappers, so the text is handled through the returned object because the property itself is
    ''' read-only.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property ToRefNumber() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBStringType

End Interface

''' <summary>
''' Unlike most interfaces here, IResponse does not inherit IQBBase, so its own members start at
''' DispId 1 with no IQBBase members ahead of them.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("2EA0ED7C-01D5-4CCC-B545-AC3D68D3CA81"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface IResponse

    ' Property functions
    <System.Runtime.InteropServices.DispId(1)> _
    ReadOnly Property StatusCode() As Integer

    ''' <summary>
    ''' Severity arrives as a BSTR that the marshaller converts to a managed String, so callers
    ''' compare text here. StatusCode carries the numeric status.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(2)> _
    ReadOnly Property StatusSeverity() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    ''' <summary>
    ''' Marshalled the same way as StatusSeverity. The three status members are independent reads,
    ''' and none requires Detail to be fetched first.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(3)> _
    ReadOnly Property StatusMessage() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)> String

    ''' <summary>
    ''' Detail is declared only as IQBBase, so code that needs a concrete interface must cast it.
    ''' The cast queries the underlying COM object, and if that object does not support the
    ''' interface, an InvalidCastException is raised.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property Detail() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBBase

    ''' <summary>
    ''' Reading Type, then its GetValue, before casting Detail lets the caller choose the interface
    ''' that matches the response.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property Type() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IResponseType

End Interface

''' <summary>
''' Count and GetAt work as a pair: read Count, then call GetAt for each index. The index base and
''' the accepted range are set by the COM object, not by this declaration.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("F449E71A-AC22-475C-827E-380D63C94142")> _
Public Interface IResponseList

    ' Property functions
    <System.Runtime.InteropServices.DispId(2)> _
    ReadOnly Property Count() As Integer

    ''' <summary>
    ''' If the server rejects the index with a failure HRESULT, interop raises it as an exception in
    ''' managed code.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(3)> _
    Function GetAt(ByVal index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IResponse

End Interface

''' <summary>
''' Inherits IObjectType, so GetValue sits after the base interface's members in the native layout.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("A84800D3-46E6-49B8-AAB5-CB9C1C24D890")> _
Public Interface IResponseType
    Inherits QBFC7Lib.IObjectType

    ''' <summary>
    ''' The value is a 16-bit Short. Comparing it with Integer constants widens it without loss.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(1)> _
    Function GetValue() As Short

End Interface

''' <summary>
''' Description, price and account come back as three separate wrapper objects. ORPrice returns its
''' own interface rather than a number, so the price is read through IORPrice.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70537-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ISalesOrPurchase
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property Desc() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBStringType

    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property ORPrice() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORPrice

    ''' <summary>
    ''' AccountRef returns an IQBBaseRef reference object, not the account record itself.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(6)> _
    ReadOnly Property AccountRef() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBBaseRef

End Interface

''' <summary>
''' Has the same single-member shape and DispId 8 as IVacationHours, but the GUIDs differ. An object
''' obtained as one type is usable as the other only if the COM object answers the query for both.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70694-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ISickHours
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(8)> _
    ReadOnly Property IsResettingHoursEachNewYear() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBBoolType

End Interface

''' <summary>
''' Name uses DispId 8, as IVendorRet.Name does. DispIds are scoped to each interface, so the shared
''' number links nothing.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70670-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface IStandardTermsRet
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(8)> _
    ReadOnly Property Name() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBStringType

End Interface

''' <summary>
''' This and the other Transaction filter interfaces below each expose one property at DispId 4 that
''' returns a dedicated OR interface. The filter criteria themselves are read through that returned
''' object.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70578-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITransactionAccountFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionAccountFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionAccountFilter

End Interface

<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70536-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITransactionClassFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionClassFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionClassFilter

End Interface

''' <summary>
''' Has a separate GUID and a separate OR type from ITxnDateRangeFilter, so the two are not
''' interchangeable despite their similar names.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70833-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITransactionDateRangeFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionDateRangeFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionDateRangeFilter

End Interface

<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70531-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITransactionEntityFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionEntityFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionEntityFilter

End Interface

<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70575-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITransactionItemFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionItemFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionItemFilter

End Interface

''' <summary>
''' Filters on modification date through its own OR interface, apart from
''' ITransactionDateRangeFilter. Both can exist as separate objects on the same query.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70479-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITransactionModifiedDateRangeFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTransactionModifiedDateRangeFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionModifiedDateRangeFilter

End Interface

''' <summary>
''' Its single property sits at DispId 7 rather than the 4 used by the filter interfaces. Late-bound
''' callers must use the identifier declared here.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70310-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITransactionQuery
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(7)> _
    ReadOnly Property ORTransactionQuery() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTransactionQuery

End Interface

''' <summary>
''' Returns a list wrapper, IENTxnTypeFilterList, rather than a single value, so more than one type
''' entry can be held.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70605-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITransactionTypeFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property TxnTypeFilterList() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IENTxnTypeFilterList

End Interface

''' <summary>
''' Has the same member layout as ITxnDateRange, but runtime type identity follows the GUID, so one
''' cannot be cast to the other on shape alone.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70197-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ITxnDateFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property FromTxnDate() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBDateType

    ''' <summary>
    ''' Both ends are IQBDateType wrappers. Reading ToTxnDate does not depend on FromTxnDate having
    ''' been read first.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property ToTxnDate() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBDateType

End Interface

''' <summary>
''' A separate COM type from ITxnDateFilter even though its two date members match one for one.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70295-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITxnDateRange
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property FromTxnDate() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBDateType

    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property ToTxnDate() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBDateType

End Interface

''' <summary>
''' Wraps IORTxnDateRangeFilter, a different type from the one returned by
''' ITransactionDateRangeFilter.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70711-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITxnDateRangeFilter
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property ORTxnDateRangeFilter() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IORTxnDateRangeFilter

End Interface

''' <summary>
''' Describes a deletion with two independent wrappers, a typed deletion kind and an identifier.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70276-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface ITxnDel
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(4)> _
    ReadOnly Property TxnDelType() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBENTxnDelTypeType

    ''' <summary>
    ''' TxnID returns an IQBIDType object, so the identifier value is read through that wrapper
    ''' rather than as a String.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property TxnID() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBIDType

End Interface

''' <summary>
''' The flag is an IQBBoolType wrapper rather than a Boolean, so its value is read through the
''' returned object.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70472-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IVacationHours
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(8)> _
    ReadOnly Property IsResettingHoursEachNewYear() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBBoolType

End Interface

<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.TypeIdentifier(), _
 System.Runtime.InteropServices.Guid("BBA70825-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IVendorRet
    Inherits QBFC7Lib.IQBBase

    ' Property functions
    <System.Runtime.InteropServices.DispId(8)> _
    ReadOnly Property Name() As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IQBStringType

End Interface

''' <summary>
''' Unlike IResponseList, this list inherits IQBBase and declares GetAt before Count. As a result
''' GetAt takes DispId 4 and Count takes DispId 5.
''' </summary>
<System.Runtime.InteropServices.ComImport(), _
 System.Runtime.InteropServices.Guid("BBA70962-966B-4D70-B4C6-E237ACAB9CCC"), _
 System.Runtime.InteropServices.TypeIdentifier()> _
Public Interface IVendorRetList
    Inherits QBFC7Lib.IQBBase

    ''' <summary>
    ''' Returns each vendor as an IVendorRet interface pointer. As with IResponseList, the valid
    ''' index range is decided by the COM object.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(4)> _
    Function GetAt(ByVal index As Integer) As <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)> QBFC7Lib.IVendorRet

    ''' <summary>
    ''' Pair with GetAt to walk the list. Count is an Integer read on each access, not a cached
    ''' field.
    ''' </summary>
    <System.Runtime.InteropServices.DispId(5)> _
    ReadOnly Property Count() As Integer

End Interface
End Namespace
