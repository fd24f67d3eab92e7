/*
 * Holds the line items of one case as a bindable list and keeps them in step with the database.
 * Items come in through the loaders (a data reader, a DataTable or XML), which set waitLoading so
 * that the checks in Add and Remove and the discount rebuild are held back while the list fills;
 * top-level lines hold their modifiers in child collections. Later edits go through Add and
 * Remove, which check case status and authority, notify the parent case and recompute a percentage
 * discount. Removed lines wait in RemovedCaseItems until Save voids or deletes them, then saves
 * each remaining line on the same connection.
 */
namespace Dramelio.Order.OrderItems
{
    using System;
    using System.Collections.Generic;
	using System.Data;
	using System.Xml;
	using System.Data.Common;
	using System.ComponentModel;
	using Dramelio.Common;
	using Dramelio.Data;
	using Dramelio.Data.Tools;
    using Dramelio.Data.Extensions;
	using Dramelio.Interfaces;
	using Dramelio.Logging;
	using Dramelio.Catalog;


	
	[Serializable()]
	[System.Xml.Serialization.XmlRootAttribute("CaseItems")]
	
	public partial class CaseItemCollection : GBindingList<CaseItem>, ICloneable
	{
		#region Iconable
		object ICloneable.Clone()
		{
			// A shallow copy: the clone shares the item list, org and RemovedCaseItems with this
			// collection.
			return this.MyClone();
		}
		#endregion


		#region InternalData
		/// <summary>
		/// The owning case; many checks (status, authority, archive, change notifications) run only
		/// when it is set.
		/// </summary>
		private JobCase _ParentCase;
		internal bool Loaded = false;
		/// <summary>
		/// Lines taken out of the list, waiting for Save, where MarkDelete voids or deletes each
		/// one; a non-empty queue alone makes Dirty true.
		/// </summary>
		internal List<CaseItem> RemovedCaseItems = new List<CaseItem>();
		/// <summary>
		/// Clones kept at the same positions as the list, so a removal can still find the removed
		/// item by its index after the list has dropped it.
		/// </summary>
		List<CaseItem> org = new List<CaseItem>();
		/// <summary>
		/// The connection of the save in progress, read by MarkDelete and SaveItem, which get no
		/// connection of their own.
		/// </summary>
		private DataCon innerDBHand;
		private int loadCaseID;
		/// <summary>
		/// Set by every loader while it fills the list: Add and Remove then skip all checks and
		/// queueing, and ReBuildSystemItems does nothing.
		/// </summary>
		private bool waitLoading;
		string strOriginalIDs = "";
		#endregion

		#region Constructors
		public CaseItemCollection()
		{
		}
		#endregion

		#region Data Accessors
		internal JobCase ParentCase
		{
			get
			{
				return _ParentCase;
			}
			// Every current item gets the new case and its ID, so value must not be null while the
			// list holds items.
			set
			{
				_ParentCase = value;
				foreach (var C in this)
				{
					C.ParentCase = value;
					C.SetCaseID(value.ID);
				}
			}
		}
		#endregion
		#region Totaling Section
		/// <summary>
		/// Discount lines are taken off and the rest added, each as price times quantity, with live
		/// modifiers added on. A negative discount price is turned positive in place first, so the
		/// sign stored on the item does not matter. For example, lines of 150 and 50 with a
		/// discount of -20 give 180.
		/// </summary>
		public decimal SubTotal
		{
			get
			{
				decimal retVal = 0;
				foreach (var Item in this)
				{
					if ((Item.Status == ObjectStatus.Voided) || (Item.Status==ObjectStatus.InActive)) continue;
					if (Item.Type == LineItemType.Discount)
					{
						if (Item.ExtendedPrice < 0)
							Item.ExtendedPrice = Item.ExtendedPrice * -1;

						retVal -= Item.ExtendedPrice * Item.Qty;
					}
					else retVal += (Item.ExtendedPrice * Item.Qty);
					// A modifier's price counts with its line, as the check prints it.
					if (Item._Children != null)
						foreach (var Child in Item._Children)
							if (Child.Status != ObjectStatus.Voided && Child.Status != ObjectStatus.InActive) retVal += Child.Amount;

				}

				// The total never goes below zero; it is then rounded to two places through the
				// "00.00" format, so 7.456 becomes 7.46.
				if (retVal < 0) retVal = 0;
				var v = retVal.ToString("00.00");
				retVal = AConv.ToDecimal(v);
				return retVal;
			}
		}

