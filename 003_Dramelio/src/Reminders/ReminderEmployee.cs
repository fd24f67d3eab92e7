/*
 * Maps one row of the ReminderEmployees table, which pairs a reminder with an employee. Each
 * setter sets the inherited dirty flag only when the value changes. The two Fill methods populate
 * an instance from query results, and Load fetches a row by key and fills from it.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Model.Employees;
namespace Dramelio.Reminders
{
	[Serializable]
	[XmlRoot("ReminderEmployees")]
	[DBTable("ReminderEmployees", new[] { "ReminderEmployeeID" }, "ReminderEmployeeID", "FillPricekey")]
	
	public class ReminderEmployee : TORVARABase
	{
		private int _EmployeeID;
		private int _ReminderEmployeeID;
		private int _ReminderID;
		
		public ReminderEmployee()
		{
		}
        [DBField("ReminderID", SqlDbType.Int, false, false)]        
        public virtual int ReminderID
        {
            get { return _ReminderID; }
            set
            {
                // Comparing before assigning keeps a same-value assignment from marking the record
                // dirty.
                if (value != _ReminderID)
                {
                    _ReminderID = value;
                    dirty = true;
                }
            }
        }

        [DBField("EmployeeID", SqlDbType.Int, false, false)]        
        public virtual int EmployeeID
        {
            get { return _EmployeeID; }
            set
            {
                if (value != _EmployeeID)
                {
                    _EmployeeID = value;
                    dirty = true;
                }
            }
        }

        [DBField("ReminderEmployeeID", SqlDbType.Int, false, false)]        
        public virtual int ReminderEmployeeID
        {
            get { return _ReminderEmployeeID; }
            set
            {
                if (value != _ReminderEmployeeID)
                {
                    _ReminderEmployeeID = value;
                    dirty = true;
                }
            }
        }

        public string EmployeeName
        {
            // Looked up by EmployeeID on every read. Because it has no setter, Fill(DataRow) skips
            // it.
            get { return EmployeeCollection.GetUserName(EmployeeID); }
        }

        public virtual bool Load(int ReminderEmployeeID)
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select * from ReminderEmployees where ReminderEmployeeID =" + ReminderEmployeeID, null, DataCon.ConnectionString))
            {
                // If several rows match, each Fill overwrites the last. With no rows the object is
                // left unchanged, and true is returned in both cases.
                while (reader.Read())
                    this.Fill(reader);
            }
            return true;
        }

        public virtual void Fill(IDataReader reader)
        {
            // Reads by column position, so the first three columns must be ReminderID, EmployeeID
            // and ReminderEmployeeID in that order. Writing the fields directly leaves the dirty
            // flag untouched.
            _ReminderID = reader.GetInt32(0);
            _EmployeeID = reader.GetInt32(1);
            _ReminderEmployeeID = reader.GetInt32(2);
        }

        public virtual void Fill(DataRow dr)
        {
            PropertyDescriptorCollection attributes = TypeDescriptor.GetProperties(this);
            for (int i = 0; i < attributes.Count; i++)
            {
                PropertyDescriptor property = attributes[i];
                if (property.IsReadOnly)
                {
                    continue;
                }
                try
                {
                    // Each value is converted to the runtime type of the property's current value
                    // and set through the setter, which marks the record dirty on change. A DBNull
                    // column, a missing column or a failed conversion leaves the property as it
                    // was.
                    if (!dr[property.Name].Equals(DBNull.Value))
                        property.SetValue(this, Convert.ChangeType(dr[property.Name], property.GetValue(this).GetType()));
                }
                catch (Exception) { }
            }
        }
    }
}
