Public Enum SelectionType
    OneSelection
    MultiSelection
    JustButton
End Enum

Public Enum ControlMode
    Normal
    Adding
    Editing
End Enum 

''' <summary>
''' Values are implicit, counting from None = 0. Inserting a member renumbers every later one.
''' </summary>
Public Enum SelectionListType
     None
Employees
Vendors
Custom
EmpoyeeRoles
WareHouses
SafeBoxes
Drawers
Stations
CCMachines
BankAccount
Payroll
PayrollAgencies
ExpenseTypes
DepositAccountts
ReminderDate
UnitMeasres
LineItem
CasePaymentItem
GuestComment
SubItemPreSet
Tables
PriceLists
WeekDays
Categories
CategoriesSalesOnly
CategoriesInventoryOnly

End Enum