		/// <summary>
		/// A percentage of SubTotal; if the setting cannot be read the percent is 0. For example, 5
		/// against a sub total of 200 gives 10.
		/// </summary>
		public decimal OtherItems
		{
			get
			{
				var OtherItemsPrec = 0M;
				try
				{
					OtherItemsPrec = Services.OtherItemsPrec;
				}
				catch { }
				return (OtherItemsPrec * SubTotal) / 100;
			}
		}

		/// <summary>
		/// Built from the first line only: its name, then its description when it has no sub item
		/// text, otherwise its sub item text, as in "Burger : Large".
		/// </summary>
		public string CaseReference
		{
			get
			{
                if (this.Count == 0) return "";
				var strRef = this[0].Name; 
				if ( !string.IsNullOrEmpty(this[0].Description ) && string.IsNullOrEmpty(this[0].SubItemDesc ))
					strRef += " : " + this[0].Description ;
				if ( !string.IsNullOrEmpty(this[0].SubItemDesc ))
					strRef += " : " + this[0].SubItemDesc ;

				return strRef;

			}
		}

		/// <summary>
		/// True as soon as one line or one line's modifier collection is dirty, or when any removal
		/// is still queued.
		/// </summary>
		public virtual bool Dirty
		{
			get
			{
				bool retVal = false;
				foreach (var item in this)
				{
					if (item.dirty)
					{
						retVal = true;
						break;
					}

					if ((item._Children != null) && (item._Children.Dirty))
					{
						retVal = true;
						break;
					}


				}
				return ((this.RemovedCaseItems.Count == 0) ? retVal : true);
			}
		}

		/// <summary>
		/// ParentID is the first column, so loaders that test column 0 for null are testing
		/// ParentID.
		/// </summary>
		public string baseSelectSQL
		{
			get
			{
				string retVal = " Select  " + 
					"Cit.ParentID, "  + 
					"Cit.Qty,   " 
					+ "Cit.Price,   "
					+ "Cit.SubItemID, " +
					"  Cit.DisplayName ," + 
					"Cit.ItemStatus,  " +
                    "Cit.ID CaseItemID , " +
					
					"CIT.LineItemID  " +
					",Cit.BillCode " +
                    ",Cit.GuestNumber" +
					" from  " + this.GetTableName() + "   Cit  ";

				return retVal;
			}
		}
		#endregion
		#region Cost
		/// <summary>
		/// Only live inventory lines count, at unit cost times quantity; for example, a cost of
		/// 1.50 with quantity 4 adds 6.00.
		/// </summary>
		public decimal InventoryCost
		{
			get
			{
				decimal retVal = 0M;
				foreach (var item in this)
				{
					if (!((item.Type == LineItemType.InventoryItem) && ((item.Status != ObjectStatus.Voided) && (item.Status != ObjectStatus.InActive)))) continue;
					retVal += item.LineLineItem.UnitCost * item.Qty;
				}
				return retVal;
			}
		}

		public decimal ServicesCost
		{
			get
			{
				decimal retVal = 0M;
				foreach (var item in this)
				{
					// Service and service charge lines count here; TotalCost below takes every
					// live line whatever its type.
					if (!((item.Type == LineItemType.ServiceItem | item.Type == LineItemType.ServiceChargeItem) && ((item.Status != ObjectStatus.Voided) && (item.Status != ObjectStatus.InActive)))) continue;
					retVal += item.LineLineItem.UnitCost * item.Qty;
				}
				return retVal;
			}
		}

		public decimal TotalCost
		{
			get
			{
				decimal retVal = 0M;
				foreach (var item in this)
				{
					if ((item.Status != ObjectStatus.Voided) && (item.Status != ObjectStatus.InActive))
						retVal += item.LineLineItem.UnitCost * item.Qty;
				}
				return retVal;
			}
		}
		#endregion
		#region CaseID
		public int CaseID
		{
			get
			{
				// -1 stands for a list with no owning case.
				return (this.ParentCase != null) ? ParentCase.ID : -1;
			}
		}
		#endregion

		#region Static Methods
		static internal string GetTbName(bool archive)
		{
			// Archive tables are used only when both the caller asks and the setting allows it;
			// the padded name is trimmed by GetTableName.
			return (archive && GAApplicationSettings.UseArchiveTables) ? " CaseItems " : " CurrentCaseItems ";
		}
		#endregion

		public override string ToString()
		{
			var retVal = "";
			// Item texts are joined with no separator between one item and the next.
			for (int i = 0; i <= this.Count - 1; i++)
			{
				retVal += this[i].Name;
				if (this[i].SubItemID > 0)
					retVal += ": " + this[i].SubItemName;
				retVal += " " + this[i].ExtraDesc;
				retVal += " " + this[i].SubItemDesc;
			}
			return retVal;
		}

