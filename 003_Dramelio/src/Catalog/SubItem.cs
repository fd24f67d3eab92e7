/*
 * Maps one row of the SubItems table to an object and back. It fills its fields by column position
 * from a data reader or a DataRow, and the order of columns in baseSelSQL must match those
 * positions. Save writes the item through the base class inside a transaction, then saves its
 * receipts if they were ever loaded. IsDefault reads and writes the default sub-item ID held by
 * the parent collection's own Parent. Static helpers look up a name, description or ID with their
 * own queries.
 */
using System;
using System.Data;
using System.Data.SqlTypes;

using System.Data.SqlClient;
using Dramelio.Data;
using Dramelio.Sync;
using Dramelio.Common;
using Dramelio.Data.Tools;
using Dramelio.Data.Attributes;
using Dramelio.Financial.Accounts;
using Dramelio.Order.OrderItems;

namespace Dramelio.Catalog
{
    [Serializable]
    [DBTable("SubItems", new string[] { "ID" }, "ID")]
    public class SubItem : SyncListBASE, Dramelio.Data.Tools.IQBListObject, Dramelio.Interfaces.IBaseAccount, IGaBase
    {


        private const string Suffix = "SubIt";
        // The collection that holds this item, given to the constructor. IsDefault goes through it
        // to Parent.Parent. When it is null, IsDefault reads false and setting it does nothing.
        private SubItemCollection Parent;
        // Built only on first access to Reciepts. Save skips receipts entirely while this is still
        // null.
        private SubItemReciepts _Reciepts;

        // The text columns take no NULL: an option saved with only a name and a price stores
        // the others empty.
        string sName = "";
        [DBField("name", System.Data.SqlDbType.VarChar, false)]
        public virtual string Name
        {
            get { return this.sName; }
            set { this.sName = value; }
        }


        int iID;
        [DBField("ID", System.Data.SqlDbType.Int, false, false)]
        [System.ComponentModel.Browsable(false)]
        public virtual int ID
        {
            get { return this.iID; }
            // Set by Fill. A value of 0 is treated as not yet stored, so IsLocked returns false
            // for it.
            protected set { this.iID = value; }
        }

        int iLineItemID;

        [System.ComponentModel.Browsable(false)]
        [DBField("LineItemID", System.Data.SqlDbType.Int, false)]
        public virtual int LineItemID
        {
            get { return this.iLineItemID; }
            set { this.iLineItemID = value; }
        }

        int iUnitMeasureID;

        // The only column Fill checks for NULL. On NULL the field keeps its previous value, which
        // is 0 on a new object.
        [DBField("UnitMeasureID", System.Data.SqlDbType.Int, true, false)]
        [System.ComponentModel.Browsable(false)]
        public virtual int UnitMeasureID
        {
            get { return this.iUnitMeasureID; }
            set { this.iUnitMeasureID = value; }
        }


        string sDescription = "";
        [DBField("Description", System.Data.SqlDbType.VarChar, false)]
        public virtual string Description
        {
            get { return this.sDescription; }
            set { this.sDescription = value; }
        }

        decimal dcPrice;
        [DBField("Price", System.Data.SqlDbType.Decimal, false)]
        public virtual decimal Price
        {
            get { return this.dcPrice; }
            set { this.dcPrice = value; }
        }


        string sAccountNumber = "";
        [DBField("Account", System.Data.SqlDbType.VarChar, false)]
        public virtual string AccountNumber
        {
            get { return this.sAccountNumber; }
            set { this.sAccountNumber = value;; }
        }

        bool bIsAvaliableOnline;
        [DBField("IsAvaliableOnline", System.Data.SqlDbType.Bit, false)]

        public virtual bool IsAvaliableOnline
        {
            get { return this.bIsAvaliableOnline; }
            set { this.bIsAvaliableOnline = value; }
        }

        string sMarketingText = "";

        [DBField("MarketingText", System.Data.SqlDbType.VarChar, false)]
        public virtual string MarketingText
        {
            get { return this.sMarketingText; }
            set { this.sMarketingText = value; }
        }

        string sMarketingNotes = "";
        [DBField("MarketingNotes", System.Data.SqlDbType.VarChar, false)]
        public virtual string MarketingNotes
        {
            get { return this.sMarketingNotes; }
            set { this.sMarketingNotes = value; }
        }

