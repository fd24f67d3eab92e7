/*
 * Holds one object's value for a user-defined field: a field id, an object id and code, and a
 * string value, with Title, UDFType and SortOrder set through the UDF base. Instances are filled
 * from a DataRow or IDataReader by four fill methods that differ in column names and in how they
 * treat DBNull. They can also be loaded by item id through a shared base query. Saving runs one
 * MERGE keyed on object code, field id and object id, wrapped in BeginDbTxn, CommitDbTxn and
 * RollBackDbTxn. Each fill that completes ends with MarkClean, so freshly read values are not
 * treated as pending changes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.UserDefinedFields;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using AConv = Dramelio.Data.AConv;

namespace Dramelio.UserDefinedFields
{
    [Serializable]
    [System.Xml.Serialization.XmlRoot("UDFItems")]
    [DBTable("UDFItems", new string[] { "UDFID", "ObjectID" }, "UDfItemID", "FillPricekey", false)]
    public class UDFItem : UDF
    {
        #region private fields

        private int _mUDfID;
        private int _mUDfItemID;
        private string _mValue;
        private int _mObjectID;
        private string _mObjectCode;

        #endregion

        #region Constructors

        // The id is set first and then Load overwrites it from the matching row; if no row
        // matches, only the id is set and every other field keeps its default.
        public UDFItem(int nUdfItemID)
        {
            UDfItemID = nUdfItemID;
            Load(nUdfItemID);
        }

        public UDFItem()
        {
            // Value starts as an empty string rather than null, so Save sends "" instead of DBNull
            // unless Value is cleared later.
            Value = "";
        }

        #endregion

        #region Public Properties

        [DBField("UDfID", SqlDbType.Int, false, false)]
        [Browsable(false)]
        public virtual int UDfID
        {
            get
            {
                return _mUDfID;
            }

            set { _mUDfID = value; }
        }

        [DBField("UDfItemID", SqlDbType.Int, false, false)]
        [Browsable(false)]
        public virtual int UDfItemID
        {
            get
            {
                return _mUDfItemID;
            }

            set { _mUDfItemID = value; }
        }

        [DBField("Value", SqlDbType.NVarChar, true, false)]
        public virtual string Value
        {
            get
            {
                return _mValue;
            }
            set { _mValue = value; }
        }

        [DBField("ObjectID", SqlDbType.Int, false, false)]
        [Browsable(false)]
        public virtual int ObjectID
        {
            get
            {
                return _mObjectID;
            }
            set { _mObjectID = value; }
        }

        [DBField("ObjectCode", SqlDbType.Int, false, false)]
        public virtual string ObjectCode
        {
            get
            {
                return _mObjectCode;
            }
            set { _mObjectCode = value; }
        }

        #endregion

        #region Public Functions

        

        // Direct casts mean a DBNull in any column except Value throws; Value alone maps DBNull to
        // null. ObjectCode is not read here, so it keeps its previous value.
        public virtual void Fill(DataRow reader)
        {
            UDfItemID = (int)reader["UdfItemID"];
            Title = (string)reader["Title"];
            UDfID = (int)reader["UDFID"];
            Value = (reader.IsNull("Value") ? null : (string)reader["Value"]);
            ObjectID = (int)reader["ObjectID"];
            UDFType = (UDFType)reader["AttributeType"];
            SortOrder = (int)reader["SortOrder"];
            MarkClean();
        }


        // Unlike the DataRow overload, a DBNull Value leaves the current Value untouched, for
        // example the "" from the parameterless constructor, instead of setting null.
        public virtual void Fill(IDataReader reader)
        {
            UDfItemID = ((IDataRecord)reader)["UDfItemID"].ToInt();
            UDfID = ((IDataRecord)reader)["UDFID"].ToInt();
            if (!AConv.IsDBNull(((IDataRecord)reader)["Value"]))
                Value = ((IDataRecord)reader)["Value"].ToString();
            ObjectID = ((IDataRecord)reader)["ObjectID"].ToInt();
            UDFType = (UDFType)((IDataRecord)reader)["AttributeType"].ToInt();
            Title = ((IDataRecord)reader)["title"].ToString();
            SortOrder = ((IDataRecord)reader)["SortOrder"].ToInt();

            MarkClean();
        }


        // A DBNull value makes the method return before any field is set, so the instance stays
        // unfilled and is not marked clean.
        public virtual void FillGLB(DataRow dr)
        {
            if (dr["value"] is DBNull) return;
            UDfItemID = (int)dr["UdfItemID"];
            // Title is optional here and is left unchanged when the column is DBNull.
            if (!(dr["Title"] is DBNull)) Title = (string)dr["Title"];
            UDfID = (int)dr["UdfID"];
            if (!(dr["value"] is DBNull)) Value = (string)dr["value"];
            ObjectID = (int)dr["objectID"];
            ObjectCode = (string)dr["objectCode"];
            UDFType = (UDFType)(dr["AttributeType"]);
            SortOrder = (int)dr["SortOrder"];
            MarkClean();
        }

        // Same early exit as the DataRow overload, but Title and objectCode are cast directly, so
        // a DBNull in either throws.
        public virtual void FillGLB(IDataReader reader)
        {
            if (reader["value"] is DBNull) return;
            UDfItemID = (int)reader["UdfItemID"];
            Value = (string)reader["value"];
            ObjectID = (int)reader["objectID"];
            ObjectCode = (string)reader["objectCode"];
            UDFType = (UDFType)Data.AConv.ToInt(reader["AttributeType"]);
            Title = (string)reader["Title"];
            UDfID = (int)reader["UdfID"];
            SortOrder = (int)reader["SortOrder"];
            MarkClean();
        }

        #region Load

        private static string BaseSql
        {
            get
            {
                // The base query text is looked up by key on every access.
                string sql = Sqls.GetIt(SQPE.UDFItemsBase);
                return sql;
            }
        }

        public virtual bool Load(int UDfItemID)
        {
            // The filter uses the alias CDA, which must exist in the base query. Each returned row
            // is passed to Fill, so the last row wins, and true is returned even when no row
            // matched.
            string sql = BaseSql + " Where CDA.udfItemID=" + UDfItemID;
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    Fill(reader);
                }

            }
            return true;
        }

        #endregion

        #region Save

        public virtual bool Save()
        {
            return Save(null);
        }

        // dcon is passed by ref, so BeginDbTxn can assign the connection that the following lines
        // use, which lets Save() pass null.
        public virtual bool Save(DataCon dcon)
        {
            try
            {
                BeginDbTxn(ref dcon);
                // UDfItemID plays no part here; the row is found by the triple ObjectCode, UDFID
                // and ObjectId. Saving twice with the same triple updates only the value of that
                // one row, and a new triple inserts a row.
                dcon.CommandText = @" MERGE dbo.UDFItems AS target USING 
                 ( SELECT @type, @objectid , @value ,@UDFID ) AS source  
                 (ObjectCode, objectid , VALUE,UDFID ) ON (target.ObjectCode = source.ObjectCode  
                                                            AND target.UDFID = source.UDFID  
                                                            AND target.ObjectId = source.ObjectId)  
                WHEN MATCHED THEN UPDATE SET value = source.value WHEN NOT MATCHED THEN INSERT (UDFID, ObjectCode , Value,objectid) 
                VALUES (source.UDFID, source.ObjectCode , source.Value,source.objectid);";
                dcon.Parameters.Clear();
                // The "type" parameter carries ObjectCode, and a null Value is sent as
                // DBNull.Value.
                dcon.Parameters.AddRange(new[] { new SqlParameter("type", this.ObjectCode), new SqlParameter("value", (object)this.Value ?? DBNull.Value), new SqlParameter("UDFID", this.UDfID), new SqlParameter("objectId", this.ObjectID) });
                dcon.ExecuteNonQuery();

                CommitDbTxn();
            }
            catch (Exception ex)
            {
                // Any failure rolls the transaction back and is rethrown with its original stack,
                // so true is returned only on success.
                RollBackDbTxn(ex);
                throw;
            }
            return true;
        }

        #endregion

        #region delete

        public virtual void Delete()
        {
            // After the base delete, Title is set to "DELETED" as an in-memory marker on this
            // instance.
            base.Delete(null, "");
            this.Title = "DELETED";
        }

        #endregion

        public void GetInfo()
        {
            // Calling base.Load runs the UDF implementation and skips this class's Load override,
            // which would treat the number as an item id; this loads the field definition for
            // UDfID.
            base.Load(UDfID);
        }
       
        #endregion

    }
}
