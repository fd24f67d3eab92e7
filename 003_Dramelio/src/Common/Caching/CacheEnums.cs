/*
 * Keys that name cached data sets, plus the kinds of input control a form can show.
 */
namespace Dramelio.Common.Caching
{
    public enum CacheItemStatusType
    {
        Employees,
        Clients,
        TablesMaxCount,
        Last10Employees,
        /// <summary>
        /// Value 4 is skipped. Members after CaseExpenses count up implicitly from 5, ending with
        /// Tables at 24 and SystemAccounts at 28. Inserting a member above SystemAccounts shifts
        /// every later value, and the last one would then collide with Menu at 29.
        /// </summary>
        CaseExpenses = 5,
        TablesCaseExpenses,
        PaymentOptions,
        Categories,
        Preferences,
        MachineSetting,
        Stations,
        GuestComments,
        All,
        Reports,
        BillExpenses,
        TablesBillExpenses,
        PriceLists,
        TableDisplays,
        ReportViews,
        UOMTypes,
        LineItemsImages,
        CategoriesImages,
        Templates,
        Tables,
        EmployeeComission,
        GlobalEmployeeComission,
        Warehouse,
        SystemAccounts,
        /// <summary>
        /// Sits outside the counted range at -1; the aliases below reuse earlier keys, so Category
        /// and WhenStart are both 8.
        /// </summary>
        ApplicationSettings = -1,
        CategoriesCollection = Categories, Category = Categories, CategoryListAll = Categories,
        WhenStart = Categories, Table = Tables, GuestComment = GuestComments, Current_POS = GuestComments,
        MeasureUnitType = UOMTypes, DictionaryOfTableTypeString = TableDisplays, Menu = 29, EmployeeTimeCard = 30,
        CompanyInfo = 31
    }


    public enum GaControlType
    {
        TextBox =0,
        NumricTextBox =1,
        ComboBox =2,
        DateTimePicker =3,
        CheckBox =4,
        RadioBox = 5
    }
}