		#region Events
		public delegate void ValueChangedEventHandler(CaseItem Item);
		public event ValueChangedEventHandler ValueChanged;

		/// <summary>
		/// Goes only to the parent case; with no parent nothing is raised, and the ValueChanged
		/// event of this class is not invoked here.
		/// </summary>
		private void RaiseValueChangedEvent(CaseItem Item)
		{
			if (this.ParentCase != null)
				this.ParentCase.RaiseItemValueChanged(Item);
		}
		#endregion

		#region Methods
		#region Utilities
		/// <summary>
		/// Drops every line not yet saved (ID 0). The search starts over after each removal because
		/// a list cannot be changed while a foreach is running over it; base.Remove bypasses the
		/// authority check and the delete queue of Remove.
		/// </summary>
		public void RollBack()
		{
			while (true)
			{
				CaseItem FoundItem = null;
				foreach (CaseItem Item in this)
				{
					if (Item.ID == 0)
					{
						FoundItem = Item;
						break;
					}
				}
				if (FoundItem != null) base.Remove(FoundItem);
				else break;
			}
		}

		/// <summary>
		/// Sums ExtendedPrice without multiplying by quantity and leaves out only voided lines, so
		/// inactive lines count here although SubTotal leaves them out.
		/// </summary>
		public decimal GetTotalByType(Dramelio.Catalog.LineItemType type)
		{
			int i;
			decimal retVal = 0;
			for (i = 0; i <= this.Count - 1; i++)
			{
				if (this[i].Type == type && this[i].Status != ObjectStatus.Voided)
				{
					retVal += this[i].ExtendedPrice;
				}
			}
			return retVal;
		}

		protected void Me_ListChanged(object sender, System.ComponentModel.ListChangedEventArgs E)
		{
			switch (E.ListChangedType)
			{
				// A new line takes the client of the case, gets a clone in org so that org keeps
				// matching the list by position, and has its changes forwarded to the parent case.
				case System.ComponentModel.ListChangedType.ItemAdded:
					if (this.ParentCase != null)
						this[E.NewIndex].CrClientID = ParentCase.ClientID;

					if (this[this.Count - 1] != null)
					{
						org.Add(this[this.Count - 1].Clone());
						this[this.Count - 1].ValueChanged += new CaseItem.ValueChangedEventHandler(RaiseValueChangedEvent);
						RaiseValueChangedEvent(this[this.Count - 1]);
					}
					break;
				case System.ComponentModel.ListChangedType.ItemDeleted:
					// By now the list no longer holds the deleted item, so it is read back from
					// org at the same index; only saved lines (non-zero ID) are queued for
					// deletion.
					CaseItem Item = org[E.NewIndex];
					org.Remove(Item);
					if (Item.ID != 0) RemovedCaseItems.Add(Item);
                    RaiseValueChangedEvent(null);
					Item.ValueChanged -= new CaseItem.ValueChangedEventHandler(RaiseValueChangedEvent);
					break;
				case System.ComponentModel.ListChangedType.ItemMoved:
					break;
				case System.ComponentModel.ListChangedType.ItemChanged:
					RaiseValueChangedEvent(this[E.NewIndex]);
					break;
			}
			ReBuildSystemItems();
		}

		#endregion

		/// <summary>
		/// Returns an empty string when the user has the right for the action and throws otherwise;
		/// a delete needs both the line item right and the case edit right.
		/// </summary>
		public string IsValidUser(ActionType ActionType)
		{
			switch (ActionType)
			{
				case ActionType.Delete:
					if (!Services.CheckAuthority("delete line items"))
						throw new Exception("You are not authorized to delete line items , ");
					if (!Services.CheckAuthority("edit " + GAApplicationSettings.PrintCaseTitle))
						throw new Exception("You are not authorized to delete cases , ");
					break;
				case ActionType.Add:
					if (!Services.CheckAuthority("add " + GAApplicationSettings.PrintCaseTitle))
						throw new Exception("You are not authorized to create new cases , ");
					break;
				case ActionType.Edit:
					if (!Services.CheckAuthority("edit " + GAApplicationSettings.PrintCaseTitle))
						throw new Exception("You are not authorized to change cases , ");
					break;
				default:
					throw new Exception("Unspesified Action");
			}
			return "";
		}

