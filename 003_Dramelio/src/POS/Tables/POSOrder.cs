/*
 * Represents a point-of-sale order as a job case read from CurrentCases, with most members passing
 * straight through to JobCase. Duplicate builds an open copy with a derived ID and re-adds each
 * line item. Table, EmployeeName and TableName load on first read and are kept afterwards. Table
 * names also go into a static dictionary that every order shares under a lock, so each table's
 * name is normally fetched once and then reused.
 */
namespace Dramelio.POS.Tables
{
    using Dramelio.Common;
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using Dramelio.Data.Search;
    using Dramelio.Data.Tools;
    using Dramelio.Interfaces;
    using Dramelio.Invoices;
    using Dramelio.Model.Employees;
    using Dramelio.Order;
    using Dramelio.Order.OrderItems;
    using Dramelio.Payments;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Web.Script.Serialization;
    using System.Xml.Serialization;

    public class POSOrder : JobCase, IPOSOrder
    {
        /// <summary>
        /// Maps TableID to table name for all orders; it is created on the first TableName read and
        /// is only touched inside tableNamesLock.
        /// </summary>
        private static Dictionary<int, string> tableNames;
        private static readonly object tableNamesLock = new object();
        private string _EmployeeName;
        private string _TabName;
        private Table _table;

        public POSOrder()
        {
        }

        public POSOrder(int JobID, bool fetch, DataCon dcn) : base(JobID, fetch, dcn)
        {
        }

        public POSOrder Duplicate()
        {
            // The new ID is the old one with a leading 9, e.g. ID 42 becomes "942" and then 942.
            POSOrder newOrder = (POSOrder) Clone();
            string str = newOrder.ID.ToString();
            str = "9" + str;
            newOrder.ID = AConv.ToInt(Math.Round(AConv.ToDecimal(str)));
            newOrder.NewCase = true;
            newOrder.ArchiveID = 0;
            CaseItem item = null;
            // Each item is added again through Items.Add by line item, sub item, whole-number
            // quantity and this order's price list.
            foreach (CaseItem caseItem in this.Items)
            {
                item = caseItem;
                newOrder.Items.Add(item.LineItemID, item.SubItemID, AConv.ToInt(item.Qty), false, base.PriceListID);
            }
            newOrder.SetStatus(CaseStatus.Opened, "", null);
            return newOrder;
        }

        /// <summary>
        /// The override adds nothing but XmlIgnore, so XmlSerializer skips the payments.
        /// </summary>
        [XmlIgnore]
        public override CasePaymentCollection AppliedPayments
        {
            get
            {
                return base.AppliedPayments;
            }
        }

        [Browsable(false)]
        public AddressBook CandiateInfo
        {
            get
            {
                return base.CandiateInfo;
            }
        }

        protected override string CaseTable
        {
            get
            {
                return "CurrentCases";
            }
        }

        [XmlIgnore, ScriptIgnore, Browsable(false)]
        public override Dramelio.Clients.Client Client
        {
            get
            {
                return base.Client;
            }
        }

        /// <summary>
        /// ClientID, CloseDate and CreatorID override only to carry their DBField mappings; get and
        /// set go straight to the base.
        /// </summary>
        [DBField("ClientID", SqlDbType.Int, false)]
        public override int ClientID
        {
            get
            {
                return base.ClientID;
            }
            set
            {
                base.ClientID = value;
            }
        }

        public override string ClientName
        {
            get
            {
                return base.ClientName;
            }
            set
            {
                base.ClientName = value;
            }
        }

        [DBField("CloseDate", SqlDbType.DateTime, true)]
        public override DateTime CloseDate
        {
            get
            {
                return base.CloseDate;
            }
            set
            {
                base.CloseDate = value;
            }
        }

        [DBField("CreatorID", SqlDbType.Int, false)]
        public override int CreatorID
        {
            get
            {
                return base.CreatorID;
            }
            set
            {
                base.CreatorID = value;
            }
        }

        public string EmployeeName
        {
            get
            {
                // A null result from GetUserName is not kept, so the lookup runs again on the next
                // read.
                if (this._EmployeeName == null)
                {
                    this._EmployeeName = EmployeeCollection.GetUserName(this.CreatorID);
                }
                return this._EmployeeName;
            }
        }

        [ScriptIgnore]
        public override CaseEmployees Employees
        {
            get
            {
                return base.Employees;
            }
        }

        [ScriptIgnore]
        public override Dramelio.Invoices.InvoiceCollection Invoices
        {
            get
            {
                return base.Invoices;
            }
        }

        [Browsable(false)]
        public Table Table
        {
            get
            {
                // The Table is built once from the TableID of that moment and is not rebuilt if
                // TableID changes later.
                if (this._table == null)
                {
                    this._table = new Table(base.TableID);
                }
                return this._table;
            }
        }

        public string TableName
        {
            get
            {
                // Orders without a table (TableID 0) have no name and never touch the cache or the
                // database.
                if (base.TableID == 0)
                {
                    return null;
                }
                lock (tableNamesLock)
                {
                    if (tableNames == null)
                    {
                        tableNames = new Dictionary<int, string>();
                    }
                    if (tableNames.ContainsKey(base.TableID))
                    {
                        this._TabName = tableNames[base.TableID];
                    }
                    // On a cache miss the name is read from Tables and stored under its ID for
                    // every other order.
                    if (this._TabName == null)
                    {
                        this._TabName = DbTools.ExecuteScaller("Select TableName from Tables Where TableID = " + base.TableID).ToString();
                        tableNames[base.TableID] = this._TabName;
                    }
                }
                return this._TabName;
            }
        }
    }
}
