/*
 * Holds the billable line items of one job case for a given bill code, along with that case's
 * system-status total rows. The Load overloads build SQL on baseSelectSQL and pass the readers to
 * the base class's LoadItems or LoadChildrensItems, and each load clears the cached totals.
 * TotalItems fills that cache lazily, either from invoice financial settings when the case has no
 * ID yet or from stored system-item rows. Save writes the totals only if they were built.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Catalog;
using System.Data;

using Dramelio.Data.Tools;
using Dramelio.Financial;
using Dramelio.Common;
using Dramelio.Order.OrderItems;
using Dramelio.Templates;
using Dramelio.Interfaces;

namespace Dramelio.Order
{
    [Serializable]
    [XmlRoot("InvoiceItems")]
    public class InvoiceItems : CaseItemCollection
    {
        public InvoiceItems(JobCase prt)
            : base(prt)
        {
        }
        public InvoiceItems() : base(null)
        {
        }

        /// <summary>
        /// Cached totals; null means they are built on the next TotalItems read.
        /// </summary>
        CaseTotalItemCollection _TotalItems = null;
        private FinancialSettingCollection _totals;

        /// <summary>
        /// The settings load once with ToInvoice, but GetTotals runs on every read, so each read
        /// uses the current ParentCase.
        /// </summary>
        private List<ItemObject> Totals
        {
            get
            {
                if (_totals == null)
                {
                    _totals = new FinancialSettingCollection();
                    _totals.Load(SettingApplyType.ToInvoice);
                }
                return _totals.GetTotals(ParentCase, null);
            }

        }
        public virtual CaseTotalItemCollection TotalItems
        {
            get
            {
                if (_TotalItems == null)
                {
                    _TotalItems = new CaseTotalItemCollection(ParentCase);
                    // An ID of 0 means the case has no stored rows yet, so the totals come from
                    // the invoice settings instead of the database.
                    if (ParentCase.ID == 0)
                    {
                        for (int i = 0; i <= Totals.Count - 1; i++)
                        {
                            CaseItem cit = new CaseItem(ParentCase);
                            // The setting's type becomes a LineItemType, and the default catalog
                            // item for that type supplies LineItemID.
                            LineItemType itType = (LineItemType)(Totals[i].theType.ToInt());
                            cit.LineItemID = ItemsCollection.GetDefaultItem(itType).ID;
                            cit.DisplayName = Totals[i].theName;
                            cit.ExtendedPrice = Totals[i].theValue.ToDecimal();
                            cit.Status = ObjectStatus.SystemItem;
                            _TotalItems.Add(cit);
                        }
                    }
                    else
                    {
                        _TotalItems.Load(" where    caseID=" + ParentCase.ID + " and   cit.ITemstatus = " 
                            + (int)ObjectStatus.SystemItem, null);
                    }
                }
                return _TotalItems;
            }
        }
        public bool Load(int CaseID, string BillCode, DataCon DBHandler = null)
        {
            // True when the caller supplies a handler, false when one is created below; the flag
            // is passed to ExecuteReader.
            bool WithoutTransaction = true;;
            int l_CaseID = CaseID;
            // A CaseID of 0 falls back to the parent's ID; if ParentCase is also null, the queries
            // run with 0.
            if (CaseID == 0 && ParentCase != null)
            {
                l_CaseID = ParentCase.ID;
            }
            if (ParentCase == null)
            {
                ParentCase = JobCaseDataSource.Load(CaseID, DBHandler);
            }
            // Top-level rows (no ParentID) are read first, then child rows through
            // LoadChildrensItems; both queries skip voided and system items.
            string sql = baseSelectSQL + "  where cit.ParentID IS NULL and caseID=" + l_CaseID + "  and BillCode='" + SqlQuote(BillCode)
                + "' and  Cit.ItemStatus <> " + (int)ObjectStatus.Voided + " and cit.ITemstatus <> " + (int)ObjectStatus.SystemItem;
            if (DBHandler == null)
            {
                WithoutTransaction = false;
                DBHandler = new DataCon(DataCon.ConnectionString);
            }
            using (IDataReader dr = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DBHandler, WithoutTransaction))
            {
                LoadItems(dr);
            }
            sql = baseSelectSQL + "  where cit.ParentID IS not NULL and caseID=" + l_CaseID + "  and BillCode='" + SqlQuote(BillCode)
                + "' and  Cit.ItemStatus <> " + (int)ObjectStatus.Voided + " and cit.ITemstatus <> " + (int)ObjectStatus.SystemItem;
            using (IDataReader dr = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DBHandler, WithoutTransaction))
            {
                LoadChildrensItems(dr);
            }
            // Clearing the cache makes the next TotalItems read reflect the reloaded case.
            _TotalItems = null;
            return true;
        }
        public virtual bool Load(int CaseID, string BillCode, int ParentID, DataCon DBHandler = null)
        {
            bool _WithoutTransaction = true;
            // ParentCase must be set because its ID is read here; the CaseID argument is used only
            // when that ID is 0.
            string sql = baseSelectSQL + "   where caseID=" + (ParentCase.ID != 0 ? ParentCase.ID : CaseID) + " and BillCode='" + SqlQuote(BillCode) + "' and Cit.ItemStatus <> " + (int)ObjectStatus.Voided
                + " and cit.ITemstatus <> " + (int)ObjectStatus.SystemItem;
            // Limits the rows to direct children of ParentID, which are loaded with LoadItems.
            sql = sql + " And Cit.ParentID =" + ParentID;
            if (DBHandler == null)
            {
                _WithoutTransaction = false;
                DBHandler = new DataCon(DataCon.ConnectionString);
            }

            using (IDataReader dr = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DBHandler, _WithoutTransaction))
            {
                LoadItems(dr);
            }
            _TotalItems = null;
            return true;
        }


        public virtual void Save(int CaseID, DataCon dbhandler)
        {
            // Nothing is saved unless TotalItems was read after the last Load.
            if (_TotalItems != null)
            {
                _TotalItems.Save(CaseID, dbhandler);
            }
        }

        /// <summary>
        /// Doubles single quotes, so O'Neil becomes O''Neil; a null value concatenates as empty
        /// text, giving BillCode=''.
        /// </summary>
        private static string SqlQuote(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }
    }
}
