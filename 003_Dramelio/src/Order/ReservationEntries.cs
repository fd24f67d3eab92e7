/*
 * Fills the list with the current company's reservations for one calendar day, read from the
 * Reservations table and ordered by ReservationTime.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Order
{
    /// <summary>
    /// The reservations of a day, in time order.
    /// </summary>
    [Serializable]
    public class ReservationEntries : List<ReservationEntry>
    {
        public void GetTodayReservation(DateTime day)
        {
            // Clearing first makes a reload replace the day rather than add to it.
            Clear();
            // The range runs from midnight of the day up to, but not including, the next midnight,
            // so a booking at 23:59 counts and one at 00:00 of the next day does not.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from Reservations where ReservationTime >= @From and ReservationTime < @To and CompanyID=@CompanyID Order By ReservationTime",
                new IDataParameter[] { new SqlParameter("From", day.Date), new SqlParameter("To", day.Date.AddDays(1)), new SqlParameter("CompanyID", Services.CurrentCompanyID) },
                DataCon.ConnectionString))
                while (reader.Read())
                {
                    ReservationEntry entry = new ReservationEntry();
                    entry.Fill(reader);
                    Add(entry);
                }
        }
    }
}
