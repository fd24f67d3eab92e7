/*
 * Holds one case's commissions, with the case ID fixed at construction from an expense collection,
 * a job case or a plain number. Load fills the list from the CaseCommissions table. Calculate
 * reapplies commission rules to a freshly loaded case. Save writes every entry stamped with the
 * stored case ID.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Model.Employees.Commissions;
namespace Dramelio.Order.Expenses
{
	[Serializable]
	public class CaseCommissions: List<CaseCommission>
	{
		private readonly int _ParentCaseID;

		#region "Constructors"
		public CaseCommissions(CaseExpenseCollection Parent)
		{
			_ParentCaseID = Parent.CaseID;
		}

		public CaseCommissions(Interfaces.IJobCase Parent)
		{
			_ParentCaseID = Parent.ID;
		}

		public CaseCommissions(int pCaseID)
		{
			_ParentCaseID = pCaseID;
		}
		#endregion

		#region "Properties"
		public virtual int CaseID {
			get { return _ParentCaseID; }
		}

		public virtual decimal Total {
			get { return this.Sum((com) => com.Value); }
		}
		#endregion
		#region "Methods"
		public void Load(int CaseID)
		{
			this.Clear();
			// Filters by the argument, not the stored case ID; the list is cleared first so a
			// reload does not duplicate entries.
			using (IDataReader reader = DbTools.ExecuteReader("Select * from CaseCommissions where CaseID=" + CaseID, null, DataCon.ConnectionString)) {
				while (reader.Read()) {
					CaseCommission cc = new CaseCommission();
					cc.Fill(reader);
					this.Add(cc);
				}
			}
		}

		public void Save(DataCon Dcon)
		{
			bool managedCon = true;

			// With no connection given, the method creates, commits and closes its own; a supplied
			// one is left for the caller to commit and close, though a failure still rolls it
			// back.
			if (Dcon == null) {
				managedCon = false;
				Dcon = new DataCon(DataCon.ConnectionString);
			}
			try {
				foreach (CaseCommission c in this) {
					c.CaseID = this.CaseID;
					c.Save(Dcon);
				}
				if (!managedCon)
					Dcon.Commit();
			} catch (Exception e) {
				Dcon.RollBack();
				throw;
			} finally {
				if (!managedCon)
					Dcon.Close();
			}
		}

		public void Calculate(int ArchiveID)
		{
			List<Dramelio.Model.Employees.Commissions.EmployeeComission> dummy = new List<Dramelio.Model.Employees.Commissions.EmployeeComission>();
			GlobalComissionCollection Gobal = new GlobalComissionCollection();
			JobCase TmpCase = JobCaseDataSource.Load(_ParentCaseID, null);
			bool Reload = false;
			// Reload is passed by reference to both Apply calls; only when it ends true are this
			// list and the case's transaction entry saved, with Save opening its own connection.
			Gobal.Apply(ref Reload, TmpCase, ArchiveID);
			dummy.Apply(ref Reload, TmpCase, ArchiveID);
			if (Reload) {
				this.Save(null);
				TmpCase.Expenses.TxnEntry.Save();
			}
		}

		public void UpdateEmployeeComission(int EmpID, decimal ComissionValue, int ComissionID)
		{
			foreach (CaseCommission c in this) {
				// Only the first entry matching both employee and commission ID is updated; with
				// no match, a new entry carrying this case's ID is appended.
				if (c.EmployeeID == EmpID & c.EmployeeCommissionID == ComissionID) {
					c.Value = ComissionValue;
					return;
				}
			}
			//* Add new Comission;
			CaseCommission newcom = new CaseCommission();
			newcom.EmployeeID = EmpID;
			newcom.Value = ComissionValue;
			newcom.EmployeeCommissionID = ComissionID;
			newcom.CaseID = this.CaseID;
			this.Add(newcom);
		}

		public void ClearCommission()
		{
			// Entries stay in the list and only their values become 0, so Total becomes 0.
			foreach (CaseCommission com in this) {
				com.Value = 0;
			}
		}
		#endregion
	}
}
