/*
 * Reads checks from the database into a list, either filtered by type, account and print date or
 * by sync status, and creates and saves new checks. Both query paths end in PopulateFromReader,
 * which clears the list and adds one filled Check per row, so a list loaded twice holds only the
 * second result.
 */
using System;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Data.Tools;
using Dramelio.Data;

namespace Dramelio.Financial.Checks
{
    [Serializable, XmlRoot("Checks")]
    public class CheckCollection : List<Check>
    {
        #region Public Methods
        public void Load()
        {

        }
        public static CheckCollection GetCheckByType(CheckType CheckType,int FromAccountID,int ToAccountID)
        {
            // MinValue for both dates turns off the print date filter in the full overload.
            return (GetCheckByType(CheckType,FromAccountID,ToAccountID,DateTime.MinValue,DateTime.MinValue));

        }
        /// <summary>
        /// Each active filter is appended to st, joined with "and"; if no filter is active, no
        /// where clause is added. For example, Notset, FromAccountID 5, ToAccountID 0 and no dates
        /// give a where clause on FromAccount = 5 alone, with parms left null.
        /// </summary>
        public static CheckCollection GetCheckByType(CheckType CheckType,int FromAccountID,int ToAccountID,DateTime StartDate,DateTime EndDate)
        {
            string sql = Check.baseSelSQL;
            string st = "";
            SqlParameter[] parms = null;
            
            // Notset disables the type filter. The type is written into the query as its number.
            if(CheckType!=CheckType.Notset)
            {
                if (!string.IsNullOrEmpty(st))
                {
                    st += " and ";
                }
                st += "   Type=" + (int)CheckType;
            }

            // Zero or negative account IDs turn off the account filters.
            if (FromAccountID > 0)
            {
                if (!string.IsNullOrEmpty(st))
                {
                    st += " and ";
                }
                st += "   FromAccount = " + FromAccountID;
            }
            if (ToAccountID > 0)
            {
                if (!string.IsNullOrEmpty(st))
                {
                    st += " and ";
                }
                st += "   ToAccount =" + ToAccountID;
            }           
            // With both dates set, the range includes both ends. A StartDate alone gives an open
            // upper bound, and an EndDate alone is ignored.
            if (EndDate!=DateTime.MinValue && StartDate!=DateTime.MinValue)
            {
                if (!string.IsNullOrEmpty(st))
                {
                    st += " and ";
                }
                    st += "   (PrintDate Between @StartDate And @EndDate)";

                    parms = new SqlParameter[]{ 
                        new SqlParameter("StartDate",StartDate),
                        new SqlParameter("EndDate",EndDate)};
               
            }
            else if (StartDate != DateTime.MinValue)
            {
                if (!string.IsNullOrEmpty(st))
                {
                    st += " and ";
                }
                st += "   (PrintDate >= @StartDate )";

                parms = new SqlParameter[]{
                    new SqlParameter("StartDate",StartDate) };
            }

            CheckCollection cks = new CheckCollection();

            // The where keyword is added only here, once all filters are known.
            if (!string.IsNullOrEmpty(st))
            {
                st = " where " + st;
            }

            sql = sql + st + " Order By PrintDate";
            cks.PopulateFromReader(sql, parms);
            return cks;

        }
        public static Check CreateCheck(int FromAccount, int ToAccount, decimal Value, CheckType Type, string Name, DataCon dcn)
        {
            return (CreateCheck(FromAccount, ToAccount, Value, Type, Name, System.DateTime.MinValue,System.DateTime.MinValue, dcn));
        }
        public static Check CreateCheck(int FromAccount, int ToAccount, decimal Value, CheckType Type, string Name,DateTime DueDate,DateTime ExpireDate, DataCon dcn)
        {
            Check c = new Check(FromAccount, ToAccount, Value, Type, Name,DueDate,ExpireDate);
            // The check is saved through dcn before it is returned.
            c.Save(dcn);
            return c;
        }
        public void LoadUnsynced()
        {
            // Selects only rows whose SyncStatus equals the NotSync value, written into the query
            // as its number.
            PopulateFromReader(Check.baseSelSQL + " where SyncStatus="+(int)SyncResult.NotSync, null);


        }
        private void PopulateFromReader(string st, SqlParameter[] parms)
        {
            this.Clear();
            // The reader is disposed when the using block ends, even if Fill throws.
            using (IDataReader dr = DbTools.ExecuteReader(st, parms, DataCon.ConnectionString))
            {

                while (dr.Read())
                {
                    Check c = new Check();
                    c.Fill(dr);
                    this.Add(c);

                }

            }
        }
        #endregion
    }
}
