/*
 * Keeps one case's notes in memory and tracks what must be written back. Load(int) queries notes
 * joined with employee names and Load(DataTable) rebuilds the list from that table. Remove and
 * Clear move notes into removedList, and Dirty stays true while that list has entries or any note
 * is flagged dirty. Save deletes removed notes first, then saves every remaining one.
 */
using System;
using Dramelio.Common;
using System.Xml.Serialization;
using System.Collections.Generic;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Common;
using Dramelio.Data;
using System.Data.SqlClient;
using Dramelio.Model.Employees;
using System.Linq;
using Dramelio.Data.Extensions;
namespace Dramelio.Order
{

	[Serializable, XmlRoot("CaseNotes")]
	public class CaseNoteCollection : GBindingList<CaseNote>
	{
		public CaseNoteCollection(): base()
		{
		}

		#region Fields

		/// <summary>
		/// Notes taken out of the collection that Save must delete; Save empties it afterwards.
		/// </summary>
		private List<CaseNote> removedList = new List<CaseNote>();
		internal bool loaded = false;
		#endregion
		#region Properties


		public virtual bool Dirty {
			get {
				if ((this.Any((Uss) => (Uss.dirty ))))
					return true;
				else
					return removedList.Count != 0;
			}
		}
		#endregion
		#region Methods

		/// <summary>
		/// Builds a note dated today, looks up the user name by ID, and sends it through the
		/// duplicate check of Add(CaseNote).
		/// </summary>
		public virtual void Add(int CsID, string Note, int UserID)
		{
			CaseNote cNote = new CaseNote {
				CaseID = CsID,
				Note = Note,
				TDate = DateTime.Today,
				UserID = UserID,
				UserName = EmployeeCollection.GetUserName(UserID)
			};
			Add(cNote);

		}

		public virtual void Add(CaseNote cNote)
		{
			// A note is skipped only when one with the same non-zero ID is present; unsaved notes
			// with ID 0 are always added.
			bool exist = false;

			foreach (CaseNote chk in this.Where(chk=> (chk.ID == cNote.ID & cNote.ID != 0))){ 
				exist = true;
			}
			if (!exist) {
				base.Add(cNote);
			}
		}

		public virtual void Remove(CaseNote cNote)
		{
			base.Remove(cNote);
			removedList.Add(cNote);
		}

		public virtual void Clear()
		{
			while (this.Count > 0) {
				CaseNote can = null;
				foreach (CaseNote can_loopVariable in this) {
					can = can_loopVariable;
					Remove(can);
					removedList.Add(can);
					break;
				}

			}
		}

		internal bool Save(int CsID, DataCon dcon = null)
		{
			bool managedCon = false;
			if (!(Dirty)) {
				return true;
			}
			APIBridge.CheckConnection(ref dcon, out managedCon, null, null);

			foreach (CaseNote cNote in removedList) {
				cNote.Delete(dcon, " ID" + cNote.ID);
			}
			removedList.Clear();

			foreach (CaseNote cNote in this) {
				cNote.Save(dcon);
			}

			return true;

		}

		public void Load(int CsID)
		{
			// CaseID is selected twice; the copy aliased as ID is the one Load(DataTable) reads
			// into CaseID.
			DataSet Dset = Services.FillDataSet("Select CaseNotes.ID  CaseNoteID, CaseNotes.CaseID ,CaseNotes.CaseID ID ,CaseNotes.Note ,CaseNotes.Tdate NoteDate , CaseNotes.UserID NoteUserID, Employees.Name NoteUserName from CaseNotes Inner Join Employees On CaseNotes.UserID=Employees.ID where CaseID=" + CsID, false);
			Load(Dset.Tables[0]);
		}



		internal void Load(DataTable Dt)
		{
			Clear();
			// Rows with a null CaseNoteID are skipped, and each note starts with dirty false so a
			// fresh load does not count as a change.
			foreach (CaseNote Uss in (from dr in Dt.Rows.Cast<DataRow>() where !Dramelio.Data.AConv.IsDBNull(dr["CaseNoteID"]) select new CaseNote {
				ID = dr["CaseNoteID"].ToInt(),
				CaseID = dr["ID"].ToInt(),
				Note = dr["Note"].ToString(),
				TDate = dr["NoteDate"].ToDateTime(),
				UserID = dr["NoteUserID"].ToInt(),
				UserName = dr["NoteUserName"].ToString(),
				dirty = false
			})) {
				Add(Uss);
			}
			loaded = true;
			// Clear moved the previous notes into removedList; emptying it here keeps the next
			// Save from deleting them.
			removedList.Clear();
		}
		#endregion
	}
}
