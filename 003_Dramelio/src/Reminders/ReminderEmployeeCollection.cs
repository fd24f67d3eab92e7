/*
 * Holds the employees linked to one reminder and saves changes by comparing them with what was
 * loaded. Load fills the list and keeps a clone of each row in _OrgEmps. Save writes each current
 * entry, removes its match from that snapshot, then deletes the originals that remain.
 */
using System.Collections.Generic;

using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Reminders
{
	public class ReminderEmployeeCollection :List<ReminderEmployee>
	{
	    private readonly List<ReminderEmployee> _OrgEmps=new List<ReminderEmployee>();
        internal void Load(int ReminderID)
        {
            this.Clear();
            using (System.Data.IDataReader reader = DbTools.ExecuteReader("Select * from ReminderEmployees where REminderID=" + ReminderID, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ReminderEmployee em = new ReminderEmployee();
                    em.Fill(reader);
                    this.Add(em);
                    _OrgEmps.Add((ReminderEmployee)em.Clone());
                }
            }

        }
        internal void Save(int ReminderID,DataCon dcon)
        {
            foreach (ReminderEmployee emp in this)
            {
                emp.ReminderID = ReminderID;
                emp.Save(dcon);
                foreach (ReminderEmployee org in _OrgEmps)
                {
                    if (org.EmployeeID == emp.EmployeeID)
                    {
                        // Breaking right after Remove stops the foreach from going on over a list
                        // that was just changed, which would throw.
                        _OrgEmps.Remove(org);
                        break;
                    }
                }
            }
            // Example: load employees 5 and 7, remove 7 and add 9. Save writes 5 and 9 and drops 5
            // from the snapshot, so only 7 is deleted.
            foreach (ReminderEmployee org in _OrgEmps)
            {
                org.Delete(dcon," EmployeeID="+org.EmployeeID+" and reminderid="+ReminderID);
            }
        }



	}
}