		/// <summary>
		/// During a load the line is only taken out of the list. Otherwise system, hidden, tax,
		/// service charge and subtotal lines skip the authority check, which the user could not
		/// pass for lines added by the system, and every removed line is queued for Save.
		/// </summary>
		public virtual bool Remove(CaseItem CItem)
		{
			if (!waitLoading)
			{
				if (this.ParentCase != null)
				{
					if ((CItem.Status != ObjectStatus.SystemItem) &
						 (CItem.Status != ObjectStatus.HiddenToUser) &
						 (CItem.LineLineItem.Active != ObjectStatus.SystemItem) &
						 (CItem.Type != LineItemType.SalesTaxItem) &
						 (CItem.Type != LineItemType.ServiceChargeItem) &
						 (CItem.Type != LineItemType.SubTotalItem) &
						 (CItem.Type != LineItemType.TaxesItem))
						ParentCase.AuthorizationCheck(ActionType.Delete, CItem.GetType());
					RaiseValueChangedEvent(CItem);
				}
				base.Remove(CItem);
				RemovedCaseItems.Add(CItem);
			}
			else
				base.Remove(CItem);
			return true;
		}

		/// <summary>
		/// -1 as the price tells the overload below to look the price up in the price list.
		/// </summary>
		public virtual CaseItem Add(int ItemID, int SubItemID, int Qty, bool NoDuplication, int PriceListID)
		{
			return Add(ItemID, SubItemID, Qty, -1, NoDuplication, PriceListID);
		}

		public virtual CaseItem Add(int ItemID, int SubItemID, int Qty, decimal Price, bool NoDuplication, int PriceListID)
		{
			// Lines can be added only to an open case.
			if ((ParentCase != null) && (ParentCase.Status != CaseStatus.Opened))
				throw new Exception("The " + GAApplicationSettings.PrintCaseTitle + " Status is " + (int)ParentCase.Status + " you cannot add items to it ");
			var Item = new CaseItem(this.ParentCase) { LineItemID = ItemID, Qty = Qty, SubItemID = SubItemID };
			if (Price == -1)
				Item.GetItemPrice(PriceListID);
			else
				Item.ExtendedPrice = Price;
			Add(Item, NoDuplication);
			return Item;
		}

        public virtual CaseItem Add(CaseItem addCaseItem)
		{
			return Add(addCaseItem, false);
		}

        /// <summary>
        /// Matches by CaseItem.Equals and returns the first equal line, or null.
        /// </summary>
        CaseItem IsFound(CaseItem addCaseItem)
        {
            for (int i = 0; i <= this.Count - 1; i++)
                if (this[i].Equals(addCaseItem))
                    return this[i];
            return null;
        }

        public virtual CaseItem  Add(CaseItem addCaseItem, bool NoDuplication)
		{
			// While the list is loading, the status check and the authority check are both
			// skipped.
			if ((ParentCase != null) && !waitLoading)
			{
				if (ParentCase.Status != CaseStatus.Opened)
					throw new Exception("The " + GAApplicationSettings.PrintCaseTitle + " Status is " + ParentCase.Status + " you cannot add items to it ");
				if ((addCaseItem.Status != ObjectStatus.HiddenToUser) &
					 (addCaseItem.LineLineItem.Active != ObjectStatus.SystemItem) &
					 (addCaseItem.Type != LineItemType.SalesTaxItem) &
					 (addCaseItem.Type != LineItemType.ServiceChargeItem) &
					 (addCaseItem.Type != LineItemType.SubTotalItem) &
					 (addCaseItem.Type != LineItemType.TaxesItem))
					ParentCase.AuthorizationCheck(ActionType.Add, addCaseItem.GetType(), addCaseItem.LineItemID);
			}
			if (!waitLoading)
			{
				// When duplicates are not wanted, an equal line already in the list takes the new
				// quantity: adding 2 to a line of 3 leaves one line of 5, and the line passed in
				// is not added.
				if (NoDuplication)
				{
					var foundItem = IsFound(addCaseItem);
					if (foundItem !=null)
					{
                        foundItem.Qty = foundItem.Qty + addCaseItem.Qty;
                        RaiseValueChangedEvent(foundItem);
                        ReBuildSystemItems();
						return foundItem;
					}
				}
				else
				{
					// Without NoDuplication the ID is reset to 0, so an item copied from another
					// case is saved as a new row, and so are its modifiers, under it.
					addCaseItem.ID = 0;
					if (addCaseItem._Children != null)
						foreach (CaseItem child in addCaseItem._Children) child.ID = 0;
				}
			}
			// Marked dirty so that Dirty and Save see the new line even when it came in with a
			// stored ID.
			addCaseItem.dirty = true;
			base.Add(addCaseItem);
			RaiseValueChangedEvent(addCaseItem);
			return addCaseItem;
		}

