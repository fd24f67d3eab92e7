' The QBFC7Lib request, response and record interfaces that the sync classes call and the other files
' of this folder do not declare, with only the members called. They build on this folder's
' declarations, so they compile beside them (the base, value and enum types, QBSessionManager and the
' QuickBooks host behind them all come from the stand-in in stubs/QBFC).
Namespace QBFC7Lib
    ''' <summary>
    ''' Builds a request to create an account. Every property is read-only, so a caller fills a
    ''' field by working on the wrapper object the property returns, not by assigning the property.
    ''' A field left untouched carries no value.
    ''' </summary>
    Public Interface IAccountAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ''' <summary>
        ''' Setting ParentRef makes the new account a child of the referenced one. For example, an
        ''' account named "Electric" under "Utilities" comes back with FullName
        ''' "Utilities:Electric", while its Name stays "Electric".
        ''' </summary>
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property AccountType As IQBENAccountTypeType
        ReadOnly Property AccountNumber As IQBStringType
        ReadOnly Property Desc As IQBStringType
        ''' <summary>
        ''' OpenBalance goes with OpenBalanceDate, which dates the opening amount. They are separate
        ''' wrappers, and filling one does not fill the other.
        ''' </summary>
        ReadOnly Property OpenBalance As IQBAmountType
        ReadOnly Property OpenBalanceDate As IQBDateType
        ''' <summary>
        ''' Takes element names, one per entry, and narrows the returned record to those elements.
        ''' Left empty, the response carries the whole record.
        ''' </summary>
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    ''' <summary>
    ''' Picks accounts for a transaction filter by identity. The OR wrapper offers two alternatives,
    ''' a ListID list or a FullName list, and only one of them is meant to be filled.
    ''' </summary>
    Public Interface IAccountFilter
        Inherits IQBBase
        ReadOnly Property ORAccountFilter As IORAccountFilter
    End Interface
    ''' <summary>
    ''' Narrows an account query by active status, modification window, name, account type and
    ''' count. The filled parts act together, so an account must meet each of them. MaxReturned caps
    ''' the result: with MaxReturned 50 and 120 matching accounts, 50 come back.
    ''' </summary>
    Public Interface IAccountListFilter
        Inherits IQBBase
        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ToModifiedDate As IQBDateTimeType
        ReadOnly Property ORNameFilter As IORNameFilter
        ReadOnly Property AccountTypeList As IBSTRList
        ReadOnly Property MaxReturned As IQBIntType
    End Interface
    Public Interface IAccountQuery
        Inherits IQBBase
        ''' <summary>
        ''' The OR wrapper chooses one way to select accounts: a filter, an explicit ListID list, or
        ''' a FullName list.
        ''' </summary>
        ReadOnly Property ORAccountListQuery As IORAccountListQuery
        ReadOnly Property IncludeRetElementList As IBSTRList
        ''' <summary>
        ''' An enum wrapper that sets whether the response carries metadata about the matches
        ''' alongside the records, or instead of them.
        ''' </summary>
        ReadOnly Property metaData As IQBENmetaDataType
    End Interface
    ''' <summary>
    ''' Name is the leaf name and FullName is the colon-joined path from the top-level account, so
    ''' the two differ only for sub-accounts. AccountNumber is a separate, user-assigned number.
    ''' </summary>
    Public Interface IAccountRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property FullName As IQBStringType
        ReadOnly Property AccountNumber As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
    End Interface
    ''' <summary>
    ''' A read-only list of returned accounts. Count gives the number of entries and GetAt reads one
    ''' by zero-based index, so a loop runs from 0 to Count - 1 and does nothing when Count is 0.
    ''' </summary>
    Public Interface IAccountRetList
        Inherits IQBBase
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IAccountRet
    End Interface
    ''' <summary>
    ''' Carries five address lines plus city, state, postal code, country and a note. The other
    ''' address shapes here differ: IBillAddress has the same fields, IShipAddress has four lines
    ''' and no note, and the employee and vendor addresses have two lines.
    ''' </summary>
    Public Interface IAddress
        Inherits IQBBase
        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property Addr3 As IQBStringType
        ReadOnly Property Addr4 As IQBStringType
        ReadOnly Property Addr5 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property State As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
        ReadOnly Property Country As IQBStringType
        ReadOnly Property Note As IQBStringType
    End Interface
    ''' <summary>
    ''' One payment applied to an existing transaction, which is found by TxnID, such as a bill's
    ''' TxnID read from IBillRet. PaymentAmount and DiscountAmount both count against the balance.
    ''' For example, paying 98 with a discount of 2 posted to DiscountAccountRef covers a bill of
    ''' 100.
    ''' </summary>
    Public Interface IAppliedToTxnAdd
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property PaymentAmount As IQBAmountType
        ReadOnly Property DiscountAmount As IQBAmountType
        ReadOnly Property DiscountAccountRef As IQBBaseRef
    End Interface
    Public Interface IAppliedToTxnAddList
        Inherits IQBBase
        ''' <summary>
        ''' Adds a new, empty entry to the list and returns it for filling. Each call adds one
        ''' entry, so paying three bills takes three calls, one per TxnID.
        ''' </summary>
        Function Append() As IAppliedToTxnAdd
    End Interface
    ''' <summary>
    ''' Attributes of a whole message set rather than of one request.
    ''' </summary>
    Public Interface IAttributes
        Inherits IQBBase
        ''' <summary>
        ''' OnError is the only writable property in this file. It has to be set before the set is
        ''' sent, because it decides what becomes of the requests that follow one that fails.
        ''' </summary>
        Property OnError As ENRqOnError
        ''' <summary>
        ''' Reports the status of the whole set as a string, apart from the status each single
        ''' response carries.
        ''' </summary>
        ReadOnly Property MessageSetStatusCode As String
    End Interface
    ''' <summary>
    ''' Creates a bill. Expense lines post straight to an account, while item lines go through item
    ''' records, and one bill may carry both lists. VendorRef names the vendor owed, and DueDate and
    ''' TermsRef both bear on when payment falls due.
    ''' </summary>
    Public Interface IBillAdd
        Inherits IQBBase
        ReadOnly Property ExpenseLineAddList As IExpenseLineAddList
        ReadOnly Property ORItemLineAddList As IORItemLineAddList
        ReadOnly Property VendorRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
    End Interface
    Public Interface IBillAddress
        Inherits IQBBase
        ReadOnly Property City As IQBStringType
        ReadOnly Property Country As IQBStringType
        ReadOnly Property State As IQBStringType
        ReadOnly Property Note As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property Addr3 As IQBStringType
        ReadOnly Property Addr4 As IQBStringType
        ReadOnly Property Addr5 As IQBStringType
    End Interface
    ''' <summary>
    ''' Pays vendor bills by check. BankAccountRef is the account the check draws on, and
    ''' AppliedToTxnAddList holds one entry per bill paid.
    ''' </summary>
    Public Interface IBillPaymentCheckAdd
        Inherits IQBBase
        ''' <summary>
        ''' The OR wrapper takes either a check number in RefNumber or the IsToBePrinted flag, not
        ''' both.
        ''' </summary>
        ReadOnly Property ORCheckPrint As IORCheckPrint
        ReadOnly Property PayeeEntityRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property BankAccountRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property AppliedToTxnAddList As IAppliedToTxnAddList
    End Interface
    ''' <summary>
    ''' Finds bill-payment checks through ORTxnQuery, whose alternatives are a filter, TxnIDs, or
    ''' reference numbers matched with or without case.
    ''' </summary>
    Public Interface IBillPaymentCheckQuery
        Inherits IQBBase
        ReadOnly Property ORTxnQuery As IORTxnQuery
    End Interface
    ''' <summary>
    ''' A returned bill-payment check: TxnID is its key, and RefNumber is its check number.
    ''' </summary>
    Public Interface IBillPaymentCheckRet
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property RefNumber As IQBStringType
    End Interface
    ''' <summary>
    ''' Same shape as IAccountRetList: Count entries, read by zero-based GetAt.
    ''' </summary>
    Public Interface IBillPaymentCheckRetList
        Inherits IQBBase
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IBillPaymentCheckRet
    End Interface
    Public Interface IBillQuery
        Inherits IQBBase
        ''' <summary>
        ''' Decides whether returned bills carry their lines. Without it, only header data comes
        ''' back.
        ''' </summary>
        ReadOnly Property IncludeLineItems As IQBBoolType
        ''' <summary>
        ''' Here the OR wrapper exposes only RefNumberList, which picks bills by their reference
        ''' numbers.
        ''' </summary>
        ReadOnly Property ORBillQuery As IORBillQuery
    End Interface
    Public Interface IBillRet
        Inherits IQBBase
        ''' <summary>
        ''' This TxnID is the key an applied-payment entry needs in order to pay the bill.
        ''' </summary>
        ReadOnly Property TxnID As IQBIDType
    End Interface
    Public Interface IBillRetList
        Inherits IQBBase
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IBillRet
    End Interface
    ''' <summary>
    ''' Cash taken back out of a deposit. Amount is removed from the deposit total and posted to
    ''' AccountRef, so deposit lines of 500 with 50 cash back give a net deposit of 450.
    ''' </summary>
    Public Interface ICashBackInfoAdd
        Inherits IQBBase
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property Amount As IQBAmountType
    End Interface
    ''' <summary>
    ''' Writes a check. AccountRef is the bank account it is drawn on and PayeeEntityRef is the
    ''' payee. Like a bill, it may carry expense lines, item lines or both.
    ''' </summary>
    Public Interface ICheckAdd
        Inherits IQBBase
        ReadOnly Property ExpenseLineAddList As IExpenseLineAddList
        ReadOnly Property ORItemLineAddList As IORItemLineAddList
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property PayeeEntityRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property Address As IAddress
        ReadOnly Property IsToBePrinted As IQBBoolType
    End Interface
    Public Interface ICheckRet
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
    End Interface
    ''' <summary>
    ''' Card details stored on a customer record. ICreditCardTxnInputInfo repeats these fields and
    ''' adds a transaction mode, a transaction type and a commercial card code for a charge.
    ''' </summary>
    Public Interface ICreditCardInfo
        Inherits IQBBase
        ReadOnly Property CreditCardNumber As IQBStringType
        ReadOnly Property ExpirationMonth As IQBIntType
        ReadOnly Property ExpirationYear As IQBIntType
        ReadOnly Property NameOnCard As IQBStringType
        ReadOnly Property CreditCardAddress As IQBStringType
        ReadOnly Property CreditCardPostalCode As IQBStringType
    End Interface
    ''' <summary>
    ''' Pairs what was sent for a card charge with what came back. Input and result are separate
    ''' objects, read independently.
    ''' </summary>
    Public Interface ICreditCardTxnInfo
        Inherits IQBBase
        ReadOnly Property CreditCardTxnInputInfo As ICreditCardTxnInputInfo
        ReadOnly Property CreditCardTxnResultInfo As ICreditCardTxnResultInfo
    End Interface
    Public Interface ICreditCardTxnInputInfo
        Inherits IQBBase
        ReadOnly Property CreditCardNumber As IQBStringType
        ReadOnly Property ExpirationMonth As IQBIntType
        ReadOnly Property ExpirationYear As IQBIntType
        ReadOnly Property NameOnCard As IQBStringType
        ReadOnly Property CreditCardAddress As IQBStringType
        ReadOnly Property CreditCardPostalCode As IQBStringType
        ReadOnly Property CommercialCardCode As IQBStringType
        ReadOnly Property TransactionMode As IQBENTransactionModeType
        ReadOnly Property CreditCardTxnType As IQBENCreditCardTxnTypeType
    End Interface
    ''' <summary>
    ''' The outcome of a card charge. ResultCode and ResultMessage state success or failure, the AVS
    ''' and security-code fields report the address and code checks, and the IDs, batch and stamps
    ''' tie the charge to the processor's records.
    ''' </summary>
    Public Interface ICreditCardTxnResultInfo
        Inherits IQBBase
        ReadOnly Property ResultCode As IQBIntType
        ReadOnly Property ResultMessage As IQBStringType
        ReadOnly Property CreditCardTransID As IQBStringType
        ReadOnly Property MerchantAccountNumber As IQBStringType
        ReadOnly Property AuthorizationCode As IQBStringType
        ReadOnly Property AVSStreet As IQBENAVSStreetType
        ReadOnly Property AVSZip As IQBENAVSZipType
        ReadOnly Property CardSecurityCodeMatch As IQBENCardSecurityCodeMatchType
        ReadOnly Property ReconBatchID As IQBStringType
        ReadOnly Property PaymentGroupingCode As IQBStringType
        ReadOnly Property PaymentStatus As IQBENPaymentStatusType
        ReadOnly Property TxnAuthorizationTime As IQBDateTimeType
        ReadOnly Property TxnAuthorizationStamp As IQBStringType
        ReadOnly Property ClientTransID As IQBStringType
    End Interface
    ''' <summary>
    ''' Creates a customer. Name is the list entry, while CompanyName and the three person-name
    ''' fields are separate. BillAddress and ShipAddress are separate objects with different line
    ''' counts, so filling one copies nothing to the other.
    ''' </summary>
    Public Interface ICustomerAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property CompanyName As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property BillAddress As IBillAddress
        ReadOnly Property ShipAddress As IShipAddress
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property AltPhone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Contact As IQBStringType
        ReadOnly Property AltContact As IQBStringType
        ReadOnly Property CreditCardInfo As ICreditCardInfo
        ReadOnly Property JobStatus As IQBENJobStatusType
        ReadOnly Property JobStartDate As IQBDateType
        ReadOnly Property Notes As IQBStringType
    End Interface
    ''' <summary>
    ''' Narrows a customer query. The filled parts act together, so with an active status and a
    ''' modified-date window both set, a customer must be active and also edited within the window.
    ''' </summary>
    Public Interface ICustomerListFilter
        Inherits IQBBase
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ToModifiedDate As IQBDateTimeType
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ActiveStatus As IQBENActiveStatusType
        ReadOnly Property ORNameFilter As IORNameFilter
    End Interface
    ''' <summary>
    ''' Edits a customer. EditSequence must carry the value from the latest ICustomerRet for that
    ''' customer. QuickBooks compares it with its own value and refuses the change if the record was
    ''' edited since, so a stale value makes the edit fail.
    ''' </summary>
    Public Interface ICustomerMod
        Inherits IQBBase
        ReadOnly Property EditSequence As IQBStringType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property CompanyName As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property BillAddress As IBillAddress
        ReadOnly Property ShipAddress As IShipAddress
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property AltPhone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Contact As IQBStringType
        ReadOnly Property AltContact As IQBStringType
        ReadOnly Property CreditCardInfo As ICreditCardInfo
        ReadOnly Property JobStatus As IQBENJobStatusType
        ReadOnly Property JobStartDate As IQBDateType
        ReadOnly Property Notes As IQBStringType
    End Interface
    ''' <summary>
    ''' A returned customer. ListID is the stable key. EditSequence changes with each edit, so it
    ''' has to be read fresh before an edit request.
    ''' </summary>
    Public Interface ICustomerRet
        Inherits IQBBase
        ReadOnly Property FullName As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property BillAddress As IBillAddress
        ReadOnly Property Email As IQBStringType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property EditSequence As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' Creates a deposit. DepositToAccountRef is the account that receives the money, each entry in
    ''' DepositLineAddList is one line, and CashBackInfoAdd optionally takes part of the total back
    ''' out.
    ''' </summary>
    Public Interface IDepositAdd
        Inherits IQBBase
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property DepositToAccountRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property CashBackInfoAdd As ICashBackInfoAdd
        ReadOnly Property DepositLineAddList As IDepositLineAddList
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    ''' <summary>
    ''' A deposit line for money not tied to a payment record. Amount comes from AccountRef, with an
    ''' optional payer, memo, check number, payment method and class.
    ''' </summary>
    Public Interface IDepositInfo
        Inherits IQBBase
        ReadOnly Property EntityRef As IQBBaseRef
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property CheckNumber As IQBStringType
        ReadOnly Property PaymentMethodRef As IQBBaseRef
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property Amount As IQBAmountType
    End Interface
    ''' <summary>
    ''' Creates an employee. EmployeePayrollInfo holds pay period, earnings and time-off settings,
    ''' apart from the personal and address fields.
    ''' </summary>
    Public Interface IEmployeeAdd
        Inherits IQBBase
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property EmployeeAddress As IEmployeeAddress
        ReadOnly Property PrintAs As IQBStringType
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property EmployeeType As IQBENEmployeeTypeType
        ReadOnly Property Gender As IQBENGenderType
        ReadOnly Property HiredDate As IQBDateType
        ReadOnly Property BirthDate As IQBDateType
        ReadOnly Property AccountNumber As IQBStringType
        ReadOnly Property Notes As IQBStringType
        ReadOnly Property EmployeePayrollInfo As IEmployeePayrollInfo
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    ''' <summary>
    ''' Has only two address lines, against five in IAddress.
    ''' </summary>
    Public Interface IEmployeeAddress
        Inherits IQBBase
        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property State As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
    End Interface
    Public Interface IEmployeePayrollInfo
        Inherits IQBBase
        ReadOnly Property PayPeriod As IQBENPayPeriodType
        ''' <summary>
        ''' This earnings wrapper exposes only ClearEarnings, a flag. SickHours and VacationHours
        ''' are separate objects.
        ''' </summary>
        ReadOnly Property OREarnings As IOREarnings
        ReadOnly Property UseTimeDataToCreatePaychecks As IQBENUseTimeDataToCreatePaychecksType
        ReadOnly Property SickHours As ISickHours
        ReadOnly Property VacationHours As IVacationHours
    End Interface
    ''' <summary>
    ''' Declares no members of its own, so no filter can be set through it and the request is sent
    ''' as appended.
    ''' </summary>
    Public Interface IEmployeeQuery
        Inherits IQBBase
    End Interface
    ''' <summary>
    ''' A returned employee. The person's name is split over FirstName, MiddleName and LastName,
    ''' separate from the list Name.
    ''' </summary>
    Public Interface IEmployeeRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property BirthDate As IQBDateType
        ReadOnly Property Gender As IQBENGenderType
        ReadOnly Property Notes As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property Email As IQBStringType
    End Interface
    ''' <summary>
    ''' Posts Amount to AccountRef. CustomerRef together with BillableStatus marks the cost as one
    ''' that can be charged on to that customer.
    ''' </summary>
    Public Interface IExpenseLineAdd
        Inherits IQBBase
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property BillableStatus As IQBENBillableStatusType
    End Interface
    ''' <summary>
    ''' Declares no members of its own. Appending it asks for details of the QuickBooks host, with
    ''' nothing to set.
    ''' </summary>
    Public Interface IHostQuery
        Inherits IQBBase
    End Interface
    ''' <summary>
    ''' Creates an invoice. CustomerRef names the customer billed and ORInvoiceLineAddList holds the
    ''' lines. CustomerMsgRef picks a stored message, and TermsRef and DueDate bear on when payment
    ''' falls due.
    ''' </summary>
    Public Interface IInvoiceAdd
        Inherits IQBBase
        ReadOnly Property BillAddress As IBillAddress
        ReadOnly Property PONumber As IQBStringType
        ReadOnly Property TermsRef As IQBBaseRef
        ReadOnly Property DueDate As IQBDateType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property CustomerMsgRef As IQBBaseRef
        ReadOnly Property ORInvoiceLineAddList As IORInvoiceLineAddList
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property RefNumber As IQBStringType
    End Interface
    ''' <summary>
    ''' An invoice line. Quantity times the rate from ORRatePriceLevel gives Amount, so 3 at 20.00
    ''' gives 60.00. OverrideItemAccountRef posts the line to an account other than the item's own.
    ''' </summary>
    Public Interface IInvoiceLineAdd
        Inherits IQBBase
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property OverrideItemAccountRef As IQBBaseRef
        ReadOnly Property ORRatePriceLevel As IORRatePriceLevel
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property Amount As IQBAmountType
    End Interface
    Public Interface IInvoiceLineMod
        Inherits IQBBase
        ''' <summary>
        ''' Names which existing invoice line to change, using the line ID from the invoice's
        ''' returned lines.
        ''' </summary>
        ReadOnly Property TxnLineID As IQBIDType
        ReadOnly Property ORRatePriceLevel As IORRatePriceLevel
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property OverrideItemAccountRef As IQBBaseRef
        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property Quantity As IQBQuanType
    End Interface
    Public Interface IInvoiceLineRet
        Inherits IQBBase
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property Desc As IQBStringType
        ''' <summary>
        ''' ORRate holds the rate the line was priced at, so Amount matches Quantity times that rate
        ''' for a plainly priced line.
        ''' </summary>
        ReadOnly Property ORRate As IORRate
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property Amount As IQBAmountType
    End Interface
    ''' <summary>
    ''' Edits an invoice. TxnID and EditSequence must both come from the latest IInvoiceRet for that
    ''' invoice, and ORInvoiceLineModList lists the lines to change.
    ''' </summary>
    Public Interface IInvoiceMod
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property EditSequence As IQBStringType
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property ORInvoiceLineModList As IORInvoiceLineModList
    End Interface
    ''' <summary>
    ''' A returned invoice. TxnID is the internal key, RefNumber is the number users see, and
    ''' TxnNumber is a separate sequence number. EditSequence is what a later edit must echo.
    ''' </summary>
    Public Interface IInvoiceRet
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
        ReadOnly Property ORInvoiceLineRetList As IORInvoiceLineRetList
        ReadOnly Property EditSequence As IQBStringType
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property TxnNumber As IQBIntType
        ReadOnly Property TimeCreated As IQBDateTimeType
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property BillAddress As IBillAddress
    End Interface
    Public Interface IInvoiceRetList
        Inherits IQBBase
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IInvoiceRet
    End Interface
    ''' <summary>
    ''' Creates a discount item. AccountRef is where the discount posts.
    ''' </summary>
    Public Interface IItemDiscountAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ParentRef As IQBBaseRef
        ReadOnly Property ItemDesc As IQBStringType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ''' <summary>
        ''' The OR wrapper takes either a fixed amount in DiscountRate or a percent in
        ''' DiscountRatePercent, not both.
        ''' </summary>
        ReadOnly Property ORDiscountRate As IORDiscountRate
        ReadOnly Property IncludeRetElementList As IBSTRList
        ReadOnly Property AccountRef As IQBBaseRef
    End Interface
    Public Interface IItemDiscountQuery
        Inherits IQBBase
        ''' <summary>
        ''' Item queries of each kind share this shape: ORListQuery chooses how items are selected,
        ''' and IncludeRetElementList trims the returned fields.
        ''' </summary>
        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IItemDiscountRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property ItemDesc As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' Returned records of several item kinds are read here only by Name and ListID. ListID is the
    ''' key to keep when an item is referenced later.
    ''' </summary>
    Public Interface IItemFixedAssetRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' Adds a whole item group as one line with a Quantity. UnitOfMeasure is a plain string.
    ''' </summary>
    Public Interface IItemGroupLineAdd
        Inherits IQBBase
        ReadOnly Property ItemGroupRef As IQBBaseRef
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
    End Interface
    Public Interface IItemGroupRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' An inventory item needs three accounts: AssetAccountRef holds stock value, COGSAccountRef
    ''' takes the cost when stock is sold, and IncomeAccountRef takes the sale. ReorderPoint is the
    ''' stock level that signals a reorder.
    ''' </summary>
    Public Interface IItemInventoryAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property AssetAccountRef As IQBBaseRef
        ReadOnly Property COGSAccountRef As IQBBaseRef
        ReadOnly Property IncomeAccountRef As IQBBaseRef
        ReadOnly Property SalesDesc As IQBStringType
        ReadOnly Property ReorderPoint As IQBQuanType
        ReadOnly Property SalesPrice As IQBPriceType
        ReadOnly Property PurchaseCost As IQBPriceType
        ReadOnly Property PurchaseDesc As IQBStringType
        ReadOnly Property IncludeRetElementList As IBSTRList
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
    End Interface
    Public Interface IItemInventoryAssemblyRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IItemInventoryQuery
        Inherits IQBBase
        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IItemInventoryRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' An item line on a bill or check. Cost is the unit cost, so Quantity 4 at Cost 12.50 gives
    ''' Amount 50.00.
    ''' </summary>
    Public Interface IItemLineAdd
        Inherits IQBBase
        ReadOnly Property ItemRef As IQBBaseRef
        ReadOnly Property Desc As IQBStringType
        ReadOnly Property Quantity As IQBQuanType
        ReadOnly Property UnitOfMeasure As IQBStringType
        ReadOnly Property Cost As IQBPriceType
        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property ClassRef As IQBBaseRef
        ReadOnly Property BillableStatus As IQBENBillableStatusType
        ReadOnly Property OverrideItemAccountRef As IQBBaseRef
    End Interface
    Public Interface IItemNonInventoryQuery
        Inherits IQBBase
        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IItemNonInventoryRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IItemOtherChargeRet
        Inherits IQBBase
        ReadOnly Property FullName As IQBStringType
        ''' <summary>
        ''' The OR wrapper holds either one-sided pricing or separate sales and purchase sides, the
        ''' shape ISalesAndPurchase declares.
        ''' </summary>
        ReadOnly Property ORSalesPurchase As IORSalesPurchase
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
    End Interface
    Public Interface IItemPaymentRet
        Inherits IQBBase
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IItemQuery
        Inherits IQBBase
        ''' <summary>
        ''' Queries items of every kind at once. Each answer comes back as an IORItemRet whose
        ''' ortype names the kind.
        ''' </summary>
        ReadOnly Property ORListQuery As IORListQuery
    End Interface
    ''' <summary>
    ''' Creates a sales tax item. TaxRate is a percent, and TaxVendorRef is the vendor the collected
    ''' tax is owed to.
    ''' </summary>
    Public Interface IItemSalesTaxAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ItemDesc As IQBStringType
        ReadOnly Property TaxRate As IQBPercentType
        ReadOnly Property TaxVendorRef As IQBBaseRef
    End Interface
    Public Interface IItemSalesTaxGroupRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IItemSalesTaxQuery
        Inherits IQBBase
        ReadOnly Property ORListQuery As IORListQuery
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IItemSalesTaxRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property TaxRate As IQBPercentType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property TaxVendorRef As IQBBaseRef
        ReadOnly Property ItemDesc As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IItemServiceAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property SalesTaxCodeRef As IQBBaseRef
        ReadOnly Property ORSalesPurchase As IORSalesPurchase
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IItemServiceRet
        Inherits IQBBase
        ReadOnly Property FullName As IQBStringType
        ReadOnly Property ORSalesPurchase As IORSalesPurchase
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property ListID As IQBIDType
        ReadOnly Property Name As IQBStringType
    End Interface
    Public Interface IItemSubtotalRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property ListID As IQBIDType
    End Interface
    ''' <summary>
    ''' A journal credit line. Together with IJournalDebitLine it fills ORJournalLineList, and the
    ''' entry balances only when the debits equal the credits: a 100 debit to an expense account
    ''' against a 100 credit to a bank account.
    ''' </summary>
    Public Interface IJournalCreditLine
        Inherits IQBBase
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property Memo As IQBStringType
    End Interface
    Public Interface IJournalDebitLine
        Inherits IQBBase
        ReadOnly Property AccountRef As IQBBaseRef
        ReadOnly Property Amount As IQBAmountType
        ReadOnly Property Memo As IQBStringType
    End Interface
    Public Interface IJournalEntryAdd
        Inherits IQBBase
        ReadOnly Property ORJournalLineList As IORJournalLineList
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property RefNumber As IQBStringType
        ''' <summary>
        ''' Marks the entry as an adjusting entry instead of a regular one.
        ''' </summary>
        ReadOnly Property IsAdjustment As IQBBoolType
    End Interface
    Public Interface IJournalEntryQuery
        Inherits IQBBase
        ReadOnly Property ORTxnQuery As IORTxnQuery
        ''' <summary>
        ''' Decides whether returned entries carry their debit and credit lines.
        ''' </summary>
        ReadOnly Property IncludeLineItems As IQBBoolType
    End Interface
    ''' <summary>
    ''' Declares no members of its own, so nothing is read from it beyond IQBBase.
    ''' </summary>
    Public Interface IJournalEntryRetList
        Inherits IQBBase
    End Interface
    Public Interface IListFilter
        Inherits IQBBase
        ''' <summary>
        ''' Caps how many records come back, whatever else matches.
        ''' </summary>
        ReadOnly Property MaxReturned As IQBIntType
    End Interface
    ''' <summary>
    ''' A modified-date window: FromModifiedDate is the lower end and ToModifiedDate the upper.
    ''' IModifiedDateRangeFilter below has the same shape.
    ''' </summary>
    Public Interface IModifiedDateRange
        Inherits IQBBase
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface
    Public Interface IModifiedDateRangeFilter
        Inherits IQBBase
        ReadOnly Property FromModifiedDate As IQBDateTimeType
        ReadOnly Property ToModifiedDate As IQBDateTimeType
    End Interface
    ''' <summary>
    ''' Builds one message set. Each Append...Rq call adds a new, empty request after those already
    ''' present and returns it for filling. Order matters, since the responses follow request order
    ''' and OnError acts on the requests after a failure.
    ''' </summary>
    Public Interface IMsgSetRequest
        Inherits IQBBase
        ''' <summary>
        ''' Renders the requests appended so far as qbXML text.
        ''' </summary>
        Function ToXMLString() As String
        ''' <summary>
        ''' Empties the set. Without this, a reused set sends its earlier requests again along with
        ''' the new ones.
        ''' </summary>
        Sub ClearRequests()
        Function AppendInvoiceQueryRq() As IInvoiceQuery
        ReadOnly Property Attributes As IAttributes
        Function AppendInvoiceModRq() As IInvoiceMod
        Function AppendTxnDelRq() As ITxnDel
        Function AppendInvoiceAddRq() As IInvoiceAdd
        Function AppendCustomerMsgQueryRq() As ICustomerMsgQuery
        Function AppendTermsQueryRq() As ITermsQuery
        Function AppendItemQueryRq() As IItemQuery
        Function AppendCustomerQueryRq() As ICustomerQuery
        Function AppendHostQueryRq() As IHostQuery
        Function AppendAccountAddRq() As IAccountAdd
        Function AppendAccountQueryRq() As IAccountQuery
        Function AppendCheckAddRq() As ICheckAdd
        Function AppendBillPaymentCheckQueryRq() As IBillPaymentCheckQuery
        Function AppendBillPaymentCheckAddRq() As IBillPaymentCheckAdd
        Function AppendDepositAddRq() As IDepositAdd
        Function AppendCustomerAddRq() As ICustomerAdd
        Function AppendCustomerModRq() As ICustomerMod
        Function AppendEmployeeAddRq() As IEmployeeAdd
        Function AppendEmployeeQueryRq() As IEmployeeQuery
        Function AppendItemServiceAddRq() As IItemServiceAdd
        Function AppendItemDiscountAddRq() As IItemDiscountAdd
        Function AppendItemInventoryAddRq() As IItemInventoryAdd
        Function AppendItemSalesTaxAddRq() As IItemSalesTaxAdd
        Function AppendJournalEntryQueryRq() As IJournalEntryQuery
        Function AppendJournalEntryAddRq() As IJournalEntryAdd
        Function AppendPaymentMethodAddRq() As IPaymentMethodAdd
        Function AppendPaymentMethodQueryRq() As IPaymentMethodQuery
        Function AppendTransactionQueryRq() As ITransactionQuery
        Function AppendBillAddRq() As IBillAdd
        Function AppendBillQueryRq() As IBillQuery
        Function AppendVendorAddRq() As IVendorAdd
        Function AppendVendorQueryRq() As IVendorQuery
        Function AppendReceivePaymentAddRq() As IReceivePaymentAdd
        Function AppendItemInventoryQueryRq() As IItemInventoryQuery
        Function AppendItemNonInventoryQueryRq() As IItemNonInventoryQuery
        Function AppendItemSalesTaxQueryRq() As IItemSalesTaxQuery
        Function AppendItemDiscountQueryRq() As IItemDiscountQuery
    End Interface
    ''' <summary>
    ''' The responses to one sent message set. ResponseList holds one response per appended request,
    ''' in the order the requests were appended.
    ''' </summary>
    Public Interface IMsgSetResponse
        Inherits IQBBase
        ReadOnly Property ResponseList As IResponseList
        ReadOnly Property Attributes As IAttributes
    End Interface
    ''' <summary>
    ''' MatchCriterion sets how Name is compared, so a starts-with match on "Sm" takes "Smith" but
    ''' not "Asmus".
    ''' </summary>
    Public Interface INameFilter
        Inherits IQBBase
        ReadOnly Property MatchCriterion As IQBENMatchCriterionType
        ReadOnly Property Name As IQBStringType
    End Interface
    ''' <summary>
    ''' Selects names alphabetically between FromName and ToName.
    ''' </summary>
    Public Interface INameRangeFilter
        Inherits IQBBase
        ReadOnly Property FromName As IQBStringType
        ReadOnly Property ToName As IQBStringType
    End Interface
    Public Interface IORAccountFilter
        Inherits IQBBase
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property FullNameList As IBSTRList
    End Interface
    Public Interface IORAccountListQuery
        Inherits IQBBase
        ReadOnly Property AccountListFilter As IAccountListFilter
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property FullNameList As IBSTRList
    End Interface
    Public Interface IORApplyPayment
        Inherits IQBBase
        ''' <summary>
        ''' When set, QuickBooks applies the payment to the customer's open invoices itself.
        ''' </summary>
        ReadOnly Property IsAutoApply As IQBBoolType
    End Interface
    Public Interface IORBillQuery
        Inherits IQBBase
        ReadOnly Property RefNumberList As IBSTRList
    End Interface
    ''' <summary>
    ''' Either a check number in RefNumber or the IsToBePrinted flag, one of the two.
    ''' </summary>
    Public Interface IORCheckPrint
        Inherits IQBBase
        ReadOnly Property RefNumber As IQBStringType
        ReadOnly Property IsToBePrinted As IQBBoolType
    End Interface
    ''' <summary>
    ''' The same three-way choice as for accounts: a filter, ListIDs or FullNames.
    ''' </summary>
    Public Interface IORCustomerListQuery
        Inherits IQBBase
        ReadOnly Property CustomerListFilter As ICustomerListFilter
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property FullNameList As IBSTRList
    End Interface
    ''' <summary>
    ''' The OR wrapper picks either a transaction-date range or a modified-date range.
    ''' </summary>
    Public Interface IORDateRangeFilter
        Inherits IQBBase
        ReadOnly Property TxnDateRangeFilter As ITxnDateRangeFilter
        ReadOnly Property ModifiedDateRangeFilter As IModifiedDateRangeFilter
    End Interface
    ''' <summary>
    ''' A deposit line is either a PaymentLine, which points at a received payment by its
    ''' transaction and line IDs, or a DepositInfo, which describes new money directly.
    ''' </summary>
    Public Interface IORDepositLineAdd
        Inherits IQBBase
        ReadOnly Property PaymentLine As IPaymentLine
        ReadOnly Property DepositInfo As IDepositInfo
    End Interface
    Public Interface IORDiscountRate
        Inherits IQBBase
        ReadOnly Property DiscountRate As IQBPriceType
        ReadOnly Property DiscountRatePercent As IQBPercentType
    End Interface
    Public Interface IOREarnings
        Inherits IQBBase
        ReadOnly Property ClearEarnings As IQBBoolType
    End Interface
    ''' <summary>
    ''' Read ortype first. Only the matching property holds data: InvoiceLineRet for a single line,
    ''' or InvoiceLineGroupRet for a group.
    ''' </summary>
    Public Interface IORInvoiceLineRet
        Inherits IQBBase
        ReadOnly Property InvoiceLineRet As IInvoiceLineRet
        ReadOnly Property ortype As ENORInvoiceLineRet
        ReadOnly Property InvoiceLineGroupRet As IInvoiceLineGroupRet
    End Interface
    ''' <summary>
    ''' A returned item of any kind. ortype says which of the twelve properties holds it, so code
    ''' branches on ortype before reading, for example ItemServiceRet for a service item.
    ''' </summary>
    Public Interface IORItemRet
        Inherits IQBBase
        ReadOnly Property ortype As ENORItemRet
        ReadOnly Property ItemFixedAssetRet As IItemFixedAssetRet
        ReadOnly Property ItemGroupRet As IItemGroupRet
        ReadOnly Property ItemInventoryAssemblyRet As IItemInventoryAssemblyRet
        ReadOnly Property ItemInventoryRet As IItemInventoryRet
        ReadOnly Property ItemSalesTaxGroupRet As IItemSalesTaxGroupRet
        ReadOnly Property ItemSubtotalRet As IItemSubtotalRet
        ReadOnly Property ItemServiceRet As IItemServiceRet
        ReadOnly Property ItemOtherChargeRet As IItemOtherChargeRet
        ReadOnly Property ItemSalesTaxRet As IItemSalesTaxRet
        ReadOnly Property ItemDiscountRet As IItemDiscountRet
        ReadOnly Property ItemNonInventoryRet As IItemNonInventoryRet
        ReadOnly Property ItemPaymentRet As IItemPaymentRet
    End Interface
    ''' <summary>
    ''' ortype says whether the terms are date-driven or standard, and only that property is read.
    ''' </summary>
    Public Interface IORTermsRet
        Inherits IQBBase
        ReadOnly Property ortype As ENORTermsRet
        ReadOnly Property DateDrivenTermsRet As IDateDrivenTermsRet
        ReadOnly Property StandardTermsRet As IStandardTermsRet
    End Interface
    ''' <summary>
    ''' The account alternatives: ListIDList or FullNameList pick exact accounts, the WithChildren
    ''' forms take one account plus its sub-accounts, and AccountTypeFilter picks by type. The
    ''' class, entity and item filters below follow the same pattern.
    ''' </summary>
    Public Interface IORTransactionAccountFilter
        Inherits IQBBase
        ReadOnly Property AccountTypeFilter As IQBENAccountTypeFilterType
        ReadOnly Property FullNameList As IBSTRList
        ReadOnly Property FullNameWithChildren As IQBStringType
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property ListIDWithChildren As IQBIDType
    End Interface
    Public Interface IORTransactionClassFilter
        Inherits IQBBase
        ReadOnly Property FullNameList As IBSTRList
        ReadOnly Property FullNameWithChildren As IQBStringType
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property ListIDWithChildren As IQBIDType
    End Interface
    Public Interface IORTransactionEntityFilter
        Inherits IQBBase
        ReadOnly Property EntityTypeFilter As IQBENEntityTypeFilterType
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property FullNameList As IBSTRList
        ReadOnly Property FullNameWithChildren As IQBStringType
        ReadOnly Property ListIDWithChildren As IQBIDType
    End Interface
    Public Interface IORTransactionItemFilter
        Inherits IQBBase
        ReadOnly Property ItemTypeFilter As IQBENItemTypeFilterType
        ReadOnly Property FullNameList As IBSTRList
        ReadOnly Property FullNameWithChildren As IQBStringType
        ReadOnly Property ListIDList As IBSTRList
        ReadOnly Property ListIDWithChildren As IQBIDType
    End Interface
    ''' <summary>
    ''' Selects transactions either by explicit TxnIDList or through a TransactionFilter.
    ''' </summary>
    Public Interface IORTransactionQuery
        Inherits IQBBase
        ReadOnly Property TxnIDList As IBSTRList
        ReadOnly Property TransactionFilter As ITransactionFilter
    End Interface
    ''' <summary>
    ''' Four ways to match reference numbers: exact, exact with case, by a match criterion, or by a
    ''' range.
    ''' </summary>
    Public Interface IORTransactionRefNumberFilter
        Inherits IQBBase
        ReadOnly Property RefNumberList As IBSTRList
        ReadOnly Property RefNumberCaseSensitiveList As IBSTRList
        ReadOnly Property RefNumberFilter As IRefNumberFilter
        ReadOnly Property RefNumberRangeFilter As IRefNumberRangeFilter
    End Interface
    ''' <summary>
    ''' Either an explicit date filter or a DateMacro, a named relative period.
    ''' </summary>
    Public Interface IORTxnDateRangeFilter
        Inherits IQBBase
        ReadOnly Property TxnDateFilter As ITxnDateFilter
        ReadOnly Property DateMacro As IQBENDateMacroType
    End Interface
    ''' <summary>
    ''' Selects transactions by filter, by TxnIDs, or by reference numbers matched with or without
    ''' case.
    ''' </summary>
    Public Interface IORTxnQuery
        Inherits IQBBase
        ReadOnly Property TxnFilter As ITxnFilter
        ReadOnly Property TxnIDList As IBSTRList
        ReadOnly Property RefNumberList As IBSTRList
        ReadOnly Property RefNumberCaseSensitiveList As IBSTRList
    End Interface
    Public Interface IPaymentLine
        Inherits IQBBase
        ReadOnly Property PaymentTxnID As IQBIDType
        ReadOnly Property PaymentTxnLineID As IQBIDType
    End Interface
    Public Interface IPaymentMethodAdd
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property PaymentMethodType As IQBENPaymentMethodTypeType
    End Interface
    Public Interface IPaymentMethodQuery
        Inherits IQBBase
    End Interface
    Public Interface IPaymentMethodRet
        Inherits IQBBase
        ReadOnly Property Name As IQBStringType
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property PaymentMethodType As IQBENPaymentMethodTypeType
        ReadOnly Property ListID As IQBIDType
    End Interface
    Public Interface IPaymentMethodRetList
        Inherits IQBBase
        ReadOnly Property Count As Integer
        Function GetAt(index As Integer) As IPaymentMethodRet
    End Interface
    ''' <summary>
    ''' Records money received from CustomerRef. TotalAmount is the sum received, ORApplyPayment
    ''' decides how it is spread over open invoices, and CreditCardTxnInfo holds a card charge when
    ''' there is one.
    ''' </summary>
    Public Interface IReceivePaymentAdd
        Inherits IQBBase
        ReadOnly Property CustomerRef As IQBBaseRef
        ReadOnly Property TxnDate As IQBDateType
        ReadOnly Property TotalAmount As IQBAmountType
        ReadOnly Property PaymentMethodRef As IQBBaseRef
        ReadOnly Property Memo As IQBStringType
        ReadOnly Property CreditCardTxnInfo As ICreditCardTxnInfo
        ReadOnly Property ORApplyPayment As IORApplyPayment
    End Interface
    Public Interface IReceivePaymentRet
        Inherits IQBBase
        ReadOnly Property TxnID As IQBIDType
    End Interface
    Public Interface IRefNumberFilter
        Inherits IQBBase
        ReadOnly Property MatchCriterion As IQBENMatchCriterionType
        ReadOnly Property RefNumber As IQBStringType
    End Interface
    ''' <summary>
    ''' An item priced on both sides: SalesPrice and IncomeAccountRef for selling, PurchaseCost and
    ''' PurchaseDesc for buying.
    ''' </summary>
    Public Interface ISalesAndPurchase
        Inherits IQBBase
        ReadOnly Property SalesDesc As IQBStringType
        ReadOnly Property SalesPrice As IQBPriceType
        ReadOnly Property IncomeAccountRef As IQBBaseRef
        ReadOnly Property PurchaseDesc As IQBStringType
        ReadOnly Property PurchaseCost As IQBPriceType
    End Interface
    Public Interface IShipAddress
        Inherits IQBBase
        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property Addr3 As IQBStringType
        ReadOnly Property Addr4 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property State As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
        ReadOnly Property Country As IQBStringType
    End Interface
    Public Interface ITermsQuery
        Inherits IQBBase
    End Interface
    ''' <summary>
    ''' A transaction filter whose filled parts act together. The enum filters narrow by detail
    ''' level, posting status and paid status, and MaxReturned caps the count.
    ''' </summary>
    Public Interface ITransactionFilter
        Inherits IQBBase
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORTransactionRefNumberFilter As IORTransactionRefNumberFilter
        ReadOnly Property TransactionModifiedDateRangeFilter As ITransactionModifiedDateRangeFilter
        ReadOnly Property TransactionDateRangeFilter As ITransactionDateRangeFilter
        ReadOnly Property TransactionEntityFilter As ITransactionEntityFilter
        ReadOnly Property TransactionAccountFilter As ITransactionAccountFilter
        ReadOnly Property TransactionItemFilter As ITransactionItemFilter
        ReadOnly Property TransactionClassFilter As ITransactionClassFilter
        ReadOnly Property TransactionTypeFilter As ITransactionTypeFilter
        ReadOnly Property TransactionDetailLevelFilter As IQBENTransactionDetailLevelFilterType
        ReadOnly Property TransactionPostingStatusFilter As IQBENTransactionPostingStatusFilterType
        ReadOnly Property TransactionPaidStatusFilter As IQBENTransactionPaidStatusFilterType
    End Interface
    Public Interface ITransactionRetList
        Inherits IQBBase
    End Interface
    Public Interface ITxnFilter
        Inherits IQBBase
        ''' <summary>
        ''' A transaction filter combining reference number, date range, account and entity, capped
        ''' by MaxReturned.
        ''' </summary>
        ReadOnly Property ORRefNumberFilter As IORRefNumberFilter
        ReadOnly Property MaxReturned As IQBIntType
        ReadOnly Property ORDateRangeFilter As IORDateRangeFilter
        ReadOnly Property AccountFilter As IAccountFilter
        ReadOnly Property EntityFilter As IEntityFilter
    End Interface
    ''' <summary>
    ''' Creates a vendor. CreditLimit caps what may be owed, and OpenBalance is the amount owed at
    ''' creation.
    ''' </summary>
    Public Interface IVendorAdd
        Inherits IQBBase
        ReadOnly Property IsActive As IQBBoolType
        ReadOnly Property Name As IQBStringType
        ReadOnly Property FirstName As IQBStringType
        ReadOnly Property MiddleName As IQBStringType
        ReadOnly Property LastName As IQBStringType
        ReadOnly Property VendorAddress As IVendorAddress
        ReadOnly Property Phone As IQBStringType
        ReadOnly Property Fax As IQBStringType
        ReadOnly Property Email As IQBStringType
        ReadOnly Property AccountNumber As IQBStringType
        ReadOnly Property Notes As IQBStringType
        ReadOnly Property CreditLimit As IQBAmountType
        ReadOnly Property OpenBalance As IQBAmountType
        ReadOnly Property IncludeRetElementList As IBSTRList
    End Interface
    Public Interface IVendorAddress
        Inherits IQBBase
        ReadOnly Property Addr1 As IQBStringType
        ReadOnly Property Addr2 As IQBStringType
        ReadOnly Property City As IQBStringType
        ReadOnly Property State As IQBStringType
        ReadOnly Property PostalCode As IQBStringType
    End Interface
    ''' <summary>
    ''' Declares no members of its own, so no filter can be set through it.
    ''' </summary>
    Public Interface IVendorQuery
        Inherits IQBBase
    End Interface
End Namespace
