/*
 * Holds one job case's line items, read from CaseItems joined with LineItems, and totals them by
 * line-item type. Load(int) builds a filter on the parent case that leaves out voided and system
 * items. Load(string) appends that filter to the base query and creates a connection when none is
 * given. LoadItems turns each reader row into a clean CaseItem. Save rewrites the case's
 * system-item rows from the items in memory.
 */
using System;
using System.Collections;
using Dramelio.Common;
using System.Xml.Serialization;
using System.Collections.Generic;
using Dramelio.Data;
using Dramelio.Order.OrderItems;
using Dramelio.Catalog;
using Dramelio.Interfaces;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Data.Extensions;
using Dramelio.Order;
using Dramelio.Common;
using Dramelio.Data;
namespace Dramelio.Order
{

	[Serializable, XmlRoot("CaseTotalItems")]
	public class CaseTotalItemCollection : List<ICaseItem>
	{
		private JobCase parentCase;
		private bool waitLoading;
		private ArrayList RemovedCaseItems = new ArrayList();

		private string baseSelectSQL = "Select Cit.AddDate ,Cit.CaseID ,Cit.ParentID, Cit.LineItemDesc , Cit.ExtraDesc , Lit.Account , " + "Cit.Qty , Cit.BillCode , Cit.Billed , Cit.SubItemDesc , Cit.Price ," + "Cit.SubItemID, Cit.CreatorID CaseItemCreatorID,Cit.DisplayName ," + "lit.Type LineItemType ,  Lit.CategoryID ,Cit.ItemStatus, Cit.ID CaseItemID ,   " + "LineItemID , Lit.Name  CaseItemName , Lit.MarketingNotes , Lit.MarketingText from CaseItems  Cit Inner Join LineItems Lit On Lit.ID = Cit.LineItemID";

		public CaseTotalItemCollection(JobCase prt)
		{
			parentCase = prt;
		}
		#region Propeties
		public decimal NetTotal {
			get { return GetTotalByType(LineItemType.NetTotalItem); }
		}
		public decimal SubTotal {
			get { return GetTotalByType(LineItemType.SubTotalItem); }
		}
		#endregion
		#region Methods
		public virtual bool Load(int CaseID, DataCon DBHandler = null)
		{
			// The argument only decides whether to load; the filter uses the parent case's ID. A
			// zero argument loads nothing and returns true.
			if (CaseID != 0)
				return Load(" where   CaseID=" +this.parentCase.ID+ " and  Cit.ItemStatus <> " + (int)ObjectStatus.Voided + " and cit.ITemstatus <> " + (int)ObjectStatus.SystemItem, DBHandler);
			else
				return true;
		}

		public virtual void Remove(CaseItem it)
		{
			base.Remove(it);
			RemovedCaseItems.Add(it);

		}

		/// <summary>
		/// Removes through the base list one item at a time, so unlike Remove these items are not
		/// recorded in RemovedCaseItems.
		/// </summary>
		public virtual new void Clear()
		{
			while (this.Count > 0) {
				base.Remove(this[0]);
			}
		}
		#endregion
		#region Utilities

		internal bool Load(string condition, DataCon DBHandler = null)
		{
			bool managedCon = true;
			string sql = this.baseSelectSQL + " " + condition;

			if (DBHandler == null) {
				managedCon = false;
				DBHandler = new DataCon(DataCon.ConnectionString);
			}
			this.LoadItems(DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DBHandler, managedCon));
			return true;
		}

		internal void LoadItems(IDataReader reader)
		{
			waitLoading = true;
			Clear();
			RemovedCaseItems.Clear();
			using (reader) {
				while (reader.Read()) {
					if (!Dramelio.Data.AConv.IsDBNull(reader["AddDate"])) {
						// Rows with a null AddDate are skipped, and a CaseItemID already in the
						// list is not added a second time.
						bool found = false;
						foreach (CaseItem cNext in this) {
							if (cNext.ID == AConv.ToInt(reader["CaseItemID"])) {
								found = true;
							}
						}
						if (!found) {
							CaseItem LItem = new CaseItem(this.parentCase);
							LItem.Fill(reader, false);
							LItem.dirty = false;
							this.Add(LItem);
						}
					}
				}
			}
			waitLoading = false;
		}

		public virtual void Save(int CaseID, DataCon DbHandler)
		{
			try {
				if (DbHandler == null) {
					DbHandler = new DataCon(DataCon.ConnectionString);
					DbHandler.Init("");
				}

				// Existing system-item rows for the case are deleted, then every item is saved
				// again with SystemItem status and the case's client ID in one commit; a failure
				// rolls back and rethrows. Load(int) excludes SystemItem rows, so it does not read
				// these back.
				DbHandler.ExecuteNonQuery("Delete from CaseItems Where ItemStatus =" + (int)ObjectStatus.SystemItem + " and CaseID=" + this.parentCase.ID);
				foreach (CaseItem cit in this) {
					cit.CrClientID = parentCase.ClientID;
					cit.Status = ObjectStatus.SystemItem ;
					cit.Save(DbHandler);
				}
				DbHandler.Commit();
			} catch (Exception ex) {
				DbHandler.RollBack();
				throw;
			}
			// The handler is closed and disposed here even when the caller supplied it.
			if (DbHandler != null) {
				DbHandler.Close();
				DbHandler.Dispose();
			}
		}

		public void RemoveByType(LineItemType type)
		{
			int i = 0;
			// Restarts at index 0 after each removal: with types [A, B, A] and type A, index 0
			// goes, then A is found at index 1, leaving [B]. RemoveAt does not record items in
			// RemovedCaseItems.
			while (i <= this.Count - 1) {
				if (this[i].Type == type) {
					RemoveAt(i);
					i = 0;
				} else {
					i++;
				}
			}
		}

		public decimal GetTotalByType(LineItemType type)
		{
			// Sums ExtendedPrice of non-voided items of the given type; an empty list or no match
			// gives 0.
			decimal val = 0;
			for (int i = 0; i <= this.Count - 1; i++) {
				if (this[i].Type == type & this[i].Status != ObjectStatus.Voided) {
					val += this[i].ExtendedPrice;
				}
			}
			return val;
		}
		#endregion
	}
}
