using System;
using System.Data;
using System.Globalization;
using Dramelio.Data.Tools;

namespace Dramelio.Data.Common
{
    /// <summary>
    /// A named preference of one company, kept as text in one row of the PrefItems table
    /// (CompanyID, ItemName, ItemValue). Enums are kept as their number, other values in the
    /// invariant culture.
    /// </summary>
    public class PrefItem
    {
        /// <summary>
        /// Preferences that are named by this enum; the member name is the stored name.
        /// </summary>
        public enum PrefItemType
        {
            CompanyFilePath,
            QuickBooksFileName,
            QuickBooksFile,
            QuickBooksPath,
            QBWorkPath
        }

        const string SelectSql = "Select ItemValue from PrefItems where ItemName=@Name and CompanyID=@CompanyID";
        const string UpdateSql = "Update PrefItems set ItemValue=@Value where ItemName=@Name and CompanyID=@CompanyID";
        const string InsertSql = "Insert Into PrefItems (CompanyID, ItemName, ItemValue) Values(@CompanyID, @Name, @Value)";

        PrefItem(object value)
        {
            Value = value;
        }

        /// <summary>
        /// The stored value, or the default when none is stored.
        /// </summary>
        public object Value { get; private set; }

        static IDataParameter[] GetParameters(string key, int companyId, object value)
        {
            return new[]
            {
                DBLayer.GetParameter("@CompanyID", companyId),
                DBLayer.GetParameter("@Name", key),
                DBLayer.GetParameter("@Value", value ?? DBNull.Value)
            };
        }

        /// <summary>
        /// The stored text, or null when the company has no such preference.
        /// </summary>
        public static PrefItem getValue(string key, int companyId)
        {
            object value = DbTools.ExecuteScaller(SelectSql, GetParameters(key, companyId, null), DataCon.ConnectionString);
            return new PrefItem(AConv.IsDBNull(value) ? null : value);
        }

        /// <summary>
        /// The stored value, or defaultValue when none is stored, converted to the .NET type of
        /// dataType (text, int, decimal, bool or date); a value that does not convert is given as
        /// it is.
        /// </summary>
        public static PrefItem getValue(string key, GADataType dataType, int companyId, object defaultValue)
        {
            object value = getValue(key, companyId).Value ?? defaultValue;
            Type type;
            switch (dataType)
            {
                case GADataType.String:
                case GADataType.Text:
                case GADataType.Ntext:
                case GADataType.Char: type = typeof(string); break;
                case GADataType.Int: type = typeof(int); break;
                case GADataType.Money:
                case GADataType.Float: type = typeof(decimal); break;
                case GADataType.Bool: type = typeof(bool); break;
                case GADataType.DateTime: type = typeof(DateTime); break;
                default: return new PrefItem(value);
            }
            try
            {
                if (value != null) value = Convert.ChangeType(value, type, CultureInfo.InvariantCulture);
            }
            catch (Exception)
            {
            }
            return new PrefItem(value);
        }

        public static PrefItem getValue(PrefItemType key, GADataType dataType = GADataType.String, int companyId = 0, object defaultValue = null)
        {
            return getValue(key.ToString(), dataType, companyId, defaultValue);
        }

        public static void saveValue(string key, object value, int companyId)
        {
            if (value is Enum) value = Convert.ChangeType(value, Enum.GetUnderlyingType(value.GetType()));
            string text = AConv.IsDBNull(value) ? null : Convert.ToString(value, CultureInfo.InvariantCulture);
            if (DbTools.ExecuteNonQuery(UpdateSql, DataCon.ConnectionString, GetParameters(key, companyId, text)) == 0)
                DbTools.ExecuteNonQuery(InsertSql, DataCon.ConnectionString, GetParameters(key, companyId, text));
        }

        /// <summary>
        /// The callers pass true for the gateway login, key and merchant id and for the archive
        /// setting; nothing tells what the flag selects, so the value is saved as by the overload
        /// without it.
        /// </summary>
        public static void saveValue(string key, object value, bool flag, int companyId)
        {
            saveValue(key, value, companyId);
        }

        public static void saveValue(PrefItemType key, object value, int companyId)
        {
            saveValue(key.ToString(), value, companyId);
        }
    }
}
