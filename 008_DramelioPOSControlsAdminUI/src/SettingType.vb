''' <summary>
''' Enumerates setting kinds numbered from zero in declaration order, so inserting a member shifts
''' the values after it; each alias shares its original's value, so the two compare equal.
''' </summary>
Public Enum SettingType
	SalesTax
	ServiceCharge
	DiscountFrom
	PaymentOption
	AddPaymentOption
	DefaultCCmachine
	DefaultDrawer
	DefaultWarehouse
	DefaultSafe
	QbPath
	DeliveryCharge
	DefaultPrinter
	CloseTimeOut
	StartColor
	EndColor
	AutoClockIn
	FirstDayOfTheWeek
	WeekVacationDays
	AccountPreference
	InventoryNegativeExpenseType
	InventoryExpenseType
	NonTaxableInventoryExpenseType
	GratuityExpenseType
	' Other names the settings screens use for the members above.
	Discount = DiscountFrom
	PaymentOptions = PaymentOption
	TimeOut = CloseTimeOut
	CloseTableTimeOut = CloseTimeOut
	requireAutoEmployeeClockIn = AutoClockIn
End Enum
