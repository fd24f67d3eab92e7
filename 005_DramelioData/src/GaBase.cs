/*
 * An abstract base for persisted objects that writes its own SQL from per-type column metadata in
 * gType and saves, loads, deletes and fills itself through DataCon connections. Save either wraps
 * justSave in a DataCon it creates, commits and rolls back itself (fullSave), or runs justSave on
 * the caller's connection. justSave picks insert or update from the key values, runs the
 * statement, may retry an update as an insert, writes back a new identity, and then saves dirty
 * child collections on the same connection. Change tracking compares a string hash of column and
 * child values with the one stored by MarkClean after each load, fill or save.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using System.IO;
using System.Reflection;
using System.Text;
using System.Xml;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data.Attributes;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;


namespace Dramelio.Data
{
    /// <summary>
    /// Binary serialization drops the [NonSerialized] fields, and field initializers do not run on
    /// deserialization. A deserialized copy therefore has a null _cleanHash and reports dirty until
    /// MarkClean is called.
    /// </summary>
    [Serializable]
    public abstract class GaBase : IDbChanges, ICloneable, IDisposable, IGaBase
    {
        #region "These Fields are not serialized"
        /// <summary>
        /// Set only at the end of Delete. Once true, Save and Delete return without touching the
        /// database.
        /// </summary>
        [NonSerialized]
        bool _deleted;
        /// <summary>
        /// Set by MarkAsDeleted and cleared by Delete. While it is true, justSave passes its
        /// not-dirty early exit and calls Delete instead of inserting or updating.
        /// </summary>
        [NonSerialized]
        bool _markAsDeleted;
        [NonSerialized]
        SqlCommand _ovverideParmsCmd;
        /// <summary>
        /// Set as a side effect of reading UpdateStatment. justSave uses it to treat an update that
        /// affects zero rows as a concurrency conflict.
        /// </summary>
        [NonSerialized]
        string timeStampFieldName;
        [NonSerialized]
        byte[] timeStampValue;
        #endregion
        #region "Public functions"

        /// <summary>
        /// BeforeSaving fires after parameters are assigned and the connection is opened, and
        /// receives the key values. Saving fires after the row and children are written, before
        /// MarkClean. ValidateObject fires before the command type is chosen, so a handler that
        /// throws stops the save before any SQL runs.
        /// </summary>
        public delegate void BeforeSaveEventHandler(DataCon dcon , object[] PrimaryKey);
        public delegate void SavingEventHandler(DataCon dcon );
        public delegate void ValidateEventHandler();

        public virtual event SavingEventHandler Saving;
        public virtual event BeforeSaveEventHandler BeforeSaving;
        public virtual event ValidateEventHandler ValidateObject;


        /// <summary>
        /// Serializes the runtime type, not GaBase, into memory and decodes the bytes as UTF-8.
        /// </summary>
        public virtual string ToXmlString()
        {
            XmlSerializer xser = new XmlSerializer(this.GetType());
 
            MemoryStream ms = new MemoryStream();
            xser.Serialize(ms, this);
            return System.Text.Encoding.UTF8.GetString (ms.ToArray());
        }
        /// <summary>
        /// Returns a new instance of the same runtime type. This instance is left unchanged.
        /// </summary>
        public virtual Object FromXmlString(String xml)
        {
            XmlSerializer deserializer = new XmlSerializer(this.GetType());  
        
            XmlTextReader txtreader = new XmlTextReader(new StringReader(xml));

            return Convert.ChangeType(deserializer.Deserialize(txtreader), this.GetType());
        }
        #endregion

        /// <summary>
        /// The column list placed between "select" and "from" in Load and SelectStatment. Load
        /// returns false without querying when it is null or empty.
        /// </summary>
        internal virtual string SelectSql { get; set; }

        [Browsable(false)]
        protected internal virtual SqlCommand OvverideParmsCmd
        {
            get
            {
                // Created on first access. Subclasses put parameters here, and Delete and Load
                // copy them when a custom where text contains '@'.
                return _ovverideParmsCmd ?? (_ovverideParmsCmd = new SqlCommand());
            }
           protected set { _ovverideParmsCmd = value; }
        }

        [Browsable(false)]
        protected string PrivateKey
        {
            // Reads and writes the table metadata held by gType, not a field of this instance.
            get { return gType.Table.PrivateKey; }
            set { gType.Table.PrivateKey = value; }
        }

        [NonSerialized]
        string _cleanHash = "";

        /// <summary>
        /// justSave assigns the saving connection here. Dispose disposes it unless the connection
        /// was marked shared by BeginDbTxn.
        /// </summary>
        protected internal virtual DataCon DataHandler { get; set; }

        protected internal virtual string UpdateStatment
        {
            // Example: columns Id (identity, key), Name and Ver (timestamp), with Ver loaded, give
            // "Update [T] set [Name] = @Name where Id =@original_PK_Id and Ver =@Ver". Identity
            // and timestamp columns never appear in the SET list.
            get
            {
                var stat = "Update [@@tablename] set @@fieldsvalue";
                var fieldsvalue = "";
                var where = "";

               
                foreach (KeyValuePair<string , DBField> kv     in gType.DataColumns)
                {
                    var  fi = kv.Value ;
                    if ((fi.DataType !=   SqlDbType.Timestamp &&  fi.FieldName != gType.Table.IdentityColumn))
                    {
                        if (fieldsvalue.Trim().Length != 0) fieldsvalue += ", ";
                        fieldsvalue = fieldsvalue + "[" + fi.FieldName + "]";
                        fieldsvalue = fieldsvalue + " = @" + fi.FieldName;
                    }
                    else if (kv.Value.DataType == SqlDbType.Timestamp)
                    {
                        // Reading the timestamp may throw. The name is then cleared, so no
                        // timestamp condition is added.
                        try
                        {
                            //check if this table have timestamp 
                            timeStampFieldName = kv.Value.FieldName;
                            timeStampValue = (byte[])kv.Value.GetValue(this);
                        }
                        catch (Exception)
                        {

                            timeStampFieldName = null;
                        }
                    }
                }

                stat = stat.Replace("@@tablename", TableName);
                stat = stat.Replace("@@fieldsvalue", fieldsvalue);
                // Key conditions bind through @original_PK_ names, so the key matched in the WHERE
                // is a separate parameter from the @ names used in SET.
                foreach (DBField fi in gType.KeyFields)
                {
                    if (where.Trim()!="") where += " and ";
                    where = where + fi.FieldName + " =@original_PK_" + fi.FieldName;
                }
                //If the table have Timestamp and was loaded,
                // that mean this is low level concurrenvy check, which 
                if ((timeStampFieldName != null) && (timeStampValue  != null))
                {
                    if (where.Trim() != "") where += " and ";
                    where = where + timeStampFieldName + " =@" + timeStampFieldName;
                }
                where = " where " + where;


                stat += where;


                return stat;
            }
        }
        protected internal virtual object[] PrimaryKeyValues
        {
            get
            {
                // Values come back in KeyFields order, the same order used by the WHERE clause and
                // passed to BeforeSaving.
                var kvals = new object[gType.KeyFields.Count];
                var i = 0;
                foreach (DBField fi     in gType.KeyFields)
                  { 
                    kvals[i] = fi.GetValue(this);
                      i++;
                  }
                return kvals;
            }
        }

        protected  string TableName
        {
            get { return gType.Table.TableName; }
            set{gType.Table.TableName =value ;}
        }

        protected internal virtual string InsertStatment
        {
            get
            {
                // Example: columns Id (identity), Name and Ver (timestamp) give "Insert Into [T]
                // ([Name] ) Values(@Name) ;  Select Scope_Identity()  ".
                var statment = "Insert Into [@@tablename]  (@@fields ) Values(@@values) ";
                var fields = "";
                var values = "";

                
                foreach (KeyValuePair<string, DBField> kv     in gType.DataColumns )
                {
                    // replace the move the identiy column
                   var fi = kv.Value;
                    if (gType.Table.IdentityColumn != fi.FieldName && fi.DataType != SqlDbType.Timestamp)
                        if (fields.IndexOf("[" + fi.FieldName + "]") == -1)
                        {
                            if (fields.Trim().Length != 0) fields += ", ";
                            fields = fields + "[" + fi.FieldName + "]";
                            if (values.Trim().Length != 0) values += ", ";
                            values = values + "@" + fi.FieldName;
                        }
               }
              
                statment = statment.Replace("@@tablename", TableName);
                statment = statment.Replace("@@fields", fields);
                statment = statment.Replace("@@values", values);
                // The scalar result is the new identity value, or database NULL when the insert
                // generated none. justSave reads this to count rows and set the key.
                statment += ";  Select Scope_Identity()  ";
                return statment;
            }
        }

        protected internal virtual string SelectStatment
        {
            get
            {

                // Has no WHERE clause and no brackets around the table name, unlike the insert and
                // update text.
                return "select " + SelectSql + " from " + gType.Table.TableName;
            }
        }
        #region "IGaBase implementation"
        SqlCommand  IGaBase.OvverideParmsCmd
        {
            // Uses the same backing field as the protected property, so both views share one
            // SqlCommand.
            get { return _ovverideParmsCmd ?? (_ovverideParmsCmd = new SqlCommand()); }
        }
        #endregion

        /// <summary>
        /// after call this method , and call Save , 
        /// it will delete the object rather than update/insert it
        /// </summary>
        public virtual  void MarkAsDeleted ()
        {
            // Takes effect on the next Save. justSave then runs Delete with the key-based
            // condition instead of an insert or update.
            _markAsDeleted = true ;
        }

        protected GaBase() { }
         /// <summary>
        /// Update the db record with spical value
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="value"></param>
        void IGaBase .UpdateField(string fieldName, object value)
       { UpdateField(fieldName,  value); }
        void IGaBase.UpdateField(string fieldName, object value, DataCon dcn)
       { UpdateField(fieldName,  value,  dcn); }




        /// <summary>
        ///  Generater Hash Code for the containing data ,Include child Class 
        /// </summary>
        /// <returns></returns>
        private string GetHash()
        {
            // Example: Id=5 and Name=null give "5|null|". Child collections append each item's
            // hash with no separator. A child field that is neither a GaBase collection nor a
            // string contributes "null", whatever its contents.
            var str = "";
            object val;

            foreach (KeyValuePair<string,DBField> kv in gType.DataColumns ) {
                val = kv.Value.GetValue(this);
                str += (val  ?? "null") + "|";

            }
            foreach (KeyValuePair<string, FieldInfo> kv in gType.ChildObjectFields)
            {
                var childObject = kv.Value.GetValue(this);
                var enumerable = childObject as IEnumerable<GaBase>;
                if (enumerable != null)
                {
                    foreach (GaBase item in enumerable) {
                        str += item.GetHash();
                    }
                } else str += (childObject as string)  ?? "null" ;
            }
            return str;

        }
        /// <summary>
        /// Mark the current object as unchange ,Via _cleanhash
        /// </summary>
        public void MarkClean()
        {
            // Called after Load, both Fill overloads and a completed justSave. The stored hash is
            // the baseline that isDirty compares against.
            _cleanHash = GetHash();
        }
        /// <summary>
        /// determine if the object have been modified since the last save or the initial load 
        /// by comparing the output od gethash with first one of the loaded object 
        /// </summary>
        /// <returns></returns>
        public bool isDirty()
        {
            // _cleanHash starts as "". Any type with at least one column hashes to a non-empty
            // string, so a newly constructed object reports dirty until MarkClean runs.
            return (_cleanHash != GetHash());
        }
        /// <summary>
        /// Determing if the execution is insert or not based on the value of the key
        /// </summary>
        /// <param name="updateType"></param>
        private void SetCommandType(out DataCon.ExceCom updateType)
        {
            // Without key fields, the data column named as the identity column decides. A value of
            // "" or "0" means Insert; any other value means Update.
            if (gType.KeyFields.Count == 0)  // For the no primary key and no identity
            { 
                foreach (KeyValuePair<string, DBField> kv in gType.DataColumns) {
                    var  col = kv.Value ;
                    if (col.FieldName != gType.Table.IdentityColumn) continue;
                    if (col.GetValue(this).ToString()  == "" || col.GetValue (this).ToString() == "0")
                    {
                        updateType = DataCon.ExceCom.Insert;
                        return;
                    }
                    updateType = DataCon.ExceCom.Update;
                    return;
                }   
            }
            else foreach (DBField fi in gType.KeyFields)
                {
                    var val = fi.GetValue(this);
                    if (val == null) throw new Exception("Primary Key Value Cannot Be Null");
                    if (val.ToString()  == "" || fi.GetValue (this ).ToString() == "0")  updateType = DataCon.ExceCom.Insert; 
                    else updateType = DataCon.ExceCom.Update;
                    return;
                }
            // Reached when there are no key fields and no data column matches the identity column
            // name. justSave then builds the update statement.
            updateType = DataCon.ExceCom.Unspesified; //For the no primary key and no identity
        }
        protected void UpdateField(string fieldName, object value, DataCon dcn)
        {
            // Example: key Id=7 and field Status give "Update T Set Status = @Status Where  Id =
            // 7". Key values are written into the text; only the new value is a parameter.
            var stat = "Update " + gType.Table.TableName + " Set " + fieldName + " = @" + fieldName + "";
            stat += " Where ";
            string where = null;
            foreach (DBField pr in gType.KeyFields )
            {
                var val = pr.GetValue(this);
                // Keys that are null, empty or zero are left out of the condition. If every key is
                // left out, the exception below is thrown instead of updating the whole table.
                if (val != null && val.ToString() != "" && pr.GetValue(this).ToString() != "0")
                    where = where + (where == null ? " " : " and ") + pr.FieldName + " = " + val;
            }
            if (where == null)
                throw new Exception("The Key Field of the object is not set to update the " + fieldName + " with the value " + value);
            stat += where;
            // With no connection, the update runs through DbTools on the global connection string.
            // With one, its command text and parameters are overwritten and it is opened at
            // ReadCommitted. The caller is left to commit it.
            if (dcn == null) DbTools.ExecuteNonQuery(stat, DataCon.ConnectionString, new[] { DBLayer.GetParameter("@" + fieldName, value) });
            else
            {
                dcn.CommandText = stat;
                dcn.Parameters.Clear();
                dcn.Parameters.AddWithValue("@" + fieldName, value);
                dcn.Open(IsolationLevel.ReadCommitted);
                dcn.ExecuteNonQuery();
            }

        }
        protected void UpdateField(string fieldName, object value)
        {
            UpdateField(fieldName, value, null);
        }
        public virtual object Clone()
        {
            // Shallow copy: child collections, OvverideParmsCmd, DataHandler, the cached gType and
            // the _deleted flag are shared or carried over. Setting dirty makes the copy save even
            // though its hash matches the copied clean hash.
            var copy = (GaBase)this.MemberwiseClone();
            copy.dirty = true;
            return copy;
        }
        #region "Disposable"

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// Set to true only by BeginDbTxn when the caller supplies a connection, and never reset
        /// here. From then on Dispose, EndDbTxn and CommitDbTxn leave connections alone.
        /// </summary>
        Boolean savingConIsShard;
        protected void Dispose(Boolean disposing)
        {
            if (disposing)
            {
                // Only owned connections are torn down. OvverideParmsCmd is read through its
                // getter, which creates a command first if none exists.
                if (savingConIsShard == false)
                {
                    if (DbTxnConnection != null) EndDbTxn();
                    DbTxnConnection = null;
                    if (DataHandler != null) DataHandler.Dispose();
                    OvverideParmsCmd.Dispose();
                    
                }
            }
        }
        #endregion

        /// <summary>
        /// DbTxnConnection and IsBusyInDbTxn are set by BeginDbTxn and cleared by EndDbTxn.
        /// CheckDbTxnBusy validates both.
        /// </summary>
        DataCon DbTxnConnection;
        Boolean IsBusyInDbTxn;
        [NonSerialized]
        private GClassType _gType;

        protected internal virtual GClassType gType
        {
            // Metadata is fetched once per instance and cached. Because the field is not
            // serialized, it is fetched again after deserialization.
            get { return _gType ?? (_gType = GClassType.Get(this)); }
        }

        /// <summary>
        /// A null connection gets its own transaction, committed or rolled back inside fullSave. A
        /// supplied connection is used as is, and the caller must commit. Returns affected rows, or
        /// 0 when nothing was saved.
        /// </summary>
        public virtual int Save(DataCon dcon)
        {
            if (dcon == null) return fullSave();
                return justSave(dcon);
         }



         int fullSave()
        {
            // Repeats justSave's early exits so that no connection is opened for an object with
            // nothing to write.
            if (_deleted) return 0;
            var notDirty = !this.dirty ;
            if (!_markAsDeleted && notDirty) return 0; 
            var connection = new DataCon();
            try
            {
                var retval = this.justSave(connection);
                // Any reader still open on the connection is closed before Commit, which runs on
                // the same connection.
                if (connection.Rd != null)
                {
                    if (connection.Rd.IsClosed == false) connection.Rd.Close();
                    connection.Rd.Dispose();
                }
                connection.Commit();
                return retval  ;
            }
            catch (Exception)
            {
                // Rolls back everything written on this connection, including child rows, then
                // rethrows the original exception.
                connection.RollBack();
                throw;
            }
            finally
            {
                connection.Close();
                connection.Dispose();
            }                 
        }

        private List <IEnumerable<GaBase> > GetChildDirtyList()
        {
            // Adds each child collection that holds at least one dirty item, once. It also marks
            // this object dirty, so the parent row is rewritten whenever a child changes.
            var childDirty = new List<IEnumerable<GaBase>>();
            foreach (KeyValuePair<string ,FieldInfo> kv     in gType.ChildObjectFields )
            {
                var childObject = kv.Value.GetValue (this);
                if (childObject == null) continue;
                var enumerable = childObject  as IEnumerable<GaBase> ;
                if (enumerable == null) continue;
                foreach (var item in enumerable)
                {
                    if (item.dirty)
                    {
                        this.dirty = true;
                        childDirty.Add(enumerable);
                        break;  //No need to continue checking , because it's allready added
                    }

                }
            };
            return childDirty;
        }

        int justSave(DataCon dcon  )
        {
            if (this._deleted) return 0;
            // Must run before the dirty check. A parent whose own columns are unchanged still
            // saves when a child collection is dirty.
            var childDirty = GetChildDirtyList();

            var notDirty = !dirty;
            // A type with no mapped columns never saves, not even its children.
            if (gType.DataColumns .Count  == 0) return 0;
            if (!_markAsDeleted && notDirty) return 0;

            if (dcon == null) throw new ArgumentException("Connection was not set", "DCon");
            CurrentConnection = dcon;
            if (ValidateObject != null) ValidateObject();
            DataCon.ExceCom insOrUpd;
            SetCommandType(out insOrUpd);
            // The statement is built before AssignParameters runs. Building the update text also
            // records the timestamp column that the zero-row check below depends on.
            var statment = insOrUpd == DataCon.ExceCom.Insert ? InsertStatment : UpdateStatment;
            DataHandler = dcon;
            object identity = null;
            DbTools.AssignParameters(this, insOrUpd);
            dcon.Open(IsolationLevel.ReadCommitted);
            if (BeforeSaving != null) BeforeSaving(dcon, this.PrimaryKeyValues);
            var aff_rows = 0;
            // A delete leaves aff_rows at 0. Clearing the timestamp name stops that 0 from being
            // reported as a concurrency conflict.
            if (_markAsDeleted) { Delete(dcon, ""); timeStampFieldName = null; }
            else if (insOrUpd == DataCon.ExceCom.Insert)
            {
                identity = DbTools.ExecuteScaller(statment, dcon.GetParmaters(), DataCon.ConnectionString, dcon);
                // Example: an identity that AConv.ToInt reads as 42 counts as one row. DBNull
                // prints as "", so it also counts as one. A non-empty value converting to 0 or
                // less counts as zero.
                aff_rows = (AConv.ToInt(identity)  <= 0 && string.IsNullOrEmpty (identity.ToString ())==false ? 0 : 1);
            }
            else aff_rows = DbTools.ExecuteNonQuery(statment, DataCon.ConnectionString, dcon.GetParmaters(), dcon   );
            // Without an identity column the object sets its key itself (e.g. the ID of the account made for it), so before its first save the update finds no row: insert it.
            if (insOrUpd == DataCon.ExceCom.Update && aff_rows == 0 && string.IsNullOrEmpty(gType.Table.IdentityColumn) && !_markAsDeleted)
            {
                DbTools.AssignParameters(this, DataCon.ExceCom.Insert);
                aff_rows = DbTools.ExecuteNonQuery(InsertStatment, DataCon.ConnectionString, dcon.GetParmaters(), dcon);
            }

            if ((insOrUpd == DataCon.ExceCom.Insert && identity != null && (!(identity is DBNull)))) //If it is insert and the  object have identity
            {
                // Writes the generated identity back into the key, so the next save chooses the
                // update path.
                gType.SetPrimaryKey(this, identity);
            }
            else if (timeStampFieldName != null && aff_rows == 0)   //if table have TimeStamp and we update the table , and no row was affecteded, this mean data have been modified since you logadit 
                    throw new Exception("Data has been changed since you load it ");



            //Save Child Class   *********
            foreach (var   enumerable in  childDirty )
            {
                    //  method: pass the controller level to its child object
                foreach (var item in enumerable)
                    item.Save(dcon);
            }
            // Cleared before the Saving handlers run, then re-based by MarkClean, so isDirty
            // compares against the values just written.
            dirty = false;   //ONly if child class is marked as dirty , so it need to determine if their sved all their child
            if (Saving != null) Saving(dcon );

            MarkClean();
            return aff_rows;
        }

        protected void BeginDbTxn(ref DataCon dcn)
        {
            BeginDbTxn(ref dcn, IsolationLevel.ReadCommitted);
        }
        /// <summary>
        /// With no connection, a new one is opened at the given isolation level and returned
        /// through the ref parameter. A supplied connection is marked shared instead.
        /// </summary>
        protected void BeginDbTxn(ref DataCon dcn, IsolationLevel isoLVL)
        {
            IsBusyInDbTxn = true ;
            if (dcn == null)
            {
                dcn = new DataCon();
                dcn.Open (isoLVL);
            }
            else
            {
                savingConIsShard = true ;

            }

            DbTxnConnection = dcn;
            CurrentConnection = dcn;
        }
        /// <summary>
        /// The exception built by the busy check wraps the caller's exception through the ref
        /// parameter. The connection is rolled back even when it is shared.
        /// </summary>
        protected void RollBackDbTxn(Exception ex)
        {
            CheckDbTxnBusy(ref ex);
            if (DbTxnConnection != null)  DbTxnConnection.RollBack();
            EndDbTxn();
        }
        protected  void EndDbTxn()
        {
            CheckDbTxnBusy();
            // Only a connection created by BeginDbTxn is closed and disposed. IsBusyInDbTxn is
            // cleared in both cases.
            if (savingConIsShard == false && DbTxnConnection != null)
            {
                DbTxnConnection.Close();
                DbTxnConnection.Dispose();
                DbTxnConnection = null;
                CurrentConnection = null ;
            }
                IsBusyInDbTxn = false ;
         }
        protected void CommitDbTxn()
        {
            CheckDbTxnBusy();
            // A shared connection is not committed here. Its owner commits it.
            if (DbTxnConnection != null && savingConIsShard ==false)DbTxnConnection.Commit();
        }
        void CheckDbTxnBusy()
        {
            Exception ex = null;
            CheckDbTxnBusy(ref ex);
        }
        void  CheckDbTxnBusy( ref Exception  ex)
        {
            var message = "";
            // When both checks fail, the null-connection message replaces the no-transaction
            // message.
            if (IsBusyInDbTxn == false  )
                message = "Invalid call,while there is no db transaction in progress";
            if (this.DbTxnConnection == null )
                message = "Invalid call,while there is connection is null";

            if (message !="")
            if (ex != null)
            {
                // The caller's exception message is prefixed, and the original is kept as the
                // inner exception.
                message = ex.Message  + message;
                ex = new GADataAccessException(message   , ex);
            }
            else  ex = new GADataAccessException(message);

        }



        bool _dirty;
        /// <summary>
        /// Call to delete the current class based on the passed sql statment
        /// </summary>
        /// <param name="stWhere"></param>
        public virtual void Delete(DataCon dcon,String stWhere)
        {
            bool IsSharedCon;
            // CheckConnection may replace a null connection and reports whether the given one is
            // shared. That flag decides between Init and setting CommandText, and it is passed to
            // the commit and close helpers.
            APIBridge.CheckConnection(ref dcon, out IsSharedCon);
            if (_deleted ) return;
            var where = " Where ";
            if (stWhere != "")
            {
                //IF The user specified the whole where statment he needs only to set the parm ==> stWhere
                //Else ,the where statment will take a condition based on the keys which have value
                stWhere = stWhere.ToLower().Replace("where ", " ");
                where = " where " + stWhere;
            }
            else
            {
                foreach (DBField pr in gType.KeyFields)
                {
                    var val = pr.GetValue(this);
                    if (val != null && val.ToString() != "" && val.ToString() != "0")
                        where = where + (where == " Where " ? " " : " and ") + pr.FieldName + " = " + val;
                }
                // With no usable key, nothing is deleted, but the object is still flagged deleted
                // below.
                if (where == " Where ") where = "";
            }
            if (where != "")
            {
                var delStarment = "delete from " + gType.Table.TableName + where;
                if (IsSharedCon == false) dcon.Init(delStarment );
                else dcon.CommandText = delStarment  ;
                if (dcon.Connection.State != ConnectionState.Open) dcon.Open(IsolationLevel.Unspecified);
                // Parameters from OvverideParmsCmd are copied only when a custom where text
                // mentions '@', replacing any already on the connection.
                if (stWhere.IndexOf("@", StringComparison.Ordinal) != -1)
                {
                    dcon.Parameters.Clear();
                    foreach (SqlParameter prm in OvverideParmsCmd.Parameters)
                    {
                        dcon.Parameters.AddWithValue(prm.ParameterName, prm.Value);
                    }
                }
                dcon.ExecuteNonQuery();
                DataConExtension.Commit(dcon, IsSharedCon);
                DataConExtension.Close(dcon, IsSharedCon);
            }
          
            // Clearing the mark and the dirty flag stops a later Save from running again. _deleted
            // makes later Save and Delete calls return immediately.
            _deleted = true;
            _markAsDeleted = false;
            dirty = false ;
        }

        public virtual Boolean Load(String stWhere)
        {
            var where = " Where ";
            stWhere = stWhere ?? "";
            #region "Generating Selection Statment"
            if (stWhere != "")
            {
                // Handled the same way as in Delete: lowercased, with "where " stripped and then
                // re-added.
                stWhere = stWhere.ToLower().Replace("where ", " ");
                where = " where " + stWhere;
            }
            else
            {
                foreach (DBField pr in gType.KeyFields)
                {
                    var val = pr.GetValue(this);
                    if (val != null && val.ToString() != "" && val.ToString() != "0")
                        where = where + (where == " Where " ? " " : " and ") + pr.FieldName + " = " + val;
                }
                if (where == " Where ") where = "";
            }

            var stat = gType.Table.TableName + where;
            stat = "select " + SelectSql + " from " + stat;
            // Sized to the override command's parameter count. It is filled only when the where
            // text contains '@'.
            var prms = new IDataParameter[OvverideParmsCmd.Parameters.Count];
            if (stWhere.IndexOf("@") != -1)
            {
                var prmIndex = 0;
                foreach (SqlParameter prm in OvverideParmsCmd.Parameters)
                {
                    prms[prmIndex++] = DBLayer.GetParameter(prm.ParameterName, prm.Value);
                }
            }
            #endregion

            if (String.IsNullOrEmpty(SelectSql)) return false;
            var retval = true ;
            using (var red = DbTools.ExecuteReader(stat, prms, DataCon.ConnectionString))
            {
                // Check If there is no Data Found , I need to set the Return Value To ZERO , So in the case of Identy the return 
                //If found  SQL will retrun One Row
                var rowsaffected = false;
                // Every returned row overwrites the fields, so with several rows the last one
                // wins. Key fields are set first, then all data columns.
                while (red.Read())
                {
                    foreach (DBField col in gType.KeyFields)
                    {
                        col.SetValue (this,red[col.FieldName]);
                    }
                    foreach (KeyValuePair<string ,DBField> kv in gType.DataColumns) 
                    {
                        var dbc = kv.Value;
                        dbc.SetValue (this,red[dbc.FieldName]);
                    }
                    rowsaffected = true;
                }
                //I moved the CHECL To Outer Statment rather than #if, Because now the object 
                // have virtual properties and some logic For generating sql,
                // the object PK value may be 10 , Even if the sql retrun 0 rows
                if (!rowsaffected)
                {
                    // On no match, set keys are reset to 0, so a later Save picks the insert path
                    // instead of updating a missing row.
                    foreach (DBField pr in gType.KeyFields)
                    {
                        var val = pr.GetValue(this);
                        if (val != null && val.ToString() != "" && val.ToString() != "0") pr.SetValue (this, 0);
                    }
                    retval = false;
                }
                
            }
            // Marks the object clean whether or not a row was found.
            dirty = false ;
            MarkClean();
            return retval;
        }


        /// <summary>
        /// This Method Will be os object update via data row 
        /// </summary>
        /// <param name="reader"></param>
        protected internal virtual void Fill(IDataReader reader)
        {
            Fill(reader, false);
        }
        /// <summary>
        /// Case-insensitive linear search by column name. Returns -1 when the reader has no such
        /// column.
        /// </summary>
        private static int FindOrdinal(IDataReader reader, string name)
        {
            for (var i = 0; i < reader.FieldCount; i++)
                if (string.Equals(reader.GetName(i), name, StringComparison.OrdinalIgnoreCase)) return i;
            return -1;
        }
        protected internal virtual void Fill(IDataReader reader, Boolean CloseReader)
        {

            foreach (KeyValuePair<string ,DBField> kv in gType.DataColumns) 
            {
                var dbc = kv.Value;
                // Looks up by the DataColumns key, not by the field's FieldName. Columns missing
                // from the reader leave their fields unchanged.
                var index = FindOrdinal(reader, kv.Key);
                if (index > -1) dbc.SetValue(this, reader.GetValue(index));
            }

            // The reader is left open unless asked otherwise, so a caller can go on reading rows
            // and filling further objects.
            if (CloseReader)
                reader.Close();

            MarkClean();
        }
        /// <summary>
        /// This Method Will be os object update via data row 
        ///
        /// </summary>
        /// <param name="row"></param>
        protected internal virtual void Fill(DataRow row)
        {
            foreach (KeyValuePair<string, DBField> kv in gType.DataColumns)
            {
                var dbc = kv.Value;
                // DataColumnCollection.Contains ignores case. Columns missing from the row leave
                // their fields unchanged.
                if (row.Table.Columns.Contains(kv.Key))
                    dbc.SetValue(this, row[kv.Key]);
            }

            MarkClean();
        }

        #region IGaBase Members

        DataCon IGaBase.DataHandler
        {
            get { return this.DataHandler; }
            set { this.DataHandler = value ; }
        }

        #endregion

        #region IDbChanges Members

        /// <summary>
        /// The interface views forward to the protected dirty property, so they follow its sticky
        /// rule.
        /// </summary>
        Boolean IDbChanges.dirty
        {
            get { return dirty; }
            set { dirty = value ; }
        }

        #endregion
        #region IGaBase Members

        Boolean IGaBase.dirty
        {
            get
            {
                return dirty;
            }
            set
            {
                dirty = value;
            }
        }

        #endregion
        #region "Abstract Fields"

        protected internal virtual Boolean dirty
        {
            get
            {
                //retun true if this have auto___
                if (gType.HasAutoGenerated ) _dirty  = true;
                if (isDirty()) _dirty  = true;
                return _dirty;
            }
            set { _dirty = value; }
        }

        #endregion

        #region "Fields"

        /// <summary>
        /// Set by justSave and BeginDbTxn. Cleared by EndDbTxn only for a connection created by
        /// BeginDbTxn.
        /// </summary>
        protected DataCon CurrentConnection;

        #endregion

    }
}
