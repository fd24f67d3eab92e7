' Declares COM interfaces from the QBFC7Lib type library so .NET code can reach these objects
' directly. Each interface is matched by its Guid through ComImport and TypeIdentifier, so it is
' type-equivalent to the same interface declared in another assembly. Query and filter interfaces
' hand out child objects rather than plain values, and result lists are read by position through
' GetAt and Count.
Imports System.Runtime.InteropServices


Namespace QBFC7Lib
    <ComImport(),
     Guid("BBA70999-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IEmployeeRetList
        Inherits QBFC7Lib.IQBBase

        ''' <summary>
        ''' GetAt returns an element of the list as a COM interface pointer, and Count gives the
        ''' number of elements to read.
        ''' </summary>
        <DispId(4)>
        Function GetAt(index As Integer) As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IEmployeeRet

        <DispId(5)>
        ReadOnly Property Count As Integer

    End Interface

    <ComImport(),
     Guid("BBA70843-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IEntityFilter
        Inherits QBFC7Lib.IQBBase
        <DispId(4)>
        ReadOnly Property OREntityFilter As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IOREntityFilter

    End Interface

    <ComImport(),
     Guid("BBA70934-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IExpenseLineAddList
        Inherits QBFC7Lib.IQBBase

        ''' <summary>
        ''' Append returns an IExpenseLineAdd object, which the caller then fills in.
        ''' </summary>
        <DispId(6)>
        Function Append() As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IExpenseLineAdd

    End Interface


    <ComImport(),
     Guid("BBA70845-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IHostRet
        Inherits QBFC7Lib.IQBBase
        <DispId(8)>
        ReadOnly Property SupportedQBXMLVersionList As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IBSTRList

    End Interface

    <ComImport(),
     Guid("BBA70204-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IInvoiceFilter
        Inherits QBFC7Lib.IQBBase
        ''' <summary>
        ''' Each filter is reached as an interface object through a ReadOnly property, so callers
        ''' set values on the returned object instead of assigning the property.
        ''' </summary>
        <DispId(4)>
        ReadOnly Property MaxReturned As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBIntType

        <DispId(5)>
        ReadOnly Property ORDateRangeFilter As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IORDateRangeFilter
        <DispId(8)>
        ReadOnly Property ORRefNumberFilter As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IORRefNumberFilter

    End Interface

    <ComImport(),
     Guid("BBA70814-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IInvoiceLineGroupRet
        Inherits QBFC7Lib.IQBBase
        <DispId(6)>
        ReadOnly Property Desc As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBStringType

        ''' <summary>
        ''' Quantity and TotalAmount come back as typed wrapper interfaces, not raw numbers, so
        ''' their values are read through IQBQuanType and IQBAmountType.
        ''' </summary>
        <DispId(7)>
        ReadOnly Property Quantity As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBQuanType
        <DispId(11)>
        ReadOnly Property TotalAmount As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBAmountType
        ' Read by JobCaseQB as it reads an invoice line.
        ReadOnly Property ItemRef As QBFC7Lib.IQBBaseRef
        ReadOnly Property ORRate As QBFC7Lib.IORRate

    End Interface

    <ComImport(),
     Guid("BBA70207-966B-4D70-B4C6-E237ACAB9CCC"),
     TypeIdentifier()>
    Public Interface IInvoiceQuery
        Inherits QBFC7Lib.IQBBase
        ''' <summary>
        ''' ORInvoiceQuery is also ReadOnly, so the query is shaped by writing into the object it
        ''' returns.
        ''' </summary>
        <DispId(7)>
        ReadOnly Property ORInvoiceQuery As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IORInvoiceQuery

        ''' <summary>
        ''' IncludeLineItems and IncludeLinkedTxns are IQBBoolType objects, so each flag is set
        ''' through that object rather than by assignment.
        ''' </summary>
        <DispId(8)>
        ReadOnly Property IncludeLineItems As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBBoolType

        <DispId(9)>
        ReadOnly Property IncludeLinkedTxns As <MarshalAs(UnmanagedType.Interface)> QBFC7Lib.IQBBoolType

    End Interface
End Namespace
