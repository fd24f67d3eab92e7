/*
 * Holds the user-defined field values of one object, identified by an object code and an ID. Load
 * fills the list from a UdfItems-to-UDF join in sort order and marks the items clean. The title
 * indexer and Add(Title, Value) find items by title, ignoring case and surrounding spaces. Save
 * stamps each item with the collection's code and ID and saves it inside one transaction, unless
 * the caller supplies one.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Dramelio.Data;
using System.Collections;
using System.Linq;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Dramelio.Data.Tools;
using System.Xml.Serialization;

using Dramelio.Common;

#pragma warning disable 1591

namespace Dramelio.UserDefinedFields
{
	[Serializable()]
	[XmlRoot("UDFItems")]
    public class UDFItemCollection : GBindingList<UDFItem>, IList
    {
        private string _ObjectCode;
        private int _ObjectID;

        /// <summary>
        /// Loads at once only for a positive ObjectID; with 0 or less the list starts empty and can
        /// be filled with Add.
        /// </summary>
        public UDFItemCollection(string ObjectCode, int ObjectID  , DataCon dcn)
        {
            _ObjectCode = ObjectCode;
            _ObjectID = ObjectID;
            if (_ObjectID > 0) Load(_ObjectID , dcn);
        }

        public virtual string ObjectCode 
        {
            get 
            {
                return _ObjectCode;
            }
            set
            {
                _ObjectCode = value;
            }
        }

        /// <summary>
        /// Browsable(false) hides ObjectID from property grids and designers.
        /// </summary>
        [System.ComponentModel.Browsable(false)]
        public virtual int ObjectID 
        {
            get
            {
                return _ObjectID;
            }
            set
            {
                _ObjectID = value;
            }
        }
       
        /// <summary>
        /// Linear search that returns the first match, or null when none matches; a null Title
        /// throws.
        /// </summary>
        public UDFItem this[string Title]
        {
            get
            {
                for (int I = 0; I <= (Count - 1); I++)
                {
                    if ((Convert.ToString(base[I].Title.ToLower().Trim()) == Convert.ToString(Title.ToLower().Trim())))
                    {
                        return base[I];
                    }
                }

                return null;
            }
        }

       
        #region "DB Functions"
       
        public void Load(int ObjectID, DataCon dcn)
        {
            if (ObjectID <= 0) return;
            // ObjectCode is embedded with its single quotes doubled, so "O'K" becomes 'O''K';
            // ObjectID is an int and goes in as digits.
            string CSql = "select CA.UDfItemID, Da.Title, CA.UDFID, CA.Value, CA.ObjectID, Da.AttributeType , Da.SortOrder from UdfItems CA " + " Inner Join UDF Da on Ca.UDFID = DA.UDFID And DA.ObjectCode='" + (ObjectCode ?? "").Replace("'", "''") + "' Where ObjectID=" + ObjectID + " Order By SortOrder";

            IDataReader RS = DbTools.ExecuteReader(CSql, null, DataCon.ConnectionString, dcn, (dcn != null));
            try
            {
                // Clearing before reading makes Load replace the contents instead of adding to
                // them.
                this.Clear();
                while (RS.Read())
                {
                    UDFItem Itm = new UDFItem();
                    Itm.Fill(RS);
                    // These fallbacks fill the title, sort order and field ID from the row when
                    // Fill left them empty or zero.
                    if (string.IsNullOrEmpty(Itm.Title.Trim())) { Itm.Title = (string)RS["title"]; }
                    if (Itm.SortOrder == 0) Itm.SortOrder = (int)RS["sortorder"];
                    Itm.ObjectCode = this.ObjectCode;
                    if (Itm.UDfID == 0) Itm.UDfID = (int)RS["UDFID"];
                    // Freshly loaded values count as unchanged.
                    Itm.dirty = false;
                    Add(Itm);
                }

                _ObjectID = ObjectID;
                RS.Close();
            }
            catch (Exception)
            {
                // The reader is closed on both paths, here before the error is rethrown.
                RS.Close();
                throw;
            }
        }

        public void Save(DataCon dcon)
        {
            if (string.IsNullOrEmpty(this.ObjectCode)) throw new Exception("Object Code cannot be null or empty for UDF Items");
            if (this.ObjectID == 0) throw new Exception("Object ID can not be zero for UDF Items");

            // True when the caller supplied the connection; the caller then owns the transaction,
            // and this method neither commits, rolls back nor ends it.
            bool bTXnMode = (dcon != null);
            base.BeginDbTxn(ref dcon);
            try
            {
                foreach (UDFItem itms in this)
                {
                    // Items titled exactly "DELETED" are skipped and not saved.
                    if (itms.Title != "DELETED")
                    {
                        itms.ObjectID = this.ObjectID;
                        itms.ObjectCode = this.ObjectCode;
                        itms.Save(dcon);
                        itms.dirty = false;
                    }
                }

                if (!bTXnMode) base.CommitDbTxn();
            }
            catch (Exception ex)
            {
                if (!bTXnMode) base.RollBackDbTxn(ex);
                throw ex;
            }
            finally
            {
                if (!bTXnMode) base.EndDbTxn();
            }



        }
        #endregion
      
        public UDFCollection GetAttributesList()
        {
            return UDF.GetObjectAttributes(this.ObjectCode);
        }

        /// <summary>
        /// Updates the first item whose title matches, ignoring case and surrounding spaces, or
        /// else creates one; only a new item is appended. The stored title becomes Title as passed,
        /// and the field ID is looked up from ObjectCode and Title on each call.
        /// </summary>
        public void Add(string Title , string Value)
        {
            UDFItem udI = null; 
            bool exist = false; ;
            for (int I = 0; I <= (Count - 1); I++)
            {
                if ((Convert.ToString(base[I].Title.Trim().ToLower()) == Convert.ToString(Title.Trim().ToLower())))
                {
                    udI = base[I] ; 
                    exist = true;
                    break ; 
                }
            }
            if (udI == null)
            {
                udI = new UDFItem() ;
            }
            udI.Value = Value;
            udI.Title = Title;
            udI.UDfID = UDF.GetAttributeID(this.ObjectCode  , Title);
            udI.ObjectID = this.ObjectID;
            if(!exist)
            base.Add(udI);
        }
        public virtual string ToString(string Sep = "<br/>")
        {
            string OutPut = "";
            for(int I = 0 ; I <= this.Count-1 ; I++)
            {
                OutPut = OutPut + this[I].Title + " : " + this[I].Value ;
                OutPut = OutPut + Sep;
             }
            // Cuts off the final separator. Example: one item "A"/"1" with "<br/>" gives "A :
            // 1<br/>" (10 chars, more than 6), trimmed to "A : 1"; an empty list stays "".
            if (OutPut.Length > Sep.Length + 1)
              OutPut = OutPut.Substring(0, OutPut.Length - Sep.Length)  ;
              return OutPut;
            }
    }




}
#pragma warning restore 1591
