/*
 * Loads payment options from the PaymentOptions table into a list and answers lookups by payment
 * type. GetPaymentOption tries three sources in turn: the shared CacheStorage item, then a static
 * list of options found earlier, then the database, adding each database hit to that static list.
 * GetAvaPaymentOptions keeps its own static array of available types, which resetCache clears; the
 * static option list is not cleared by it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Payments
{
    public class PaymentOptionCollection : List<PaymentOption>
    {
        static PaymentOptionCollection payments;

        public PaymentOptionCollection() : base() {}
        public void Load() 
        {
            Clear();
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PaymentOptions order  by PaymentType ", null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    PaymentOption pmt = new PaymentOption();
                    pmt.Fill(reader);
                    this.Add(pmt);
                }
            }
        }

        /// <summary>
        /// Returns options whose row has SyncStatus 0 and status 0 and that match an account with
        /// the same ID, sorted by payment type.
        /// </summary>
        public static PaymentOptionCollection GetUnSynced()
        {
            PaymentOptionCollection coll = new PaymentOptionCollection();
            string sql = null;
            sql = "Select PMT.* from PaymentOptions " +
                  " PMT Inner Join Accounts On Accounts.AccountID = PMT.PaymentOptionID" +
                  " where SyncStatus =0 " +
                  " and status =0 ";
            sql += " Order By PaymentType";
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    PaymentOption pmt = new PaymentOption();
                    pmt.Fill(reader);
                    coll.Add(pmt);
                }
            }
            return coll;
        }

        internal void Load(string Condition, string OrderBy)
        {
            Clear();
            string sql = null;
            sql = "Select * from PaymentOptions";
            // Condition and OrderBy must not be null; a condition such as "Status=0" becomes "
            // where Status=0", while one that already holds " where " is appended as given.
            if (Condition.Length > 0)
            {
                if (Condition.ToLower().IndexOf(" where ") == -1)
                    Condition = " where " + Condition;
                sql += Condition;
            }
            if (OrderBy.Length > 0)
            {
                if (OrderBy.ToLower().IndexOf(" order by ") == -1)
                    OrderBy = " order by " + OrderBy;
                sql += OrderBy;
            }
            else
                sql += " Order By PaymentType";
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    PaymentOption pmt = new PaymentOption();
                    pmt.Fill(reader);
                    this.Add(pmt);
                }
            }
        }

        static PaymentOptionType[] types;
        public static PaymentOption GetPaymentOption(PaymentOptionType PaymentType)
        {
            if (payments == null)
                payments = new PaymentOptionCollection();
            // Any exception in the cache lookup, a missing cache item among them, is swallowed and
            // the search goes on to the local list.
            try
            {
                PaymentOptionCollection collx = null;


                //get the item from cache
                collx = Dramelio.Common.Caching.CacheStorage.GetItem<PaymentOptionCollection>(Dramelio.Common.Caching.CacheItemStatusType.PaymentOptions);
                foreach (PaymentOption optPay in collx)
                {
                    // A hidden option (the seeded OtherCreditCard, the tips) gives way to one the owner
                    // added of its type; alone, it is still found below.
                    if (optPay.PaymentType == PaymentType && optPay.Status != Dramelio.Common.ObjectStatus.HiddenToUser)
                    {
                        return optPay;
                    }
                }
            }
            catch (Exception)
            { 
            }

            //load from local cache
            foreach (PaymentOption option in payments)
            {
                if (option.PaymentType == PaymentType)
                {
                    return option;
                }
            }
            //and retrieve from the database
            string cmd = "Select * from PaymentOptions where Status<>" + (int)Common.ObjectStatus.InActive + " and  Status<>" + (int)Common.ObjectStatus.OnHold ;
            cmd += " and PaymentType=" + (int)PaymentType;
            using (IDataReader reader = DbTools.ExecuteReader(cmd, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    PaymentOption option = new PaymentOption();
                    option.Fill(reader);
                    payments.Add(option);

                    return option;
                }
            }

            return null;
        }

        #region Utilities

        internal static void resetCache()
        {
            types = null;
        }
        public static PaymentOptionType[] GetAvaPaymentOptions()
        {
            // A non-empty cached array is returned as is; a null array means no types were found,
            // so the query runs again on the next call.
            if (types != null && (types.Length > 0))
                return types;
            types = null;
            string sql = "Select Distinct PaymentType from PaymentOptions where Status<>" + (int)Common.ObjectStatus.InActive + " and  Status<>" + (int)Common.ObjectStatus.HiddenToUser  ;
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                // The array grows by one per row, e.g. three distinct types give lengths 1, 2 and
                // 3, and InActive and HiddenToUser options never add a type.
                while (reader.Read())
                {
                    if (types == null)
                        types = new PaymentOptionType[1];
                    else
                        Array.Resize(ref types, types.Length + 1);
                    types[types.Length - 1] = (PaymentOptionType)reader.GetInt32(0);
                }
                return types;
            }
        }
        #endregion
    }
}