        int iSortOrder;

        [DBField("SortOrder", System.Data.SqlDbType.Int, false)]
        public virtual int SortOrder
        {
            get { return this.iSortOrder; }
            set { this.iSortOrder = value; }
        }
  
  
          
  
        // Reads by ordinal, following baseSelSQL: 0 ID through 9 SortOrder. Ordinals 10 and 11
        // (SyncStatus, SyncDate) are not read here, and 12 is UnitMeasureID. GetString throws on a
        // NULL text column, so it depends on those columns holding empty strings.
        public virtual void Fill(IDataReader reader)
        {
            this.ID = reader.GetInt32(0);
            this.LineItemID = reader.GetInt32(1);
            this.Name = reader.GetString(2);
            this.Description = reader.GetString(3);
            this.Price = reader.GetDecimal(4);
            this.AccountNumber = reader.GetString(5);
            this.MarketingText = reader.GetString(6);
            this.MarketingNotes = reader.GetString(7);
            this.IsAvaliableOnline = reader.GetBoolean(8);
            this.SortOrder = reader.GetInt32(9);

            if (!(reader.IsDBNull(12)))
                this.UnitMeasureID = reader.GetInt32(12);

        }


        // Uses the same ordinals as the reader overload. Convert.ToString turns a DBNull into an
        // empty string, but Convert.ToDecimal and Convert.ToBoolean throw on DBNull.
        protected internal virtual void Fill(System.Data.DataRow reader)
        {
            this.ID = AConv.ToInt(reader[0]);
            this.LineItemID = AConv.ToInt(reader[1]);
            this.Name = Convert.ToString(reader[2]);
            this.Description = Convert.ToString(reader[3]);
            this.Price = Convert.ToDecimal(reader[4]);
            this.AccountNumber = Convert.ToString(reader[5]);
            this.MarketingText = Convert.ToString(reader[6]);
            this.MarketingNotes = Convert.ToString(reader[7]);
            this.IsAvaliableOnline = Convert.ToBoolean(reader[8]);
            this.SortOrder = AConv.ToInt(reader[9]);
            if (!(AConv.IsDBNull(reader[12])))
                this.UnitMeasureID =AConv.ToInt( reader[12]);

        }
        public SubItem(SubItemCollection Prt)
        {
            Parent = Prt;
        }
        public virtual bool IsDefault
        {
            // Reads true only when both parents exist and DefaultSubItemID equals ID. For example,
            // with a default of 7 and ID 7 it reads true; with ID 8 it reads false.
            get { return Parent != null ? Parent.Parent != null ? Parent.Parent.DefaultSubItemID == this.ID ? true : false : false : false; }
            set
            {
                // Setting true makes this item the default. Setting false resets the default to 0
                // only if this item is the current default. So with a default of 7, setting false
                // on item 8 leaves 7 in place.
                if (Parent != null) if (Parent.Parent != null)
                {
                    if (value) Parent.Parent.DefaultSubItemID = this.ID;
                    else if (Parent.Parent.DefaultSubItemID == this.ID) Parent.Parent.DefaultSubItemID = 0;
                }
            }
        }


        Dramelio.Financial.Accounts.Account _account;
        public  virtual Dramelio.Financial.Accounts.Account Account
        {
            // Built from the ID as it stands at first access and reused after that. If ID changes
            // later, the cached Account still holds the old value.
            get { return this._account ?? (this._account = new Dramelio.Financial.Accounts.Account(this.ID)); }
        }

