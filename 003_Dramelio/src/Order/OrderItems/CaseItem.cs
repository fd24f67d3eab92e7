/*
 * Represents one line of a case mapped onto its table column by column through the DBField
 * attributes, and fills it from a data reader, a DataRow or an XML node. Each fill records which
 * mapped columns the source lacked, together with their values right after the fill, so that Save
 * can complete those columns before writing the row back. The type, name, category and account
 * come from the joined select when it held them, and otherwise from the LineItem, which is loaded
 * on first use. Changing Qty, ExtendedPrice or Status raises ValueChanged. Save stamps a new line,
 * keeps CaseID in step with the parent case, then saves the modifiers under the line's ID.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Xml;
using System.Xml.Serialization;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Interfaces;
using Dramelio.Pricing;

namespace Dramelio.Order.OrderItems
{
    /// <summary>
    /// One line of a case: a menu item (LineLineItem), its sub-item, quantity and price, saved in
    /// CurrentCaseItems (an archived case is not changed, CaseItemCollection.Validate). A line's
    /// modifiers are its Children, rows whose ParentID is the line's ID; a top-level line has no
    /// ParentID (NULL).
    /// </summary>
    [Serializable]
    [XmlRoot("CaseItem")]
    [DBTable("CurrentCaseItems", new string[] { "ID" }, "ID")]
    public class CaseItem : TORVARABase, ICaseItem
    {
        // ValueChanged fires only when Qty, ExtendedPrice or Status really changes, because the
        // setters return early when the new value equals the old one.
        public delegate void ValueChangedEventHandler(CaseItem Item);
        // The event's backing field is left out of serialization, so subscribers are not carried
        // along with a serialized line.
        [field: NonSerialized]
        public event ValueChangedEventHandler ValueChanged;

        // This can be null; GetItemPrice then prices for client 0, and Save leaves CaseID as it
        // is.
        private JobCase _ParentCase;
        internal CaseItemCollection _Children;
        // Not serialized; after deserialization LineLineItem loads it again from _LineItemID when
        // it is next read.
        [NonSerialized]
        private LineItem _LineLineItem;
        private int _LineItemID;
        private decimal _Qty;
        private decimal _ExtendedPrice;
        private ObjectStatus _Status;
        private string _DisplayName;
        // Read with the line in the joined selects (CaseTotalItemCollection); else taken from
        // LineLineItem.
        private LineItemType? _Type;
        private string _Name;
        private int? _CategoryID;
        private string _Account;
        // The columns the select the line was read with did not hold (CaseItemCollection reads
        // only some); they are read before the line is written back.
        [NonSerialized]
        private System.Collections.Generic.HashSet<string> _Missing;
        [NonSerialized]
        private System.Collections.Generic.Dictionary<string, object> _MissingAsRead;

        // CaseID is copied from the case at once; if the case has no ID yet, Save corrects it once
        // the case has one.
        public CaseItem(JobCase ParentCase)
        {
            this.ParentCase = ParentCase;
            if (ParentCase != null) CaseID = ParentCase.ID;
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; protected set; }

        /// <summary>
        /// The line this one is a modifier of, 0 for a top-level line.
        /// </summary>
        public virtual int ParentID { get; set; }

        /// <summary>
        /// ParentID as stored: NULL for a top-level line.
        /// </summary>
        [DBField("ParentID", SqlDbType.Int, true)]
        [Browsable(false), XmlIgnore]
        public virtual object ParentIDValue
        {
            // A top-level line has ParentID 0, and the getter turns that into null so the column
            // stores NULL.
            get { return ParentID == 0 ? null : (object)ParentID; }
            set { ParentID = AConv.ToInt(value); }
        }

        [DBField("LineItemID", SqlDbType.Int, false)]
        public virtual int LineItemID
        {
            get { return _LineItemID; }
            set
            {
                // Only the cached LineItem is dropped; _Type, _Name, _CategoryID and _Account read
                // with the line still take precedence over the new item's values.
                if (_LineItemID != value) _LineLineItem = null;
                _LineItemID = value;
            }
        }

        [DBField("SubItemID", SqlDbType.Int, false)]
        public virtual int SubItemID { get; set; }

        [DBField("Qty", SqlDbType.Decimal, false)]
        public virtual decimal Qty
        {
            get { return _Qty; }
            set
            {
                // Returning early on an equal value keeps ValueChanged from firing on assignments
                // that change nothing.
                if (_Qty == value) return;
                _Qty = value;
                RaiseValueChanged();
            }
        }

        [DBField("Price", SqlDbType.Decimal, false)]
        public virtual decimal ExtendedPrice
        {
            get { return _ExtendedPrice; }
            set
            {
                if (_ExtendedPrice == value) return;
                _ExtendedPrice = value;
                RaiseValueChanged();
            }
        }

        [DBField("ItemStatus", SqlDbType.Int, false)]
        public virtual ObjectStatus Status
        {
            get { return _Status; }
            set
            {
                if (_Status == value) return;
                _Status = value;
                RaiseValueChanged();
            }
        }

        /// <summary>
        /// The name printed for the line; the item's name while none is set.
        /// </summary>
        [DBField("DisplayName", SqlDbType.VarChar, true)]
        public virtual string DisplayName
        {
            // An empty name counts as unset, so a line stored with "" prints the item's name.
            get { return string.IsNullOrEmpty(_DisplayName) ? Name : _DisplayName; }
            set { _DisplayName = value; }
        }

        [DBField("BillCode", SqlDbType.VarChar, true)]
        public virtual string BillCode { get; set; }

        [DBField("Billed", SqlDbType.Bit, false)]
        public virtual bool Billed { get; set; }

        [DBField("GuestNumber", SqlDbType.Int, false)]
        public virtual int GuestNumber { get; set; }

        [DBField("AddDate", SqlDbType.DateTime, false)]
        public virtual DateTime AddDate { get; set; }

        [DBField("CreatorID", SqlDbType.Int, false)]
        public virtual int CreatorID { get; set; }

        [DBField("ExtraDesc", SqlDbType.VarChar, true)]
        public virtual string ExtraDesc { get; set; } = "";

        [DBField("LineItemDesc", SqlDbType.VarChar, true)]
        public virtual string LineItemDesc { get; set; }

        [DBField("SubItemDesc", SqlDbType.VarChar, true)]
        public virtual string SubItemDesc { get; set; }
        #endregion

        #region Properties
        [Browsable(false), XmlIgnore]
        public virtual JobCase ParentCase
        {
            get { return _ParentCase; }
            internal set { _ParentCase = value; }
        }

        [Browsable(false), XmlIgnore]
        public virtual LineItem LineLineItem
        {
            get { return _LineLineItem ?? (_LineLineItem = new LineItem(LineItemID, true)); }
        }

        public virtual LineItemType Type
        {
            // The value from the joined select wins; the item is loaded only when the select did
            // not hold the column.
            get { return _Type ?? LineLineItem.Type; }
        }

        public virtual string Name
        {
            get { return _Name ?? LineLineItem.Name; }
        }

        public virtual int CategoryID
        {
            get { return _CategoryID ?? LineLineItem.CategoryID; }
        }

        public virtual string Account
        {
            get { return _Account ?? LineLineItem.AccountNumber; }
        }

        public virtual string Description
        {
            get { return LineLineItem.Description; }
        }

        public virtual decimal BasePrice
        {
            get { return LineLineItem.BasePrice; }
        }

        public virtual string SubItemName
        {
            // With no sub-item (0 or less) this is empty and no lookup is made.
            get { return SubItemID > 0 ? SubItem.GetSubItemName(SubItemID) : ""; }
        }

        public virtual decimal Quantity
        {
            get { return Qty; }
            set { Qty = value; }
        }

        public virtual decimal Amount
        {
            // ExtendedPrice is a unit price here: 2.50 with Qty 4 gives an Amount of 10.00.
            get { return ExtendedPrice * Qty; }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseItemCollection Children
        {
            // The collection is created on first read. Save and SetCaseID test _Children directly,
            // so a line whose modifiers were never touched does not create one.
            get { return _Children ?? (_Children = new CaseItemCollection(ParentCase)); }
        }
        #endregion

        #region Methods
        private void RaiseValueChanged()
        {
            if (ValueChanged != null) ValueChanged(this);
        }

        // Moves the line and, recursively, any modifiers already held to another case.
        public virtual void SetCaseID(int NewCaseID)
        {
            CaseID = NewCaseID;
            if (_Children != null)
                foreach (CaseItem child in _Children) child.SetCaseID(NewCaseID);
        }

        /// <summary>
        /// Prices the line from a price list (0: the list the GetItemPrice procedure picks for
        /// now) for the case's client.
        /// </summary>
        public virtual void GetItemPrice(int PriceListID)
        {
            // A line without a case is priced for client 0, and Qty is converted to an integer
            // before the lookup.
            int clientID = ParentCase != null ? ParentCase.ClientID : 0;
            ExtendedPrice = PriceList.GetPrice(clientID, LineItemID, SubItemID, AConv.ToInt(Qty), PriceListID);
        }

        /// <summary>
        /// Two lines are the same when they sell the same item and sub-item at the same price and
        /// status to the same guest, with the same text and bill, and neither has modifiers: a
        /// collection adding with NoDuplication then adds the quantity to the line it has.
        /// </summary>
        public virtual bool Equals(CaseItem other)
        {
            // A null ExtraDesc and an empty one count as equal, but BillCode is compared as it
            // stands, so null and "" differ there.
            if (other == null) return false;
            if (ReferenceEquals(this, other)) return true;
            return LineItemID == other.LineItemID && SubItemID == other.SubItemID
                && ExtendedPrice == other.ExtendedPrice && GuestNumber == other.GuestNumber
                && Status == other.Status && (ExtraDesc ?? "") == (other.ExtraDesc ?? "")
                && BillCode == other.BillCode
                && (_Children == null || _Children.Count == 0) && (other._Children == null || other._Children.Count == 0);
        }

        public new virtual CaseItem Clone()
        {
            return (CaseItem)base.Clone();
        }

        /// <summary>
        /// A copy of the line (and its modifiers) for another case.
        /// </summary>
        public virtual CaseItem Clone(IJobCase NewCase)
        {
            // Clearing ValueChanged keeps the original's subscribers from hearing about changes
            // made to the copy.
            CaseItem copy = Clone();
            copy.ValueChanged = null;
            copy.ParentCase = NewCase as JobCase;
            copy.CaseID = NewCase != null ? NewCase.ID : 0;
            // The modifiers are cloned for the new case only when the line already holds them.
            if (_Children != null) copy._Children = _Children.Clone(NewCase);
            return copy;
        }

        public virtual void Fill(IDataReader reader, bool CloseReader)
        {
            // FillFields returns the mapped columns that the reader lacked; the loop below then
            // reads the aliased columns used by the joined selects.
            _Missing = this.FillFields(reader);
            for (int i = 0; i < reader.FieldCount; i++)
            {
                object value = reader.GetValue(i);
                // A NULL column is skipped, so the cached descriptive fields stay null and fall
                // back to LineLineItem.
                if (value is DBNull) continue;
                switch (reader.GetName(i).ToLower())
                {
                    // The joined selects deliver the line's own ID and creator under these
                    // aliases, so finding them takes those columns off the missing list.
                    case "caseitemid": ID = AConv.ToInt(value); _Missing.Remove("ID"); break;
                    case "caseitemcreatorid": CreatorID = AConv.ToInt(value); _Missing.Remove("CreatorID"); break;
                    case "lineitemtype": _Type = (LineItemType)AConv.ToInt(value); break;
                    case "caseitemname": _Name = value.ToString(); break;
                    case "categoryid": _CategoryID = AConv.ToInt(value); break;
                    case "account": _Account = value.ToString(); break;
                }
            }
            // The reader is closed only on request, and only after every column has been read.
            if (CloseReader) reader.Close();
            // The missing columns' values are captured as they stand after the fill, and MarkClean
            // keeps the fill itself from counting as a change.
            _MissingAsRead = this.Values(_Missing);
            MarkClean();
        }

        public virtual void Fill(DataRow row)
        {
            base.Fill(row);
            // The set ignores case, the same as the reader's column names after ToLower.
            _Missing = new System.Collections.Generic.HashSet<string>(StringComparer.OrdinalIgnoreCase);
            foreach (System.Reflection.PropertyInfo prop in GetType().GetProperties())
            {
                Attribute[] fields = Attribute.GetCustomAttributes(prop, typeof(DBField));
                // Each mapped property whose column is absent from the table is added to the
                // missing list.
                if (fields.Length > 0 && !row.Table.Columns.Contains(((DBField)fields[0]).FieldName)) _Missing.Add(((DBField)fields[0]).FieldName);
            }
            // CaseID is never completed from the database, because Save sets it from the parent
            // case.
            _Missing.Remove("CaseID");
            if (row.Table.Columns.Contains("CaseItemID") && !AConv.IsDBNull(row["CaseItemID"])) { ID = AConv.ToInt(row["CaseItemID"]); _Missing.Remove("ID"); }
            if (row.Table.Columns.Contains("CaseItemCreatorID") && !AConv.IsDBNull(row["CaseItemCreatorID"])) { CreatorID = AConv.ToInt(row["CaseItemCreatorID"]); _Missing.Remove("CreatorID"); }
            _MissingAsRead = this.Values(_Missing);
            MarkClean();
        }

        /// <summary>
        /// Fills the line from the attributes of its node; the nodes beside it whose ParentID is
        /// this line's ID become its modifiers.
        /// </summary>
        public virtual void Fill(XmlNode node, XmlNodeList nodes)
        {
            // Only writable DBField properties that have an attribute of the same name are set;
            // other properties keep their values.
            foreach (System.Reflection.PropertyInfo prop in GetType().GetProperties())
            {
                Attribute[] fields = Attribute.GetCustomAttributes(prop, typeof(DBField));
                if (fields.Length == 0 || !prop.CanWrite) continue;
                XmlAttribute attr = node.Attributes[((DBField)fields[0]).FieldName];
                if (attr == null) continue;
                // Enums are read from their integer text. The object-typed ParentIDValue receives
                // the raw string. Everything else is converted with the invariant culture, so
                // Qty="1.5" gives 1.5 whatever the locale.
                if (prop.PropertyType.IsEnum)
                    prop.SetValue(this, Enum.ToObject(prop.PropertyType, AConv.ToInt(attr.Value)), null);
                else if (prop.PropertyType == typeof(object))
                    prop.SetValue(this, attr.Value, null);
                else
                    prop.SetValue(this, Convert.ChangeType(attr.Value, prop.PropertyType, System.Globalization.CultureInfo.InvariantCulture), null);
            }
            // A line with ID 0 collects no modifiers. Each modifier fills itself from the same
            // node list, so nested modifiers are collected recursively.
            if (nodes != null && ID != 0)
                foreach (XmlNode child in nodes)
                {
                    XmlAttribute parent = child.Attributes["ParentID"];
                    if (parent == null || AConv.ToInt(parent.Value) != ID) continue;
                    CaseItem childItem = new CaseItem(ParentCase);
                    childItem.Fill(child, nodes);
                    Children.BaseAdd(childItem);
                }
            // Marked clean so that loading from XML does not count as an edit.
            MarkClean();
        }

        /// <summary>
        /// A new line is stamped with the time and the current user; its modifiers are saved after
        /// it, under its ID.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            // Only a new line is stamped, and only where AddDate or CreatorID is still unset; no
            // creator is set when there is no current user.
            if (ID == 0)
            {
                if (AddDate == DateTime.MinValue) AddDate = DateTime.Now;
                if (CreatorID == 0 && Services.CurrentUser != null) CreatorID = Services.CurrentUser.ID;
            }
            // This covers lines created before their case was saved, which still carry the case's
            // old ID of 0.
            if (ParentCase != null && ParentCase.ID > 0 && CaseID != ParentCase.ID) CaseID = ParentCase.ID;
            // Missing columns are completed only for an existing, changed row. Clearing _Missing
            // afterwards means this happens once per fill.
            if (ID > 0 && _Missing != null && _Missing.Count > 0 && dirty)
            {
                _Missing.Remove("CaseID");
                this.CompleteFields(TableName, "ID", ID, this.Unchanged(_MissingAsRead), dcon);
                _Missing = null;
            }
            // The line is saved first, so a new line has its ID before its modifiers take that ID
            // as ParentID.
            int ret = base.Save(dcon);
            // Modifiers are saved when there are some, or when the collection reports Dirty even
            // though none are left.
            if (_Children != null && (_Children.Count > 0 || _Children.Dirty))
            {
                foreach (CaseItem child in _Children) child.ParentID = ID;
                _Children.Save(CaseID, dcon, false);
            }
            return ret;
        }
        #endregion
    }
}
