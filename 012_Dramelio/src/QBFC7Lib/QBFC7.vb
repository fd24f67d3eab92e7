' Declares COM interfaces through which .NET code reaches objects of an external COM library, with
' each interface matched by its GUID and each member by its dispatch ID. The interfaces form a
' tree of typed sub-objects: list interfaces either create elements with Append or read them with
' Count and GetAt, and element interfaces expose further sub-objects through read-only properties.
' A request is built by walking from one returned object to the next rather than by constructing
' objects directly. No state is held on the .NET side; every property read and call goes to the
' COM object behind the reference.
Imports System.Runtime.InteropServices

Namespace QBFC7Lib



''' <summary>
''' TypeIdentifier makes this interface equivalent to any other declaration with the same GUID, so a
''' COM object obtained through another assembly's declaration can be used here; changing the Guid
''' breaks both that match and the cast to the COM object's interface.
''' </summary>
<ComImport, Guid("BBA70200-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IOREntityFilter
    Inherits IQBBase

    ' Properties
    <DispId(5)> ReadOnly Property FullNameList As <MarshalAs(UnmanagedType.Interface)> IBSTRList
    ''' <summary>
    ''' Dispatch IDs here start at 5, while most interfaces below start at 4; each number must match
    ''' what the COM object reports for that member, so gaps are not renumbered.
    ''' </summary>
    <DispId(6)> ReadOnly Property ListIDWithChildren As <MarshalAs(UnmanagedType.Interface)> IQBIDType
    <DispId(7)> ReadOnly Property FullNameWithChildren As <MarshalAs(UnmanagedType.Interface)> IQBStringType
End Interface


<ComImport, Guid("BBA70192-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceLineAdd
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property InvoiceLineAdd As <MarshalAs(UnmanagedType.Interface)> IInvoiceLineAdd
End Interface


''' <summary>
''' Append is the only member, so invoice lines can be added through this list but not read back
''' from it; each call yields an IORInvoiceLineAdd whose InvoiceLineAdd property is then filled in.
''' </summary>
<ComImport, Guid("BBA70924-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceLineAddList
    Inherits IQBBase

    ' Methods
    <DispId(6)> Function Append() As <MarshalAs(UnmanagedType.Interface)> IORInvoiceLineAdd
End Interface


<ComImport, Guid("BBA70196-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceLineMod
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property InvoiceLineMod As <MarshalAs(UnmanagedType.Interface)> IInvoiceLineMod
End Interface


''' <summary>
''' This list gives the same shape for modifications: Append returns an IORInvoiceLineMod, and the
''' line to change is reached through its InvoiceLineMod property.
''' </summary>
<ComImport, Guid("BBA70918-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceLineModList
    Inherits IQBBase

    ' Methods
    <DispId(6)> Function Append() As <MarshalAs(UnmanagedType.Interface)> IORInvoiceLineMod
End Interface


''' <summary>
''' This list has no Append, so elements can only be read, through GetAt. Nothing here checks an
''' index against Count, so the COM object decides which indexes GetAt accepts.
''' </summary>
<ComImport, Guid("BBA70947-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceLineRetList
    Inherits IQBBase

    ' Methods
    <DispId(4)> Function GetAt(ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> IORInvoiceLineRet

    ' Properties
    <DispId(5)> ReadOnly Property Count As Integer
End Interface

''' <summary>
''' Invoices can be selected in two ways, either by a case-sensitive list of reference numbers or by
''' an InvoiceFilter object.
''' </summary>
<ComImport, Guid("BBA70206-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORInvoiceQuery
    Inherits IQBBase

    ' Properties
    <DispId(6)> ReadOnly Property RefNumberCaseSensitiveList As <MarshalAs(UnmanagedType.Interface)> IBSTRList
    <DispId(7)> ReadOnly Property InvoiceFilter As <MarshalAs(UnmanagedType.Interface)> IInvoiceFilter
End Interface


''' <summary>
''' An element appended through IORItemLineAddList below carries two properties, one for a single
''' item line and one for an item group line.
''' </summary>
<ComImport, Guid("BBA70234-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORItemLineAdd
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property ItemLineAdd As <MarshalAs(UnmanagedType.Interface)> IItemLineAdd
    <DispId(5)> ReadOnly Property ItemGroupLineAdd As <MarshalAs(UnmanagedType.Interface)> IItemGroupLineAdd
End Interface

<ComImport, Guid("BBA70952-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORItemLineAddList
    Inherits IQBBase

    ' Methods
    <DispId(6)> Function Append() As <MarshalAs(UnmanagedType.Interface)> IORItemLineAdd
End Interface


<ComImport, Guid("BBA70990-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORItemRetList
    Inherits IQBBase

    ' Methods
    <DispId(4)> Function GetAt(ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> IORItemRet

    ' Properties
    <DispId(5)> ReadOnly Property Count As Integer
End Interface

''' <summary>
''' Each journal entry line is reached through this wrapper, either as a debit line or as a credit
''' line.
''' </summary>
<ComImport, Guid("BBA70260-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORJournalLine
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property JournalDebitLine As <MarshalAs(UnmanagedType.Interface)> IJournalDebitLine
    <DispId(5)> ReadOnly Property JournalCreditLine As <MarshalAs(UnmanagedType.Interface)> IJournalCreditLine
End Interface

<ComImport, Guid("BBA70919-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORJournalLineList
    Inherits IQBBase

    ' Methods
    <DispId(6)> Function Append() As <MarshalAs(UnmanagedType.Interface)> IORJournalLine
End Interface

<ComImport, Guid("BBA70120-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORListQuery
    Inherits IQBBase

    ' Properties
    <DispId(5)> ReadOnly Property FullNameList As <MarshalAs(UnmanagedType.Interface)> IBSTRList
    <DispId(6)> ReadOnly Property ListFilter As <MarshalAs(UnmanagedType.Interface)> IListFilter
End Interface


<ComImport, Guid("BBA70105-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORNameFilter
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property NameFilter As <MarshalAs(UnmanagedType.Interface)> INameFilter
    <DispId(5)> ReadOnly Property NameRangeFilter As <MarshalAs(UnmanagedType.Interface)> INameRangeFilter
End Interface


''' <summary>
''' A price is given either as an amount through an IQBPriceType or as a percentage through an
''' IQBPercentType, at dispatch IDs 4 and 5.
''' </summary>
<ComImport, Guid("BBA70148-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORPrice
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property Price As <MarshalAs(UnmanagedType.Interface)> IQBPriceType
    <DispId(5)> ReadOnly Property PricePercent As <MarshalAs(UnmanagedType.Interface)> IQBPercentType
End Interface


<ComImport, Guid("BBA70118-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORRate
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property Rate As <MarshalAs(UnmanagedType.Interface)> IQBPriceType
End Interface

''' <summary>
''' This interface has the same single Rate member as IORRate but a different GUID, so the two types
''' are not interchangeable even though their members match.
''' </summary>
<ComImport, Guid("BBA70193-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORRatePriceLevel
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property Rate As <MarshalAs(UnmanagedType.Interface)> IQBPriceType
End Interface


<ComImport, Guid("BBA70203-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORRefNumberFilter
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property RefNumberFilter As <MarshalAs(UnmanagedType.Interface)> IRefNumberFilter
    <DispId(5)> ReadOnly Property RefNumberRangeFilter As <MarshalAs(UnmanagedType.Interface)> IRefNumberRangeFilter
End Interface


<ComImport, Guid("BBA70147-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORSalesPurchase
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property SalesOrPurchase As <MarshalAs(UnmanagedType.Interface)> ISalesOrPurchase
    <DispId(5)> ReadOnly Property SalesAndPurchase As <MarshalAs(UnmanagedType.Interface)> ISalesAndPurchase
End Interface


''' <summary>
''' This list is read the same way as IORInvoiceLineRetList: Count gives its size and GetAt gives
''' its elements.
''' </summary>
<ComImport, Guid("BBA70987-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORTermsRetList
    Inherits IQBBase

    ' Methods
    <DispId(4)> Function GetAt(ByVal index As Integer) As <MarshalAs(UnmanagedType.Interface)> IORTermsRet

    ' Properties
    <DispId(5)> ReadOnly Property Count As Integer
End Interface


''' <summary>
''' A transaction date can be filtered by an explicit range or by a date macro of type
''' IQBENDateMacroType.
''' </summary>
<ComImport, Guid("BBA70296-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORTransactionDateRangeFilter
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property TxnDateRange As <MarshalAs(UnmanagedType.Interface)> ITxnDateRange
    <DispId(5)> ReadOnly Property DateMacro As <MarshalAs(UnmanagedType.Interface)> IQBENDateMacroType
End Interface


''' <summary>
''' This filter pairs a range of modification dates with the same date macro type used by
''' IORTransactionDateRangeFilter, so both filters expose a DateMacro property at dispatch ID 5.
''' </summary>
<ComImport, Guid("BBA70294-966B-4D70-B4C6-E237ACAB9CCC"), TypeIdentifier()> _
Public Interface IORTransactionModifiedDateRangeFilter
    Inherits IQBBase

    ' Properties
    <DispId(4)> ReadOnly Property ModifiedDateRange As <MarshalAs(UnmanagedType.Interface)> IModifiedDateRange
    <DispId(5)> ReadOnly Property DateMacro As <MarshalAs(UnmanagedType.Interface)> IQBENDateMacroType
End Interface


End Namespace
