' Stand-in for QuickBooks' QBFC 7.0 COM library (QBFC7Lib), which can't be had here: the base, value and
' enumeration types that 012's QuickBooks sync calls, with only the members it calls. The request, response
' and record interfaces are declared beside 012's own QBFC7Lib declarations (they build on those); the
' objects behind all of them come from the host in QBSessionManager.vb.
Namespace QBFC7Lib
    Public Interface IQBBase : End Interface
    Public Interface IObjectType : End Interface
    Public Interface IQBStringType : Inherits IQBBase : Sub SetValue(val As String) : Function GetValue() As String : End Interface
    Public Interface IQBIDType : Inherits IQBBase : Sub SetValue(val As String) : Function GetValue() As String : End Interface
    Public Interface IQBGUIDType : Inherits IQBBase : Sub SetValue(val As String) : Function GetValue() As String : End Interface
    Public Interface IQBBoolType : Inherits IQBBase : Sub SetValue(val As Boolean) : Function GetValue() As Boolean : End Interface
    Public Interface IQBDateType : Inherits IQBBase : Sub SetValue(val As Date) : Function GetValue() As Date : End Interface
    Public Interface IQBDateTimeType : Inherits IQBBase : Sub SetValue(val As Date, asDateOnly As Boolean) : Function GetValue() As Date : End Interface
    Public Interface IQBAmountType : Inherits IQBBase : Sub SetValue(val As Double) : Function GetValue() As Double : End Interface
    Public Interface IQBPriceType : Inherits IQBBase : Sub SetValue(val As Double) : Sub SetAsString(val As String) : Function GetValue() As Double : End Interface
    Public Interface IQBQuanType : Inherits IQBBase : Sub SetValue(val As Double) : Function GetValue() As Double : End Interface
    Public Interface IQBPercentType : Inherits IQBBase : Sub SetValue(val As Double) : Function GetValue() As Double : End Interface
    Public Interface IQBIntType : Inherits IQBBase : Sub SetValue(val As Integer) : Function GetValue() As Integer : End Interface
    Public Interface IQBBaseRef : Inherits IQBBase : ReadOnly Property ListID As IQBIDType : ReadOnly Property FullName As IQBStringType : End Interface
    Public Interface IBSTRList : Inherits IQBBase : Sub Add(val As String) : Function GetAt(index As Integer) As String : ReadOnly Property Count As Integer : End Interface
    Public Interface IQBENAVSStreetType : Inherits IQBBase : Sub SetValue(val As ENAVSStreet) : Function GetValue() As ENAVSStreet : End Interface
    Public Interface IQBENAVSZipType : Inherits IQBBase : Sub SetValue(val As ENAVSZip) : Function GetValue() As ENAVSZip : End Interface
    Public Interface IQBENAccountTypeFilterType : Inherits IQBBase : Sub SetValue(val As ENAccountTypeFilter) : Function GetValue() As ENAccountTypeFilter : End Interface
    Public Interface IQBENAccountTypeType : Inherits IQBBase : Sub SetValue(val As ENAccountType) : Function GetValue() As ENAccountType : End Interface
    Public Interface IQBENActiveStatusType : Inherits IQBBase : Sub SetValue(val As ENActiveStatus) : Function GetValue() As ENActiveStatus : End Interface
    Public Interface IQBENBillableStatusType : Inherits IQBBase : Sub SetValue(val As ENBillableStatus) : Function GetValue() As ENBillableStatus : End Interface
    Public Interface IQBENCardSecurityCodeMatchType : Inherits IQBBase : Sub SetValue(val As ENCardSecurityCodeMatch) : Function GetValue() As ENCardSecurityCodeMatch : End Interface
    Public Interface IQBENCreditCardTxnTypeType : Inherits IQBBase : Sub SetValue(val As ENCreditCardTxnType) : Function GetValue() As ENCreditCardTxnType : End Interface
    Public Interface IQBENDateMacroType : Inherits IQBBase : Sub SetValue(val As ENDateMacro) : Function GetValue() As ENDateMacro : End Interface
    Public Interface IQBENEmployeeTypeType : Inherits IQBBase : Sub SetValue(val As ENEmployeeType) : Function GetValue() As ENEmployeeType : End Interface
    Public Interface IQBENEntityTypeFilterType : Inherits IQBBase : Sub SetValue(val As ENEntityTypeFilter) : Function GetValue() As ENEntityTypeFilter : End Interface
    Public Interface IQBENGenderType : Inherits IQBBase : Sub SetValue(val As ENGender) : Function GetValue() As ENGender : End Interface
    Public Interface IQBENItemTypeFilterType : Inherits IQBBase : Sub SetValue(val As ENItemTypeFilter) : Function GetValue() As ENItemTypeFilter : End Interface
    Public Interface IQBENJobStatusType : Inherits IQBBase : Sub SetValue(val As ENJobStatus) : Function GetValue() As ENJobStatus : End Interface
    Public Interface IQBENMatchCriterionType : Inherits IQBBase : Sub SetValue(val As ENMatchCriterion) : Function GetValue() As ENMatchCriterion : End Interface
    Public Interface IQBENPayPeriodType : Inherits IQBBase : Sub SetValue(val As ENPayPeriod) : Function GetValue() As ENPayPeriod : End Interface
    Public Interface IQBENPaymentMethodTypeType : Inherits IQBBase : Sub SetValue(val As ENPaymentMethodType) : Function GetValue() As ENPaymentMethodType : End Interface
    Public Interface IQBENPaymentStatusType : Inherits IQBBase : Sub SetValue(val As ENPaymentStatus) : Function GetValue() As ENPaymentStatus : End Interface
    Public Interface IQBENTransactionDetailLevelFilterType : Inherits IQBBase : Sub SetValue(val As ENTransactionDetailLevelFilter) : Function GetValue() As ENTransactionDetailLevelFilter : End Interface
    Public Interface IQBENTransactionModeType : Inherits IQBBase : Sub SetValue(val As ENTransactionMode) : Function GetValue() As ENTransactionMode : End Interface
    Public Interface IQBENTransactionPaidStatusFilterType : Inherits IQBBase : Sub SetValue(val As ENTransactionPaidStatusFilter) : Function GetValue() As ENTransactionPaidStatusFilter : End Interface
    Public Interface IQBENTransactionPostingStatusFilterType : Inherits IQBBase : Sub SetValue(val As ENTransactionPostingStatusFilter) : Function GetValue() As ENTransactionPostingStatusFilter : End Interface
    Public Interface IQBENTxnDelTypeType : Inherits IQBBase : Sub SetValue(val As ENTxnDelType) : Function GetValue() As ENTxnDelType : End Interface
    Public Interface IQBENUseTimeDataToCreatePaychecksType : Inherits IQBBase : Sub SetValue(val As ENUseTimeDataToCreatePaychecks) : Function GetValue() As ENUseTimeDataToCreatePaychecks : End Interface
    Public Interface IQBENmetaDataType : Inherits IQBBase : Sub SetValue(val As ENmetaData) : Function GetValue() As ENmetaData : End Interface
    Public Enum ENAVSStreet : avssPass : End Enum
    Public Enum ENAVSZip : avszPass : End Enum
    Public Enum ENAccountType : atIncome : atAccountsPayable : atFixedAsset : atBank : atOtherCurrentAsset : atCreditCard : atOtherCurrentLiability : atEquity : atExpense : atCostOfGoodsSold : atOtherIncome : atLongTermLiability : atOtherAsset : atOtherExpense : atAccountsReceivable : End Enum
    Public Enum ENAccountTypeFilter : atfOtherIncomeOrExpense : End Enum
    ''' <summary>
    ''' QBFC declares asInactiveOnly and asAll beside asActiveOnly. This stub has only asActiveOnly,
    ''' so a list query can ask here only for active entries.
    ''' </summary>
    Public Enum ENActiveStatus : asActiveOnly : End Enum
    Public Enum ENBillableStatus : bsBillable : End Enum
    Public Enum ENCardSecurityCodeMatch : cscmPass : End Enum
    Public Enum ENCreditCardTxnType : ccttAuthorization : End Enum
    Public Enum ENDateMacro : dmAll : End Enum
    Public Enum ENEmployeeType : etRegular : End Enum
    Public Enum ENEntityTypeFilter : etfCustomer : End Enum
    Public Enum ENGender : gFemale : gMale : End Enum
    Public Enum ENItemTypeFilter : itfAllExceptFixedAsset : End Enum
    Public Enum ENJobStatus : jsAwarded : End Enum
    Public Enum ENMatchCriterion : mcStartsWith : End Enum
    Public Enum ENORInvoiceLineRet : orilrInvoiceLineRet : End Enum
    Public Enum ENORItemRet : orirItemServiceRet : orirItemOtherChargeRet : orirItemSalesTaxRet : orirItemNonInventoryRet : orirItemDiscountRet : orirItemFixedAssetRet : orirItemGroupRet : orirItemInventoryAssemblyRet : orirItemInventoryRet : orirItemSalesTaxGroupRet : orirItemSubtotalRet : orirItemPaymentRet : End Enum
    Public Enum ENORTermsRet : ortrDateDrivenTermsRet : ortrStandardTermsRet : End Enum
    ''' <summary>
    ''' QBFC's ENOpenMode also has omSingleUser and omMultiUser. In this stub a session can only be
    ''' opened with omDontCare.
    ''' </summary>
    Public Enum ENOpenMode : omDontCare : End Enum
    Public Enum ENPayPeriod : ppBiweekly : End Enum
    Public Enum ENPaymentMethodType : pmtAmericanExpress : pmtDiscover : pmtMasterCard : pmtOtherCreditCard : pmtVisa : pmtECheck : pmtGiftCard : pmtCash : pmtCheck : pmtDebitCard : pmtOther : End Enum
    Public Enum ENPaymentStatus : pssUnknown : End Enum
    Public Enum ENResponseType : rtBillQueryRs : rtPaymentMethodQueryRs : End Enum
    ''' <summary>
    ''' QBFC declares roeRollback beside roeContinue and roeStop. This stub leaves it out, so a
    ''' request set here can only continue or stop when a request fails.
    ''' </summary>
    Public Enum ENRqOnError : roeContinue : roeStop : End Enum
    Public Enum ENTransactionDetailLevelFilter : tdlfAll : End Enum
    Public Enum ENTransactionMode : tmCardNotPresent : End Enum
    Public Enum ENTransactionPaidStatusFilter : tpsffEither : End Enum
    Public Enum ENTransactionPostingStatusFilter : tpsfEither : End Enum
    Public Enum ENTxnDelType : tdtInvoice : tdtJournalEntry : End Enum
    Public Enum ENTxnTypeFilter : ttfAll : End Enum
    Public Enum ENUseTimeDataToCreatePaychecks : utdtcpNotSet : End Enum
    Public Enum ENmetaData : mdNoMetaData : End Enum
End Namespace
