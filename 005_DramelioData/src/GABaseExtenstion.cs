/*
 * Extension methods on IGaBase forward Save, Delete and Load to the object's own overloads,
 * filling in a null connection or an empty where expression. Two internal helpers read and write a
 * GaBase property by name through the gType.Proprites lookup, which is keyed by lowercased names.
 * setPropValue converts the incoming value to the property's type. For DBField properties marked
 * Encrypt with a VarChar, NVarChar or NChar data type, it routes the value through the attribute
 * so that the property ends up holding the decrypted text.
 */
using System;
using System.Reflection;
using Dramelio.Data.Attributes;
using Dramelio.Data.Enums;

namespace Dramelio.Data
{
    /// <summary>
    /// GABase Extension methods. By enabling Fluent effect
    /// Encouraging write less more enjoy flow code
    /// </summary>
    public static class GABaseExtenstion
    {
        public static int Save(this Dramelio.Data.Tools.IGaBase sender, DataCon dcon)
        {
            return sender.Save(dcon);
        }
        public static int Save(this Dramelio.Data.Tools.IGaBase sender)
        {
            // Passes null as the connection, so the callee has to work without a caller-supplied
            // DataCon.
            return sender.Save(null);
        }
        internal static void setPropValue(this GaBase sender,string propName, object Value)
        {
#region 
            // Names are lowercased before the lookup, so matching ignores case. An unknown name
            // returns without any error.
            if (!sender.gType.Proprites.ContainsKey(propName.ToLower()))
                return;
            PropertyInfo propInfo = sender.gType.Proprites[propName.ToLower()];
            // Read-only properties are skipped silently.
            if (!propInfo.CanWrite)return;
            object[] attribs = propInfo.GetCustomAttributes(true);
            // A property with no attributes at all is never set.
            if (attribs.Length == 0) return;
            else 
            {
                // A DBField attribute takes precedence. If there is none, the first attribute is
                // used, which sends the value down the plain SetValue branch below.
                object attrib = Array.Find(attribs, x => x is DBField) ?? attribs[0];
                if (typeof(DBField) == attrib.GetType())
                {
                    #region
                    DBField fAttrib = (DBField)attrib;
                    // Works out the conversion target. For example, an int? property converts to
                    // Int32, and an enum property converts to Int32 because enums are stored as
                    // integers.
                    Type rType = System.Type.GetType(propInfo.PropertyType.FullName);
                    rType = Nullable.GetUnderlyingType(propInfo.PropertyType) ?? rType;
                    if (propInfo.PropertyType.IsEnum)
                        rType = Type.GetType("System.Int32");
                    // Value must not be null here; database nulls are expected to arrive as
                    // DBNull.
                    Type vType = Value.GetType();
                    Type nType = System.Type.GetType("System.DBNull");

                    // DBNull cannot be passed to ChangeType, so conversion happens only for real
                    // values.
                    if (!(vType == nType))
                        Value = Convert.ChangeType(Value, rType);
                    
                    if (!(vType == nType))
                        if (fAttrib.Encrypt && (fAttrib.DataType == System.Data.SqlDbType.VarChar || 
                            fAttrib.DataType == System.Data.SqlDbType.NVarChar || fAttrib.DataType == System.Data.SqlDbType.NChar))
                        {
                            // The attribute keeps the raw stored value, and the property receives
                            // the decrypted form that the attribute derives from it.
                            fAttrib.SetValue(sender, Value);
                            propInfo.SetValue(sender,fAttrib.GetDecryptedValue(sender),new object[]{});
                        }
                        else
                            propInfo.SetValue(sender,Value,new object[]{});
                    else
                        fAttrib.SetValue(sender, Value);
                    #endregion
                }
                else
                {
                    // Any failure is rethrown as a general Exception that names the type and the
                    // property.
                    try
                    {
                        propInfo.SetValue(sender, Value, new object[] { });
                    }
                    catch (Exception ex)
                    {
                        throw new Exception("Couldnot set the value of " + sender.GetType().Name + "." + propInfo.Name);
                    }
                }
            }
#endregion      
        }
        /// <summary>
        /// Returns the value only for properties that carry a DBField attribute. Unknown names and
        /// properties without that attribute give null.
        /// </summary>
        internal static object getPropValue(this GaBase sender, string propName)
        {
            #region 
            if (!sender.gType.Proprites.ContainsKey(propName.ToLower()))
                return null;

            PropertyInfo propInfo = sender.gType.Proprites[propName.ToLower()];
            object[] attribs = propInfo.GetCustomAttributes(true);
            if (attribs.Length == 0) return null;
            foreach (object attrib in attribs)
            {
                if (attrib.GetType() == typeof(DBField))
                    if (typeof(DBField) == attrib.GetType())
                    {
                        if (propInfo.Name.Trim().ToLower() == propName.ToLower().Trim())
                            return propInfo.GetValue(sender, new object[] { });
                    }
            }
            return null;
            #endregion
        }
        /// <summary>
        /// Delete DataRow Using default Where Expression.
        /// </summary>
        /// <param name="sender">IgaBased object</param>
        public static void Delete(this Dramelio.Data.Tools.IGaBase sender)
        {
            // Passes null for the connection and an empty where expression, which asks the
            // implementation to use its default.
            sender.Delete(null, "");
        }
        /// <summary>
        /// Load a datarow using Default where Expression
        /// </summary>
        /// <param name="sender">IgaBased object</param>
        /// <returns>if were able to load datarow</returns>
        public static bool Load(this Dramelio.Data.Tools.IGaBase sender)
        {
            return sender.Load("");
        }
        /// <summary>
        /// Delete Datarow, pasing user specified where expression
        /// </summary>
        /// <param name="sender">IgaBased object</param>
        public static void Delete(this Dramelio.Data.Tools.IGaBase sender,string stWhere)
        {
            sender.Delete(null, stWhere);
        }
    }
}