		/// <summary>
		/// Removes one line at a time through Remove, so each removal is checked and queued; the
		/// enumeration starts again after each one because the list has changed.
		/// </summary>
		public virtual void Clear()
		{
			while (true)
			{
				var FoundItem = false;
				foreach (var Item in this)
				{
					FoundItem = true;
					Remove(Item);
					break;
				}
				if (!FoundItem) break;
			}
		}

		public DateTime GetLastOrderTime()
		{
			// With no parent case the result is the default DateTime.
			var retVal = new DateTime();
			if (ParentCase != null)
				retVal = AConv.ToDateTime(DbTools.ExecuteScaller("Select Top 1 AddDate from CurrentCaseItems where caseId =" + ParentCase.ID + " Order By AddDate Desc", null, Services.ConnectionString));
			return retVal;
		}

		public void RemoveAt(int index)
		{
			this.Remove(this[index]);
		}

		/// <summary>
		/// Lines never saved (ID 0) need nothing. A live line is voided and saved, keeping its row;
		/// an inactive line's row and its modifiers' rows (parentid equal to its ID) are deleted.
		/// Only a voiding is written to the log.
		/// </summary>
		private void MarkDelete(CaseItem delItem)
		{

			var innerDeleteflag = false;

			var AID = delItem.ID;
			var pBillCode = delItem.BillCode;
			if (AID == 0) return;

			if (delItem.Status != ObjectStatus.InActive)
			{
				delItem.Status = ObjectStatus.Voided;
				delItem.Save(innerDBHand);
			}
			else
			{
				innerDeleteflag = true;
				delItem.Delete(innerDBHand, " where parentid = " + delItem.ID + " or id=" + delItem.ID);
			}
			if (!innerDeleteflag)
				LogItems.Add("Removeing Item " + AID + " From " + GAApplicationSettings.PrintCaseTitle +
												 " #" + delItem.CaseID +
												 " QTY:" + delItem.Qty + "/" + string.Format("{0:C}", delItem.ExtendedPrice), ActionType.Delete, AID, GADocumentType.CaseItem
												 , delItem.CaseID);
			if (this.ParentCase == null) throw new Exception("The Parent " + GAApplicationSettings.PrintCaseTitle + " of the " + GAApplicationSettings.PrintCaseTitle + " item is null ");
			// The bill code step needs the parent case. If the case has no invoice for the code,
			// the code is cleared from the stored lines; if the invoice exists but has no items
			// left, the invoice is deleted too.
			if (pBillCode == null) return;
			if (ParentCase.Invoices[pBillCode] == null)
			{
				innerDBHand.CommandText = "Update CaseItems set BillCode = null where BillCode= '" + pBillCode.Replace("'", "''") + "'";
				innerDBHand.ExecuteNonQuery();
			}
			else
			{
				ParentCase.Invoices[pBillCode].DBContext = innerDBHand;
				if (ParentCase.Invoices[pBillCode].Items.Count == 0)
					ParentCase.Invoices[pBillCode].Delete("all the items in this invoice has been deleted", true, innerDBHand);
			}
		}

		/// <summary>
		/// Sets the shared connection before MarkDelete runs, and empties the queue afterwards so a
		/// second save does not process the same lines again.
		/// </summary>
		private void DeleteRemovedItems(DataCon dcn)
		{
			innerDBHand = dcn;
			this.RemovedCaseItems.ForEach(this.MarkDelete);
			this.RemovedCaseItems.Clear();
		}

		internal bool Save(int caseId)
		{
			return Save(caseId, null, true);
		}
		internal bool Save(int caseId, DataCon DBHandler)
		{
			return Save(caseId, DBHandler, true);
		}

		private void SaveItem(CaseItem Item)
		{
			// A line that carries another case's ID is moved to the parent case before it is
			// saved.
			bool cdo = ((this.ParentCase != null) ? (Item.CaseID ==ParentCase.ID) : true);
			if (!cdo)
				Item.SetCaseID(ParentCase.ID);
			Item.Save(innerDBHand);
		}

		/// <summary>
		/// During an import no archive check is made; otherwise archived data cannot be changed,
		/// checked on the parent's ArchiveID or, with no parent, by looking caseId up. When no
		/// check throws, the result is true.
		/// </summary>
		private bool Validate(int caseId)
		{
			if (this.ParentCase != null && ParentCase.IsImporting)
				return true;

			if (
				(this.ParentCase != null) 
				&& (ParentCase.ArchiveID != 0))
				throw new Exception("The data is archived you can not change it ,contact your adminstrator");

			if (this.ParentCase == null)
			{
				if (Dramelio.Financial.Archive.ISCaseArchived(caseId))
				{
					throw new Exception("The data is archived you can not change it ,contact your adminstrator");
				}
			}
			if (this.Dirty || this.RemovedCaseItems.Count != 0)
			{
                return true; 
			}

            return true; 
		}

