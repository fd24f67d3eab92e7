' Declares managed views of COM interfaces so .NET code can call into a COM library's query,
' result and request-building objects. Each interface is matched to its COM counterpart by its
' Guid, and TypeIdentifier lets the runtime treat it as equivalent to another declaration with the
' same Guid. Query interfaces expose a filter sub-object, result lists are walked with Count and
' GetAt, and add-lists grow through Append or Add. Every interface inherits IQBBase, and MarshalAs
' Interface on return types hands results back as COM interface pointers wrapped for managed use.
Imports System.Runtime.InteropServices

Namespace QBFC7Lib
''' <summary>
''' The DispId on each member is the dispatch identifier the COM object uses to find that property
''' or method, so it must match the COM type's own numbering.
''' </summary>
<ComImport(), _
 Guid("BBA70135-966B-4D70-B4C6-E237ACAB9CCC"), _
 TypeIdentifier()> _
Public Interface ICustomerMsgQuery
    Inherits IQBBase

    ' Properties
    <DispId(5)> _
    ReadOnly Property ORListQuery As <MarshalAs(UnmanagedType.Interface)> IORListQuery

End Interface


End Namespace
'*********************************************************************************
'*********************************************************************************

Namespace QBFC7Lib
''' <summary>
''' A single returned record whose Name arrives as an IQBStringType object, not a plain .NET String.
''' </summary>
<ComImport(), _
 Guid("BBA70678-966B-4D70-B4C6-E237ACAB9CCC"), _
 TypeIdentifier()> _
Public Interface ICustomerMsgRet
    Inherits IQBBase


    ' Properties
    <DispId(8)> _
    ReadOnly Property Name As <MarshalAs(UnmanagedType.Interface)> IQBStringType

End Interface


End Namespace
'*********************************************************************************
'*********************************************************************************


Namespace QBFC7Lib
''' <summary>
''' A read-only result collection: read Count, then call GetAt for each index to reach every
''' ICustomerMsgRet record.
''' </summary>
<ComImport(), _
 Guid("BBA70883-966B-4D70-B4C6-E237ACAB9CCC"), _
 TypeIdentifier()> _
Public Interface ICustomerMsgRetList
    Inherits IQBBase

    ' Methods
    <DispId(4)> _
    Function GetAt(
        ByVal index As Integer) _
        As <MarshalAs(UnmanagedType.Interface)> ICustomerMsgRet


    ' Properties
    <DispId(5)> _
    ReadOnly Property Count As Integer

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************


Namespace QBFC7Lib
''' <summary>
''' Its filter is reached through ORCustomerListQuery, which is DispId 7 here rather than 5 as on
''' ICustomerMsgQuery.
''' </summary>
<ComImport(), _
 Guid("BBA70115-966B-4D70-B4C6-E237ACAB9CCC"), _
 TypeIdentifier()> _
Public Interface ICustomerQuery
    Inherits IQBBase

    ' Properties
    <DispId(7)> _
    ReadOnly Property ORCustomerListQuery As <MarshalAs(UnmanagedType.Interface)> IORCustomerListQuery

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************


Namespace QBFC7Lib
''' <summary>
''' The attributes are listed in a different order from the other interfaces, which does not change
''' their meaning.
''' </summary>
<ComImport(), _
 TypeIdentifier(), _
 Guid("BBA71017-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface ICustomerRetList
    Inherits IQBBase


    ''' <summary>
    ''' GetAt returns one ICustomerRet per index in the same Count-then-GetAt pattern as
    ''' ICustomerMsgRetList.
    ''' </summary>
    <DispId(4)> _
    Function GetAt(
        ByVal index As Integer) _
        As <MarshalAs(UnmanagedType.Interface)> ICustomerRet


    ' Properties
    <DispId(5)> _
    ReadOnly Property Count As Integer

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************


Namespace QBFC7Lib
''' <summary>
''' Like ICustomerMsgRet, Name sits at DispId 8 and is returned as an IQBStringType.
''' </summary>
<ComImport(), _
 Guid("BBA70819-966B-4D70-B4C6-E237ACAB9CCC"), _
 TypeIdentifier()> _
Public Interface IDateDrivenTermsRet
    Inherits IQBBase


    ' Properties
    <DispId(8)> _
    ReadOnly Property Name As <MarshalAs(UnmanagedType.Interface)> IQBStringType

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************

Namespace QBFC7Lib
''' <summary>
''' Holds one deposit line whose content is set through the ORDepositLineAdd sub-object.
''' </summary>
<ComImport(), _
 TypeIdentifier(), _
 Guid("BBA70859-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IDepositLineAdd
    Inherits IQBBase


    ' Properties
    <DispId(4)> _
    ReadOnly Property ORDepositLineAdd As <MarshalAs(UnmanagedType.Interface)> IORDepositLineAdd

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************

Namespace QBFC7Lib
<ComImport(), _
 TypeIdentifier(), _
 Guid("BBA70928-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IDepositLineAddList
    Inherits IQBBase


    ''' <summary>
    ''' Append creates a new line and returns it, so the caller fills in the returned object rather
    ''' than passing one in.
    ''' </summary>
    <DispId(6)> _
    Function Append() _
        As <MarshalAs(UnmanagedType.Interface)> IDepositLineAdd


End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************

Namespace QBFC7Lib
<ComImport(), _
 TypeIdentifier(), _
 Guid("BBA70109-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IENAccountTypeList
    Inherits IQBBase


    ''' <summary>
    ''' Add takes an ENAccountType enum value by value, so each call adds one account type to the
    ''' list.
    ''' </summary>
    <DispId(4)> _
    Sub Add(
        ByVal addValue As ENAccountType)

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************

Namespace QBFC7Lib
<ComImport(), _
 TypeIdentifier(), _
 Guid("BBA70512-966B-4D70-B4C6-E237ACAB9CCC")> _
Public Interface IENTxnTypeFilterList
    Inherits IQBBase


    ''' <summary>
    ''' Add works the same way for ENTxnTypeFilter values, adding one transaction-type filter per
    ''' call.
    ''' </summary>
    <DispId(4)> _
    Sub Add(
        ByVal addValue As ENTxnTypeFilter)

End Interface
End Namespace
'*********************************************************************************
'*********************************************************************************
