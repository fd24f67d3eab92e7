using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Reflection;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Common
{
    /// <summary>
    /// Fills the [DBField] properties of an object from the columns a reader row holds, matched by
    /// name without regard to case; columns the row lacks and DBNull values leave the property as
    /// it is, so a query may select fewer columns than the table has. Of two columns with one name
    /// (a join) the first is taken.
    /// </summary>
    internal static class DBFieldFill
    {
        private static IEnumerable<KeyValuePair<string, PropertyInfo>> Fields(GaBase target)
        {
            foreach (PropertyInfo prop in target.GetType().GetProperties())
            {
                if (!prop.CanWrite) continue;
                Attribute[] fields = Attribute.GetCustomAttributes(prop, typeof(DBField));
                if (fields.Length > 0) yield return new KeyValuePair<string, PropertyInfo>(((DBField)fields[0]).FieldName, prop);
            }
        }

        private static void Set(GaBase target, PropertyInfo prop, object value)
        {
            Type type = prop.PropertyType;
            if (type.IsEnum)
                value = value is string ? Enum.Parse(type, (string)value, true) : Enum.ToObject(type, value);
            else
                value = Convert.ChangeType(value, type);
            prop.SetValue(target, value, null);
        }

        /// <summary>
        /// Returns the names of the object's columns the row did not hold.
        /// </summary>
        internal static HashSet<string> FillFields(this GaBase target, IDataRecord record)
        {
            var seen = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            var missing = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            var fields = new List<KeyValuePair<string, PropertyInfo>>(Fields(target));
            foreach (var field in fields) missing.Add(field.Key);
            for (int i = 0; i < record.FieldCount; i++)
            {
                string name = record.GetName(i);
                if (!seen.Add(name)) continue;
                missing.Remove(name);
                object value = record.GetValue(i);
                if (value is DBNull) continue;
                foreach (var field in fields)
                    if (string.Equals(field.Key, name, StringComparison.OrdinalIgnoreCase))
                    {
                        Set(target, field.Value, value);
                        break;
                    }
            }
            return missing;
        }

        /// <summary>
        /// Of the named columns, those whose property still holds the value it had when the
        /// object was read (a value in asRead), so not set since.
        /// </summary>
        internal static HashSet<string> Unchanged(this GaBase target, IDictionary<string, object> asRead)
        {
            var columns = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            if (asRead == null) return columns;
            foreach (var field in Fields(target))
            {
                object read;
                if (asRead.TryGetValue(field.Key, out read) && Equals(read, field.Value.GetValue(target, null))) columns.Add(field.Key);
            }
            return columns;
        }

        /// <summary>
        /// The values the named columns' properties hold now.
        /// </summary>
        internal static Dictionary<string, object> Values(this GaBase target, ICollection<string> columns)
        {
            var values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            foreach (var field in Fields(target))
                if (columns.Contains(field.Key)) values[field.Key] = field.Value.GetValue(target, null);
            return values;
        }

        /// <summary>
        /// Reads the named columns of the object's stored row (on dcon when given), so an update
        /// of an object read through a narrower select writes them back as they are.
        /// </summary>
        internal static void CompleteFields(this GaBase target, string table, string keyColumn, object key, ICollection<string> columns, DataCon dcon)
        {
            if (columns == null || columns.Count == 0) return;
            using (IDataReader reader = DbTools.ExecuteReader("Select * from " + table + " where " + keyColumn + "=@Key",
                new IDataParameter[] { new SqlParameter("Key", key) }, DataCon.ConnectionString, dcon))
                while (reader.Read())
                {
                    var fields = new List<KeyValuePair<string, PropertyInfo>>(Fields(target));
                    for (int i = 0; i < reader.FieldCount; i++)
                    {
                        string name = reader.GetName(i);
                        object value = reader.GetValue(i);
                        if (value is DBNull || !columns.Contains(name)) continue;
                        foreach (var field in fields)
                            if (string.Equals(field.Key, name, StringComparison.OrdinalIgnoreCase))
                            {
                                Set(target, field.Value, value);
                                break;
                            }
                    }
                }
        }
    }
}