		internal bool Save(int caseId, DataCon DBHandler, bool CheckLocking)
		{
			if (Validate(caseId) == false)
				return false;
			// A connection passed in belongs to the caller, who commits, rolls back and closes it;
			// one made here is committed, rolled back and closed here.
			var callerOwnsTransaction = DBHandler != null;
		
			DBHandler = DBHandler ?? new DataCon(DataCon.ConnectionString);
			// With CheckLocking the parent case checks on the same connection that it may be
			// saved, before anything is written.
			if ((this.ParentCase != null && CheckLocking)) ParentCase.IsSaveable(ParentCase.ID, DBHandler);

			try
			{
				this.innerDBHand = DBHandler;
				// Deletions run before the saves, all on one connection, so a failure in either
				// rolls back both when the connection is owned here.
				this.DeleteRemovedItems(DBHandler);
				foreach (CaseItem item in this)
				{ 
					this.SaveItem(item);
				}
				if (!callerOwnsTransaction) DBHandler.Commit();
				this.Loaded = false;
			}
			catch (Exception E)
			{
				if (!callerOwnsTransaction) DBHandler.RollBack();
				// The message and stack trace are kept on the parent case before the exception is
				// thrown again.
				this.ParentCase.LastError = E.Message + "\n" + E.StackTrace;
				throw;
			}
			finally
			{
				if (!callerOwnsTransaction) DBHandler.Close();
			}
            return true;
		}

		private string GetTableName()
		{
			bool Archived = (this.ParentCase != null) ? this.ParentCase.ArchiveID > 0 : false;
			return (GetTbName(Archived)).Trim();
		}

		/// <summary>
		/// A case ID of 0 is a new case: the list is marked loaded and nothing is read. The query
		/// filters on ParentCase.ID, so the parent case must be set; the CaseID argument is only
		/// stored in loadCaseID. Voided and inactive lines are not loaded.
		/// </summary>
		public bool Load(int CaseID, DataCon DBHandler = null)
		{
			if (CaseID == 0)
			{

				this.Loaded = true;
				return true;
			}
			loadCaseID = CaseID;
			var Condition = " where   caseId=" +  ParentCase.ID + " " +
									"   and Cit.ItemStatus <> " + (int)ObjectStatus.Voided + " and cit.ITemstatus <> " + (int)ObjectStatus.InActive;

			return this.GetItems(Condition, DBHandler);
		}

		/// <summary>
		/// Like Load, but it reads only the lines whose ParentID matches.
		/// </summary>
		private bool LoadByParentID(int CaseID, int ParentID, DataCon DBHandler = null)
		{
			if (CaseID == 0)
			{

				this.Loaded = true;
				return true;
			}
			loadCaseID = CaseID;
			var Cid = CaseID;
			if ((Cid == 0) && (this.ParentCase != null)) Cid = this.ParentCase.ID;
			var Condition = "  where   caseId=" + Cid + " " +
									"   and  Cit.ItemStatus <> " + (int)ObjectStatus.Voided + " and cit.ITemstatus <> " + (int)ObjectStatus.InActive + " And Cit.ParentID=" + ParentID;

			return this.GetItems(Condition, DBHandler);
		}

		private bool ExGetChildrens(string condition, DataCon DbHandler = null)
		{
			bool InnerTrans = true;
			var sql = baseSelectSQL + " " + condition;
			// With no connection given, a new one is opened and passed with InnerTrans false; with
			// a connection the reader runs inside it.
			if (DbHandler == null)
			{
				InnerTrans = false;
				DbHandler = new DataCon(DataCon.ConnectionString);
			}

			using (var reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DbHandler, InnerTrans))
			{
				this.LoadChildrensItems(reader);
			}
			return true;
		}

