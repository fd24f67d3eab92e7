/*
 * Loads ReminderItem rows from the database into this list, chosen by reminder ID, by one calendar
 * day, by one month, or by pending action up to the current time. Each loader clears the list,
 * appends a filter to the shared ReminderItemBase or ReminderItemsCheck SQL text, and passes it to
 * PopulateFromReader, which turns each row into a ReminderItem. CurrentConnection is handed to
 * DbTools along with a flag saying whether it is set.
 */
using System;
using System.Data;
using System.Data.SqlClient;

using Dramelio.Common.SQLS;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Reminders
{
    public class ReminderItemCollection : GList<ReminderItem>
    {
        /// <summary>
        /// Sets the connection before Load, because PopulateFromReader reads CurrentConnection.
        /// </summary>
        public ReminderItemCollection(int ReminderID, DataCon Dcon)
        {
            this.CurrentConnection = Dcon;
            Load(ReminderID); //gets the Items

        }

        public ReminderItemCollection()
        {
        }

        public void Load(int ReminderID)
        {
            Clear();
            // ReminderID is an int, so the concatenation adds only digits.
            string sql = Sqls.GetIt(SQPE.ReminderItemBase) + " Where Reminders.ReminderID = " + ReminderID.ToString();
            PopulateFromReader(sql, null);
        }

        /// <summary>
        /// Rows are added in reader order; an empty result leaves the list empty, and the using
        /// block disposes the reader even if Fill throws.
        /// </summary>
        private void PopulateFromReader(string sql, SqlParameter[] parm)
        {
            using (IDataReader reader = DbTools.ExecuteReader(sql, parm, DataCon.ConnectionString, this.CurrentConnection, !(this.CurrentConnection == null)))
            {
                while (reader.Read())
                {
                    ReminderItem arr = new ReminderItem();
                    arr.Fill(reader);

                    this.Add(arr);
                }
            }
        }

        public void Load(DateTime certainDate)
        {
            Clear();
            DateTime dt1 = new DateTime(certainDate.Year, certainDate.Month, certainDate.Day, 0, 0, 0);//start at midnight
            DateTime dt2 = new DateTime(certainDate.Year, certainDate.Month, certainDate.Day, 23, 59, 59);//end at 23:59:59
            SqlParameter[] parms = new SqlParameter[]{
                new SqlParameter("FromDate", dt1),
                new SqlParameter("ToDate", dt2)                           
                };
            PopulateFromReader(Sqls.GetIt(SQPE.ReminderItemBase) + "  Where DueDate Between @FromDate And @ToDate ", parms);
        }

        public void Load(int MM, int Yr)
        {
            Clear();
            // DateTime throws here if MM is outside 1 to 12.
            DateTime dt1 = new DateTime(Yr, MM, 1, 0, 0, 0);//first of general month
            // For MM=2 in a leap year: dt1 becomes the 1st of March, dt2 becomes the 1st of March
            // at 23:59:59 and then the 29th of February at 23:59:59, and dt1 is reset to the 1st
            // of February at midnight.
            dt1 = dt1.AddMonths(1); //first of next general month
            DateTime dt2 = new DateTime();
            dt2 = new DateTime(dt1.Year, dt1.Month, dt1.Day, 23, 59, 59); // end of the first day of next month 
            dt2 = dt2.AddDays(-1);//last day of general month, at 23:59:59
            dt1 = new DateTime(Yr, MM, 1, 0, 0, 0); // midnight of the 1st of the month
            SqlParameter[] parms = new SqlParameter[]{
                new SqlParameter("FromDate", dt1),
                new SqlParameter("ToDate", dt2)                                   
                };
            PopulateFromReader(Sqls.GetIt(SQPE.ReminderItemBase) + " Where DueDate Between @FromDate And @ToDate ", parms);

        }

        public static ReminderItemCollection GetReminderToNow()
        {
            ReminderItemCollection rc = new ReminderItemCollection();

            rc.Clear();
            SqlParameter[] parms = new SqlParameter[]{
            new SqlParameter("now", DateTime.Now)                                                   
            };

            // Only items whose action is Unspesified or Rescheduled are selected, and this
            // bracketed group is appended directly after the ReminderItemsCheck text.
            string par = "( ";
            par += " action = " + (int)ReminderAction.Unspesified;
            par += " or action = " + (int)ReminderAction.Rescheduled;
            par += " )";

            string sql = null;
            sql = Sqls.GetIt(SQPE.ReminderItemsCheck);
            sql += par;
            rc.PopulateFromReader(sql, parms);
            return rc;

        }
    }
}
