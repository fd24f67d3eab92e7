/*
 * Stores per-employee name and value settings in the EmployeesSettings table and lets a collection
 * of them be used like a small dictionary. EmployeeSetting maps one row. Fill reads that row by
 * column position, and saving goes through the base class, after which two employee cache items
 * are reset. The extension methods treat an ICollection<EmployeeSetting> as one employee's
 * settings: Load fills it from the database, GetValue and SetValue look names up
 * case-insensitively, Add queues an unsaved setting, and Save stamps the employee id on every item
 * before saving it.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Xml.Serialization;
using Dramelio.Data.Attributes;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Model.Employees
{
    [Serializable()]
    [XmlRoot("EmployeesSettings")]
    [DBTable("EmployeesSettings", new String[] { "EmployeeSettingID" }, "EmployeeSettingID", "FillPricekey")]
    public class EmployeeSetting : TORVARABase
    {

        // Both strings start empty rather than null, so the ToLower comparisons in GetValue and
        // SetValue still work on a setting whose name was never assigned.
        public EmployeeSetting()
        {
            SettingName = "";
            SettingValue = "";
           
        }
        



        [DBField("EmployeeSettingID", System.Data.SqlDbType.Int, false, false)]
        public virtual int EmployeeSettingID
        {
            get
            {
                return _EmployeeSettingID;
            }
            set
            {
                _EmployeeSettingID = value;
            }
        }

        [DBField("EmployeeID", System.Data.SqlDbType.Int, false, false)]
        public virtual int EmployeeID
        {
            get
            {
                return _EmployeeID;
            }
            set
            {
                _EmployeeID = value;
            }
        }
        [DBField("SettingName", System.Data.SqlDbType.NVarChar, false, false)]
        public virtual string SettingName
        {
            get
            {
                return _SettingName;
            }
            set
            {
                _SettingName = value;
            }
        }
        [DBField("SettingValue", System.Data.SqlDbType.NVarChar, false, false)]
        public virtual string SettingValue
        {
            get
            {
                return _SettingValue;
            }
            set
            {
                _SettingValue = value;
            }
        }
      

      
      public virtual bool Load(int employeeSettingID)
        {
         return Load(" where EmployeeSettingID =" + employeeSettingID.ToString());
        }

      // Passes a null DataCon to the overload below and returns true whenever that call does not
      // throw.
      public virtual bool Save()
      {
          Save(null);
          return true;
      }

      // Saves through the base class first and then resets the Last10Employees and Employees cache
      // items so later reads rebuild them; the resets run only if base.Save returns without
      // throwing.
      public virtual bool Save(DataCon dcon)
      {
          base.Save(dcon);
          Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.Last10Employees);
          Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.Employees);
          return true;
      }
      

      
       



      // Reads by ordinal, so the reader's first four columns must be EmployeeSettingID,
      // EmployeeID, SettingName and SettingValue in that order, and GetString throws on a NULL
      // name or value. Clearing dirty and calling MarkClean at the end makes the object start from
      // the state just read.
      protected internal virtual void Fill(System.Data.IDataReader reader)
      {
          EmployeeSettingID = reader.GetInt32(0);
          EmployeeID = reader.GetInt32(1);
          SettingName = reader.GetString(2);
          SettingValue = reader.GetString(3);
        
          this.dirty = false;
          MarkClean();
      }
   

      
      private int _EmployeeSettingID;
      private int _EmployeeID;
      private string _SettingName;
      private string _SettingValue;
    }

    public static class EmployeeSettingExtenstion
    {
        /// <summary>
        /// Empties the collection before reading, so a second call does not duplicate entries, and
        /// an id with no rows leaves the collection empty. Select * relies on the table's column
        /// order matching the ordinals in Fill.
        /// </summary>
        public static void Load(this ICollection<EmployeeSetting> sender, int EmployeeID)
        {
            sender.Clear(); 
            using (System.Data.IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select * from EmployeesSettings where EmployeeID = " + EmployeeID, null, Dramelio.Data.DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    EmployeeSetting setting = new EmployeeSetting();
                    setting.Fill(reader);
                    sender.Add(setting);
                }
            }

        }

        /// <summary>
        /// Assigns the given id to every item, including ones created by Add with no id, and saves
        /// them one at a time; each save also resets the employee caches.
        /// </summary>
        public static void Save(this ICollection<EmployeeSetting> sender, int EmployeeID)
        {
            foreach (EmployeeSetting setting in sender)
            {
                setting.EmployeeID = EmployeeID;
                setting.Save(); 
            }
        }



        /// <summary>
        /// Changes the collection in memory only: the new setting has EmployeeID 0, and nothing
        /// reaches the database until the collection's Save is called.
        /// </summary>
        public static void Add(this ICollection<EmployeeSetting> sender, string SettingName, string SettingValue)
        {
            EmployeeSetting mySetting = new EmployeeSetting();
            mySetting.SettingName = SettingName;
            mySetting.SettingValue = SettingValue;
            sender.Add(mySetting);
          }
        
        /// <summary>
        /// Trims and lowercases only the requested name, while stored names are only lowercased.
        /// Asking for ' Theme ' finds a stored 'theme', but a stored ' theme' never matches. The
        /// first match wins, and an empty collection or no match returns DefaultValue.
        /// </summary>
        public static string GetValue(this ICollection<EmployeeSetting> sender, string settingName, string DefaultValue)
        {
            foreach (EmployeeSetting item in sender)
            {
                if (item.SettingName.ToLower() == settingName.Trim().ToLower())
                {
                    return item.SettingValue; 
                }
            }
            return DefaultValue;
        }

        /// <summary>
        /// Updates and saves the first setting whose name matches in the same way as GetValue;
        /// employeeId is used only when nothing matches.
        /// </summary>
        public static void SetValue(this ICollection<EmployeeSetting> sender, int employeeId ,string settingName, string SettingValue)
        {
            foreach (EmployeeSetting item in sender)
            {
                if (item.SettingName.ToLower() == settingName.Trim().ToLower())
                {
                    item.SettingValue = SettingValue;
                    // A null value is stored as ''.
                    item.UpdateField("SettingValue", SettingValue == null ? "" : SettingValue);
                    item.Save(); 
                    return; 
                }
            }

            // A new setting needs an owner, so id 0 throws before anything is saved.
            if (employeeId == 0)
            {
                throw new Exception("Employee ID is not set for this setting "); 
            }
            EmployeeSetting mySetting = new EmployeeSetting();
            mySetting.SettingName = settingName;
            mySetting.SettingValue = SettingValue;
            mySetting.EmployeeID = employeeId;
            // The setting joins the collection only after Save returns, so a failed insert leaves
            // the collection unchanged and the exception reaches the caller.
            try
            {
                mySetting.Save();
                sender.Add(mySetting);
            }
            catch (Exception)
            {
                
                throw;
            }
        }

    }

}
