using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Data.Attributes;

namespace Dramelio.Data.Tools
{
    /// <summary>
    /// Runs one text statement either on a DataCon passed in (inside its transaction) or on a
    /// connection of its own, made from connectionString or, when that is null, from
    /// DataCon.ConnectionString.
    /// </summary>
    public static class DbTools
    {
        /// <summary>
        /// Sets the statement on dcon, or on a new DataCon when dcon is null, replacing the
        /// parameters it held with copies of parms.
        /// </summary>
        static DataCon Prepare(string sql, IDataParameter[] parms, string connectionString, DataCon dcon)
        {
            dcon = dcon ?? new DataCon(connectionString ?? DataCon.ConnectionString);
            dcon.CommandText = sql;
            dcon.CommandType = CommandType.Text;
            dcon.Parameters.Clear();
            if (parms != null)
                foreach (var parm in parms)
                {
                    if (parm == null) continue;
                    var sqlParm = parm as SqlParameter;
                    dcon.Parameters.Add(sqlParm != null ? (SqlParameter)((ICloneable)sqlParm).Clone()
                                                       : new SqlParameter(parm.ParameterName, parm.Value ?? DBNull.Value));
                }
            DEB.PrintParms(dcon);
            return dcon;
        }

        public static IDataReader ExecuteReader(string sql, string connectionString)
        {
            return ExecuteReader(sql, null, connectionString);
        }

        /// <summary>
        /// With Dcon and use_dc the reader runs on Dcon, which stays open; otherwise it runs on a
        /// connection of its own that closes with the reader.
        /// </summary>
        public static IDataReader ExecuteReader(string sql, IDataParameter[] parms = null, string connectionString = null,
                                                DataCon Dcon = null, bool use_dc = true)
        {
            DEB.Print(DEB.SQLReader, sql);
            if (Dcon != null && use_dc)
                return Prepare(sql, parms, connectionString, Dcon).ExecuteReader();
            var dcon = Prepare(sql, parms, connectionString, null);
            try
            {
                return dcon.ExecuteReader(CommandBehavior.CloseConnection);
            }
            catch (Exception)
            {
                dcon.Dispose();
                throw;
            }
        }

        public static object ExecuteScaller(string sql, IDataParameter[] parms = null, string connectionString = null, DataCon Dcon = null)
        {
            DEB.Print(DEB.SQlScaller, sql);
            if (Dcon != null) return Prepare(sql, parms, connectionString, Dcon).ExecuteScalar();
            using (var dcon = Prepare(sql, parms, connectionString, null))
                return dcon.ExecuteScalar();
        }

        public static int ExecuteNonQuery(string sql, string connectionString, IDataParameter[] parms = null, DataCon Dcon = null)
        {
            DEB.Print(DEB.SQLExec, sql);
            if (Dcon != null) return Prepare(sql, parms, connectionString, Dcon).ExecuteNonQuery();
            using (var dcon = Prepare(sql, parms, connectionString, null))
                return dcon.ExecuteNonQuery();
        }

        public static DataTable Fill(string sql, string connectionString)
        {
            DataTable dt = null;
            return Fill(ref dt, sql, connectionString);
        }

        public static DataTable Fill(ref DataTable dt, string sql, string connectionString = null, IDataParameter[] parms = null, DataCon Dcon = null)
        {
            DEB.Print(DEB.SQLFill, sql);
            if (Dcon != null) return Prepare(sql, parms, connectionString, Dcon).Fill(ref dt, sql, null);
            using (var dcon = Prepare(sql, parms, connectionString, null))
                return dcon.Fill(ref dt, sql, null);
        }

        /// <summary>
        /// Puts on obj's DataHandler one parameter per column of obj's InsertStatment or
        /// UpdateStatment: @Field for each field but the identity and timestamp columns (a typed
        /// null when the value is null, or 0 or DateTime.MinValue in a nullable field), and for an update @original_PK_Key for each key and
        /// @Timestamp when the object was loaded with one.
        /// </summary>
        public static void AssignParameters(GaBase obj, DataCon.ExceCom updateType)
        {
            var parms = obj.DataHandler.Parameters;
            var type = obj.gType;
            parms.Clear();
            foreach (KeyValuePair<string, DBField> kv in type.DataColumns)
            {
                var fi = kv.Value;
                if (fi.FieldName == type.Table.IdentityColumn) continue;
                var value = fi.Encrypt ? fi.GetEncryptedValue(obj) : fi.GetValue(obj);
                // A nullable column's unset int (0) or date (MinValue) is stored as NULL, as the
                // "Is Null" queries and DataCon.GetNullValue callers expect.
                if (fi.Nullable && (0.Equals(value) || DateTime.MinValue.Equals(value))) value = null;
                if (fi.DataType != SqlDbType.Timestamp)
                    parms.AddWithValue(DbLayerConstant.ParmApprev + fi.FieldName, value ?? fi.GetNullValue());
                else if (updateType == DataCon.ExceCom.Update && value != null)
                    parms.AddWithValue(DbLayerConstant.ParmApprev + fi.FieldName, value);
            }
            if (updateType != DataCon.ExceCom.Update) return;
            foreach (DBField fi in type.KeyFields)
                parms.AddWithValue(DbLayerConstant.ParmApprev + "original_PK_" + fi.FieldName, fi.GetValue(obj));
        }

        public static GADataType GetGaDataType(SqlDbType dataType)
        {
            switch (dataType)
            {
                case SqlDbType.NVarChar: return GADataType.String;
                case SqlDbType.VarChar:
                case SqlDbType.Text: return GADataType.Text;
                case SqlDbType.NText: return GADataType.Ntext;
                case SqlDbType.Char:
                case SqlDbType.NChar: return GADataType.Char;
                case SqlDbType.Int:
                case SqlDbType.BigInt:
                case SqlDbType.SmallInt:
                case SqlDbType.TinyInt: return GADataType.Int;
                case SqlDbType.DateTime:
                case SqlDbType.SmallDateTime:
                case SqlDbType.Date: return GADataType.DateTime;
                case SqlDbType.Money:
                case SqlDbType.SmallMoney:
                case SqlDbType.Real: return GADataType.Money;
                case SqlDbType.Decimal:
                case SqlDbType.Float: return GADataType.Float;
                case SqlDbType.Bit: return GADataType.Bool;
                case SqlDbType.Image: return GADataType.Image;
                case SqlDbType.Binary:
                case SqlDbType.VarBinary: return GADataType.Blob;
                default: return GADataType.Unspesified;
            }
        }
    }
}
