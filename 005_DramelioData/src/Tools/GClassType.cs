/*
 * Reads a GaBase subclass's DBTable and DBField attributes by reflection into table, property,
 * field and column maps, and builds its bracketed select column list. Get is the entry point. The
 * first call for a type builds a description, caches a copy under the type's full name and writes
 * the select list into the instance. Later calls return a shallow copy of the cached entry with
 * its saved select list. KeyFields and SetPrimaryKey rely on the Table and DataColumns filled in
 * that first pass.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using Dramelio.Data.Attributes;


namespace Dramelio.Data.Tools
{
    /// <summary>
    /// key : property name 
    /// object : referance to the property info (reflection)
    /// </summary>
    public class GClassType : ICloneable
    {
        /// <summary>
        /// Entries are MemberwiseClone copies, so every copy handed out shares the dictionaries
        /// inside them rather than duplicating them.
        /// </summary>
        private static readonly Dictionary<string, GClassType> Cached = new Dictionary<string, GClassType>();
        [NonSerialized] private List<DBField> _keyfields;
        private string _selectSql;

        public DBTable Table { get; set; }

        internal Dictionary<string, PropertyInfo> Proprites { get; set; }
        internal Dictionary<string, FieldInfo> ChildObjectFields { get; set; }
        internal Dictionary<string, FieldInfo> Fields { get; set; }
        internal List<DBField> KeyFields
        {
            get
            {
                // The list is built once per instance from the DataColumns whose field names
                // appear in Table.PkFields. E.g. columns Id and Name with PkFields holding Id give
                // [Id], and later reads return the stored list.
                if (_keyfields != null) return _keyfields;


                _keyfields = DataColumns.Where(m => Table.PkFields.Contains(m.Value.FieldName))
                                        .Select(m => m.Value)
                                        .ToList();
                return _keyfields;
            }
        }

        /// <summary>
        /// Only the first key column is written, so the class needs at least one key field. Any
        /// exception from setting or reading that column is rethrown as a read-only key error.
        /// </summary>
        internal  void SetPrimaryKey(GaBase instance, object value)
        {
            var field = KeyFields[0];
            try
            {
                field.SetValue(instance, value);
                var oldvalue = field.GetValue(instance);

                if (value is DBNull) return;

                field.SetValue(instance, value);
                if (oldvalue != field.GetValue(instance)) field.SetValue(instance, oldvalue);
            }
            catch (Exception)
            {
                 throw new Exception("The Primary Key of " + GetType().Name +
                                    " is set to readonly , cannot update it with the new value");
            }
        }

        object ICloneable.Clone()
        {
            return MemberwiseClone();
        }

        public static GClassType Get(GaBase input)
        {
            GClassType classType;
            var Key = input.GetType().FullName;
            // On a cache hit InitDataColumns does not run, so the column list it made is handed on.
            if (Cached.ContainsKey(Key))
            {
                // The clone shares the cached maps and column list but has its own field slots, so
                // a key list later computed on it stays local to it.
                classType = Cached[Key].Clone();
                input.SelectSql = classType._selectSql;
            }
            else
            {
                classType = new GClassType();
                classType.InitDataColumns(input);
                classType._selectSql = input.SelectSql;
                // A copy is cached rather than the returned object, so later field assignments on
                // the caller's object do not reach the cache.
                Cached.Add(Key, classType.Clone());
            }
            return classType;
        }

        internal void Initialization(GaBase input)
        {
            try
            {
                if (Table != null) return;

                var classInfo = input.GetType().GetCustomAttributes(true);
                if (classInfo.Length > 0)
                {
                    for (var i = 0; i < classInfo.Length; i++)
                    {
                        var attribute = classInfo[i];

                        // Matching is by exact type, so attributes derived from DBTable are
                        // ignored, and with several matches the last one wins.
                        if (typeof(DBTable) == attribute.GetType())
                            Table = (DBTable)attribute;
                    }
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }
        private bool _hasAutoGenerated;

        public bool HasAutoGenerated
        {
            get { return _hasAutoGenerated; }
            protected set { _hasAutoGenerated = value; }
        }

        // return this class with casting to Icloneable; 
        public GClassType Clone() { return ((ICloneable) this).Clone() as GClassType; }

        [NonSerialized] public Dictionary<string, DBField> DataColumns = new Dictionary<string, DBField>();

        private void InitDataColumns(GaBase MainObject)
        {

            if (Proprites == null) InitProps(MainObject);

            MainObject.SelectSql = "";
            foreach (KeyValuePair<string, PropertyInfo> kvp in Proprites)
            {
                PropertyInfo propInfo = kvp.Value;
                foreach (var attr in propInfo.GetCustomAttributes(true))
                    if (attr.GetType() == typeof(DBField))
                    {
                        var dbfield = (DBField)attr;
                        // A repeated field name keeps its first DBField, but its property info is
                        // overwritten by the later property and the name is appended to the select
                        // list again.
                        if (!DataColumns.ContainsKey(dbfield.FieldName)) DataColumns.Add(dbfield.FieldName, dbfield);
                        if (dbfield.AutoGenerated) HasAutoGenerated = true;
                        DataColumns[dbfield.FieldName]._thisPropertyInfo = propInfo;

                        MainObject.SelectSql += "[" + dbfield.FieldName + "],";
                    }
            }

            // Trims the trailing comma, e.g. fields Id and Name give "[Id],[Name]". With no
            // DBField properties the list stays empty.
            if (MainObject.SelectSql.Length > 0) MainObject.SelectSql = MainObject.SelectSql.Substring(0, MainObject.SelectSql.Length - 1);
        }

        private void InitProps(GaBase input)
        {
            Initialization(input);
            // Table is dereferenced here, so the class must carry a DBTable attribute or this
            // throws NullReferenceException.
            bool iclude = Table.IncludeInheritedMembers;
            Proprites = new Dictionary<string, PropertyInfo>();
            ChildObjectFields = new Dictionary<string, FieldInfo>();
            Fields = new Dictionary<string, FieldInfo>();

            PropertyInfo[] properties = input.GetType().GetProperties();
            var dbfields =input.GetType().GetDbFields();

            // Every field found goes into Fields, and those marked DBPrivateField also go into
            // ChildObjectFields. A repeated name keeps the first entry, which is the most-derived
            // class's field.
            foreach (var finfo in dbfields)
            {
                if(finfo.IsDefined(typeof(DBPrivateField), true))
                {
                    if (!ChildObjectFields.ContainsKey(finfo.Name)) ChildObjectFields.Add(finfo.Name, finfo);
                }
                if (!Fields.ContainsKey(finfo.Name)) Fields.Add(finfo.Name, finfo);
            }

            // Properties are keyed by lower-case name and the first one is kept. Without
            // IncludeInheritedMembers, only those declared on the concrete type are taken.
            foreach (PropertyInfo prop in properties)
                if (!Proprites.ContainsKey(prop.Name.ToLower()))
                    if (iclude) Proprites.Add(prop.Name.ToLower(), prop);
                    else if (prop.DeclaringType == input.GetType()) Proprites.Add(prop.Name.ToLower(), prop);
        }
    }

    public static class TypeExtension
    {
        public static bool IsAutoProperty(this PropertyInfo prop)
        {
            if (!prop.CanWrite || !prop.CanRead)
                return false;

            // Requires both accessors, then looks for a non-public instance field whose name
            // contains the property name in angle brackets, e.g. "<Total>" for Total.
            return prop.DeclaringType.GetFields(
                BindingFlags.NonPublic | BindingFlags.Instance)
                .Any(f => f.Name.Contains("<" + prop.Name + ">"));
        }

        /// <summary>
        /// Get DBField only if it has the GA related info
        /// This function will not Get all fields 
        /// </summary>
        /// <param name="type"></param>
        /// <returns></returns>
        public static List<FieldInfo> GetDbFields(this Type type)
        {
            List<FieldInfo> fields = type.GetFields(BindingFlags.Public 
                                                    | BindingFlags.NonPublic 
                                                    | BindingFlags.Instance)
                                                    .Where(field => field.DeclaringType == type) //don't get base class 
                                                    .ToList();
            // Walks up the base chain, appending each class's own fields after the derived ones,
            // and stops before GaBase or when no base type remains.
            var baseType = type.BaseType;
            if (baseType != null && baseType != typeof(GaBase))
                fields.AddRange(GetDbFields(baseType));
            return fields;
        }
    }

}