        public virtual SubItemReciepts Reciepts
        {
            // Created from the ID at first access. After that, Save keeps each receipt's
            // ParentSubItemID in line with this item.
            get { return this._Reciepts ?? (this._Reciepts = new SubItemReciepts(ID)); }

        }
         
        
        protected internal virtual string  AccountName
        {
            get { return this.Name; }
            set { this.Name = value; }
        }
        static string baseSelSQL
        {
            get
            {
                // The column order here defines the ordinals that both Fill overloads use.
                // Reordering or inserting columns shifts every index after the change.
                string sSt = " Select ID , LineItemID , Name , Description , Price , Account , MarketingText ,  marketingNotes , IsAvaliableOnline ";
                sSt += ",SortOrder , SyncStatus ,SyncDate ,UnitMeasureID From SubItems ";
                return sSt;
            }
        }
          // Failure is reported two ways: a non-empty ShowError after the query, or a thrown
          // exception. Both return false. ShowError is cleared first so that an earlier message
          // does not count as a failure.
          public  virtual bool  Delete()
           { try
            { Dramelio.Common.Services.ShowError = "";
              Dramelio.Common.Services.ExecuteQuery("Delete From SubItems where ID=" + ID);
                if (!string.IsNullOrEmpty(Dramelio.Common.Services.ShowError)) return false; 
            }
            catch (Exception) { return false; }
            return true;
           }
      
          
          public virtual bool IsLocked()
          {
              if (ID == 0) return false;
              // The item is locked when any row in the table named by
              // CaseItemCollection.GetTbName(true) refers to it through SubItemID.
              DataSet dsOrderItems = Dramelio.Common.Services.FillDataSet("SElect * from  " + CaseItemCollection.GetTbName (true) + "  where SubItemID=" + ID + " order by SortOrder", false);
              if (dsOrderItems.Tables[0].Rows.Count > 0) return true;
              return false;
          }

        public virtual bool Load(int sID)
        {

            Dramelio.Data.DataCon.ConnectionString = Dramelio.Data.DataCon.ConnectionString;

            // Returns true even when no row matches. In that case the fields keep their current
            // values.
            PopulateReader(baseSelSQL + " where ID = " + sID, null);

            return true;
        }
        // Returns the Name of the first row read, or an empty string when no row has that ID.
        public static string GetSubItemName(int ID)
        { using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select Name from SubItems where ID="+ID , null, Dramelio.Data.DataCon.ConnectionString))
                while (reader.Read())
                    return reader.GetString(0);
            return "";
        }
        public static int GetSubItemID(string Name,int LineItemID)
        {
            // The name is passed as a parameter, and a null name is searched as an empty string.
            // The line item ID is an int, so it is placed directly in the query text.
            IDataParameter[] parms = new IDataParameter[] { new SqlParameter("@Name", Name ?? "") };
            // When several sub-items of the line item share the name, the one with the lowest
            // SortOrder wins. The method returns 0 when none match.
            using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select ID from SubItems where LineItemID="+LineItemID+" and  Name=@Name  order by SortOrder", parms, Dramelio.Data.DataCon.ConnectionString))
                while (reader.Read())
                    return reader.GetInt32(0);
            return 0;
        }
        // Works like GetSubItemName but reads Description, returning an empty string when no row
        // matches.
        public static string GetSubItemDesc(int ID)
        {
            using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select Description from SubItems where ID=" + ID, null, Dramelio.Data.DataCon.ConnectionString))
                while (reader.Read())
                    return reader.GetString(0);
            return "";
        }
        public static SubItemCollection GetSumbItems(int lineItemID)
        {
            // Loads the whole LineItem with true as its second argument and hands back its SItems
            // collection.
            LineItem li = new LineItem(lineItemID, true);
            return li.SItems;
        }
        private void PopulateReader(string st, System.Data.SqlClient.SqlParameter[] parms)
        {
            // Calls Fill once for each row returned, so if the query returned several rows the
            // last one would win.
            using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader(st, parms, Dramelio.Data.DataCon.ConnectionString))
                while (reader.Read())
                    this.Fill(reader);

        }
        public virtual void Save()
        {
            // Passes a null connection. BeginDbTxn receives it by reference inside Save(DataCon).
            Save(null);
        }
        // Saves this row and then its loaded receipts in one transaction. Any exception rolls back
        // and is rethrown. EndDbTxn runs in every case, and 1 is returned whenever no exception
        // occurs.
        public virtual int Save(DataCon DCn)
        {
            try
            {
                this.BeginDbTxn(ref DCn);
                base.Save(DCn);
                if (_Reciepts != null)
                {
                    foreach (SubItemReciept reciept in _Reciepts)
                    {
                        // Each receipt is stamped after base.Save, so it carries the ID as it
                        // stands after this item's own save.
                        reciept.ParentSubItemID = this.ID;

                    }

                    _Reciepts.Save(DCn);
                }
                this.CommitDbTxn();
            }
            catch (Exception ex)
            {
                this.RollBackDbTxn(ex);
                throw;
            }
            finally
            {
                this.EndDbTxn();
            }

            return 1;

        }
    }
}