		private bool GetItems(string condition, DataCon DBHandler = null)
		{
			bool InnerTrans = true;
			string sql = baseSelectSQL + " " + condition;
			if (DBHandler == null)
			{
				InnerTrans = false;
				DBHandler = new DataCon(DataCon.ConnectionString);
			}

			using (var reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, DBHandler, InnerTrans))
			{
				LoadItems(reader);
			}
			return true;
		}

		/// <summary>
		/// Fills modifiers into the lines already in the list: each line first gets an empty child
		/// collection, then each row with a ParentID goes under the first line whose ID equals it.
		/// Rows whose parent is not in the list are dropped.
		/// </summary>
		internal void LoadChildrensItems(IDataReader reader)
		{
			waitLoading = true;
			this.RaiseListChangedEvents = false;

			for (int i = 0; i <= this.Count - 1; i++)
			{
				if (base[i]._Children == null)
					base[i]._Children = new CaseItemCollection(ParentCase);
			}

			// The reader is disposed here, when reading ends.
			using (reader)
				while (reader.Read())
				{

					if (reader.IsDBNull(0)) continue;
					var parentId = (int)reader["ParentID"];

					for (int i = 0; i <= this.Count - 1; i++)
					{
						if (base[i].ID != parentId) continue;
						var NItem = new CaseItem(ParentCase);
						NItem.Fill(reader, false);
						base[i]._Children.BaseAdd(NItem);
						break;
					}
				}
            ReBuildSystemItems();
			this.RaiseListChangedEvents = true;
			this.waitLoading = false;
			this.Loaded = true;
		}

		/// <summary>
		/// Only nodes with no ParentID attribute or a ParentID of "0" become lines; each line is
		/// filled with access to all its sibling nodes. The finally clears waitLoading even when
		/// Fill throws.
		/// </summary>
		internal void LoadItemsFromXML(XmlNode nd)
		{
			try
			{
				this.waitLoading = true;
				this.RaiseListChangedEvents = false;
				base.Clear();
				this.RemovedCaseItems = new List<CaseItem>();
				if (nd != null)
					foreach (XmlNode childitem in nd.ChildNodes)
					{
						var AttrValue = childitem.Attributes["ParentID"];
						if ((AttrValue != null) && (AttrValue.Value != "0")) continue;
						var item = new CaseItem(ParentCase);
						item.Fill(childitem, nd.ChildNodes);
						BaseAdd(item);
						org.Add(item.Clone());
					}
				ReBuildSystemItems();
				this.waitLoading = false;
				this.Loaded = true;
				this.RaiseListChangedEvents = true;
			}
			finally
			{
				this.waitLoading = false;
			}
		}

		/// <summary>
		/// Two passes: top-level rows are added as they come, rows with a ParentID are held back
		/// and attached after all rows are read, so a modifier read before its parent still finds
		/// it. Only top-level lines get clones in org; modifiers are attached as clones.
		/// </summary>
		internal void LoadItems(IDataReader reader)
		{
			this.waitLoading = true;
			this.RaiseListChangedEvents = false;
			base.Clear();
			this.RemovedCaseItems = new List<CaseItem>();
			var tmpchilds = new List<CaseItem>();
			while (reader.Read())
			{
				if (AConv.IsDBNull(reader["ParentID"]))
				{
					var NItem = new CaseItem(ParentCase);
					NItem.Fill(reader, false);
					base.Add(NItem);
					org.Add(NItem.Clone());
				}
				else
				{
					var NItem = new CaseItem(ParentCase);
					NItem.Fill(reader, false);
					tmpchilds.Add(NItem);
				}
			}

			foreach (var childItem in tmpchilds)
			{
				foreach (var item in this)
				{
					if (item.ID == childItem.ParentID)
					{
						item.Children.BaseAdd(childItem.Clone());
						break;
					}
				}
			}
            ReBuildSystemItems();
			this.waitLoading = false;
			this.Loaded = true;
			this.RaiseListChangedEvents = true;
		}

		/// <summary>
		/// Adds without the checks, the dirty flag and the notifications of Add.
		/// </summary>
		internal void BaseAdd(CaseItem item)
		{
			base.Add(item);
		}

		/// <summary>
		/// Rows whose first column is null are skipped, and a row whose CaseItemID is already in
		/// the list is not added twice.
		/// </summary>
		internal void BkLoadItems(IDataReader reader)
		{
			this.waitLoading = true;
			this.RaiseListChangedEvents = false;
			base.Clear();
			this.RemovedCaseItems = new List<CaseItem>();
			while (reader.Read())
			{
				if (reader.IsDBNull(0)) continue;
				var Found = false;
				var id = reader["CaseItemID"].ToInt();
				for (int i = 0; i <= this.Count - 1; i++)
					if (base[i].ID == id)
						Found = true;

				if (Found) continue;
				var NItem = new CaseItem(ParentCase);
				NItem.Fill(reader, false);
				base.Add(NItem);
				org.Add(NItem.Clone());
			}
			ReBuildSystemItems();
			this.waitLoading = false;
			this.Loaded = true;
			this.RaiseListChangedEvents = true;
		}

		internal void LoadItems(DataTable tbl)
		{
			this.waitLoading = true;
			// Runs while waitLoading is set, so Remove only takes the lines out of the list and
			// does not queue them for deletion.
			this.Clear();
			this.RaiseListChangedEvents = false;
			this.RemovedCaseItems = new List<CaseItem>();
			foreach (DataRow dr in tbl.Rows)
			{
				// Rows with no AddDate, voided rows and rows whose CaseItemID is already in the
				// list are skipped.
				if (AConv.IsDBNull(dr["AddDate"]) || (AConv.ToInt(dr["ItemStatus"]) == (int)ObjectStatus.Voided)) continue;
				var Found = false;
				var id = dr["CaseItemID"].ToInt();
				foreach (var item in this)
					if (item.ID == id)
						Found = true;

				if (Found) continue;
				var NItem = new CaseItem(ParentCase);
				NItem.Fill(dr);
				base.Add(NItem);
				org.Add(NItem.Clone());
			}
			ReBuildSystemItems();
			this.RaiseListChangedEvents = true;
			this.waitLoading = false;
			this.Loaded = true;
		}

		/// <summary>
		/// Looks at each line and then searches its modifiers recursively, returning the first
		/// match or null.
		/// </summary>
		public CaseItem GetItemByID(int itemID)
		{
			for (int i = 0; i <= this.Count - 1; i++)
			{
				if (this[i].ID == itemID) return this[i];
				for (int c = 0; c <= this[i].Children.Count - 1; c++)
				{
					var retVal = this[i].Children.GetItemByID(itemID);
					if (retVal == null) continue;
					return retVal;
				}
			}
			return null;
		}

		public CaseItem GetItemByLineID(int LineItemID)
		{
			for (int i = 0; i <= this.Count - 1; i++)
			{
				if (this[i].LineItemID == LineItemID) return this[i];
				for (int c = 0; c <= this[i].Children.Count - 1; c++)
				{
					var retVal = this[i].Children.GetItemByLineID(LineItemID);
					if (retVal == null) continue;
					return retVal;
				}
			}
			return null;
		}

		/// <summary>
		/// Sorts the lines (the order screen sorts them by guest); org, which mirrors the list by
		/// position, is put in the same order.
		/// </summary>
		protected override void ApplySortCore(PropertyDescriptor prop, ListSortDirection direction)
		{
			// Snapshot of the order before the sort: each org entry is moved to the new position
			// of the list item that held its old position. For example, [A, B] sorted to [B, A]
			// sets org[0] to the clone that was at index 1. If org and the list differ in length,
			// they cannot be matched by position and org is left as it was.
			var before = new List<CaseItem>(this);
			base.ApplySortCore(prop, direction);
			if (org.Count != before.Count) return;
			var twins = new List<CaseItem>(org);
			for (int i = 0; i < Count; i++)
				org[i] = twins[before.FindIndex(b => ReferenceEquals(b, this[i]))];
		}

		public object MyClone()
		{
			return this.MemberwiseClone();
		}

		public CaseItemCollection Clone(IJobCase NewCase)
		{
			// A list of its own (a MemberwiseClone would share the item list with the source, so
			// that saving the source line wrote its old ID back into the moved modifiers), holding
			// clones bound to the new case.
			CaseItemCollection retVal = new CaseItemCollection(NewCase as JobCase);
			foreach (CaseItem ct in this)
				retVal.BaseAdd(ct.Clone(NewCase));
			return retVal;
		}

		/// <summary>
		/// Nothing happens when no discount line exists or when its ExtraDesc is not the percentage
		/// marker; when there is more than one, the last discount line in the list is the one used.
		/// A voided percentage discount is reset to no amount and no marker.
		/// </summary>
		private void ReBuildSystemItems()
		{
			// Loaders set waitLoading so that no recalculation runs on a half-filled list. Each
			// loader calls this while the flag is still set, so a load keeps the stored amounts;
			// each change of the lines (an add, a merged add, a removal) works them out again.
			if (this.waitLoading) return;
			CaseItem DiscountIItem = null;
			for (int i = 0; i <= this.Count - 1; i++)
				if (this[i].Type == LineItemType.Discount)
				{
					DiscountIItem = this[i];
				}
			if (DiscountIItem == null) return;
			if (DiscountIItem.ExtraDesc != "Precentage Discount") return;
			if (DiscountIItem.Status == ObjectStatus.Voided)
			{
				DiscountIItem.ExtendedPrice = 0;
				DiscountIItem.ExtraDesc = "";
				return;
			}
			// A percentage discount takes its percent from its item's price and holds the amount
			// in ExtendedPrice, worked out on the sub total of the other lines, so every rebuild
			// and reload gives the same amount. For example, 10 against lines of 200 gives 20.
			DiscountIItem.ExtendedPrice = 0;
			DiscountIItem.ExtendedPrice = DiscountIItem.BasePrice * this.SubTotal / 100;
		}
		#endregion
	}
}
