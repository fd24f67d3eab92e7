using System;

namespace Dramelio.Data.Attributes
{
  /// <summary>
  /// Class attribute to identity a table's name, private key 
  /// and fields that make up the primary key to a business object.
  /// </summary>
  [Serializable]
  [AttributeUsage(AttributeTargets.Class)]
  public class DBTable : Attribute
  {
    /// <summary>
    /// <para>Create a new DBTable attribute object passing in a tableName and a string array 
    /// of key fields.</para>
    /// </summary>
    /// <param name="tableName">The name of the table to communicate with.</param>
    /// <param name="keyFieldName">The fields that make up the primary key of the table.</param>
    public DBTable(string tableName, string[] keyFieldName) : this(tableName, keyFieldName, null, null, false) { }
    /// <summary>
    /// Create a new DBTable attribute object passing in a identity seed column.
    /// </summary>
    /// <param name="tableName">The name of the table to communicate with.</param>
    /// <param name="keyFieldName">The fields that make up the primary key of the table.</param>
    /// <param name="identityColumn">The column  also known as the identity column</param>
    public DBTable(string tableName, string[] keyFieldName, string identityColumn) : this(tableName, keyFieldName, identityColumn, null, false) { }
    /// <summary>
    /// Create a new DBTable attribute object passing in a identity seed column.
    /// </summary>
    /// <param name="tableName">The name of the table to communicate with.</param>
    /// <param name="keyFieldName">The fields that make up the primary key of the table.</param>
    /// <param name="identityColumn">The column  also known as the identity column</param>
    /// <param name="includeInheritance">Include properties in base classes.</param>
    public DBTable(string tableName, string[] keyFieldName, string identityColumn, bool includeInheritance) : this(tableName, keyFieldName, identityColumn, null, includeInheritance) { }
    /// <summary>
    /// Create a new DBTable attribute object passing in a private key ID.
    /// </summary>
    /// <param name="tableName">The name of the table to communicate with.</param>
    /// <param name="keyFieldName">The fields that make up the primary key of the table.</param>
    /// <param name="identityColumn">The column  also known as the identity column</param>
    /// <param name="privateKey">The field that stores the unique identity seed key of the table.</param>
    public DBTable(string tableName, string[] keyFieldName, string identityColumn, string privateKey) : this(tableName, keyFieldName, identityColumn, privateKey, false) { }
    /// <summary>
    /// Create a new DBTable attribute object passing in a private key ID.
    /// </summary>
    /// <param name="tableName">The name of the table to communicate with.</param>
    /// <param name="keyFieldName">The fields that make up the primary key of the table.</param>
    /// <param name="identityColumn">The column  also known as the identity column</param>
    /// <param name="privateKey">The field that stores the unique identity seed key of the table.</param>
    /// <param name="includeInheritance">Include properties in base classes.</param>
    public DBTable(string tableName, string[] keyFieldName, string identityColumn, string privateKey, bool includeInheritance)
    {
      // Every constructor overload chains here. Omitted identityColumn and privateKey stay null,
      // and includeInheritance stays false.
      this.TableName = tableName;
      this.PrivateKey = privateKey;
      this.IncludeInheritedMembers = includeInheritance;
      // The array is stored by reference; readonly only prevents reassigning the field, so its
      // elements can still be changed afterwards.
      this.PkFields = keyFieldName;
      this.IdentityColumn = identityColumn;
    }
    /// <summary>
    /// The column or property name of the object holding the physical key of the primary key value.
    /// </summary>
    public readonly string[] PkFields;
    /// <summary>
    /// The name of the physical table mapped to the object.
    /// </summary>
    public string TableName;
    /// <summary>
    /// The column  also known as the identity column
    /// </summary>
    public readonly string IdentityColumn;
    /// <summary>
    /// The column or property name of the object holding the physical key of the private key value.
    /// </summary>
    private string _privateKey;
    /// <summary>
    /// The column or property name of the object holding the physical key of the private key value.
    /// </summary>
    public string PrivateKey
    {
      // Plain backing field with no validation; null means no private key is mapped.
      get { return this._privateKey; }
      set { this._privateKey = value; }
    }

    /// <summary>
    /// Controls whether properties of base classes are mapped. This is unrelated to the inherit
    /// flag used by Parse.
    /// </summary>
    private bool _includeInheritance;
    /// <summary>
    /// Include properties in base classes.
    /// </summary>
    public bool IncludeInheritedMembers
    {
      get { return this._includeInheritance; }
      set { this._includeInheritance = value; }
    }


    /// <summary>
    /// Get an instance of the DBTable class associated with a type.
    /// </summary>
    /// <param name="NPType">The type to examine for the DBTable attribute</param>
    /// <returns>An instance of the DBTable attribute.</returns>
    public static DBTable Parse(Type NPType)
    {
      // inherit is false, so the attribute must be declared on the type itself. A subclass of a
      // mapped class without its own DBTable yields null.
      object[] Objlist = NPType.GetCustomAttributes(typeof(DBTable), false);
      DBTable retVal = null;

      // AllowMultiple defaults to false, so at most one DBTable can be present. Callers must
      // handle the null returned when none is declared.
      if (Objlist.Length > 0) retVal = (DBTable)Objlist[0];

      return retVal;
    }

  }

  /// <summary>
  /// Field attribute to dentity which member property is used as private key to a business object.
  /// </summary>
  [Serializable]
  [AttributeUsage(AttributeTargets.Field)]
  public class DBPrivateField : Attribute
  {
    /// <summary>
    /// Create a new DBPrivateField attribute object.
    /// </summary>
    public DBPrivateField() { }
  }

}
