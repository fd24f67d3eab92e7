/*
 * Totals one archive (business day) for the cases whose table is of one type. BuildReport runs one
 * reader query for the order and guest counts, then a series of scalar sums over case expenses and
 * case payments. Every sum goes through Sum, which adds the same archive and table type filter as
 * the count query. Each query gets the ArchiveID and TableType parameters from Parms. All totals
 * stay zero until BuildReport is called.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Catalog;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Payments;

namespace Dramelio.Financial
{
    /// <summary>
    /// The totals of one archive (business day) for the cases of one table type: orders, guests,
    /// subtotal, taxes, net total and payments by kind. BuildReport reads them.
    /// </summary>
    [Serializable]
    public class ArchiveSummery : IArchiveSummery
    {
        /// <summary>
        /// Fixed at construction. TableTypeID can still be changed before BuildReport to total
        /// another table type.
        /// </summary>
        readonly int _archiveID;

        public ArchiveSummery(int ArchiveID, int TableTypeID)
        {
            _archiveID = ArchiveID;
            this.TableTypeID = TableTypeID;
            // The title is the enum name of the table type. A value that is not defined in the
            // enum prints as its number.
            Title = ((TableType)TableTypeID).ToString();
        }

        public string Title { get; set; }
        public int TableTypeID { get; set; }
        public decimal CashPayment { get; private set; }
        public decimal CCPayment { get; private set; }
        public decimal Change { get; private set; }
        public int GuestCount { get; private set; }
        public decimal NetTotal { get; private set; }
        public int OrderCounts { get; private set; }
        public decimal SubTotal { get; private set; }
        public decimal Taxes { get; private set; }
        public decimal TipCard { get; private set; }
        public decimal TipCash { get; private set; }

        /// <summary>
        /// Shared by the count query and the subquery that Sum appends, so both pick out the same
        /// cases.
        /// </summary>
        const string CasesOfType = " From Cases C Inner Join Tables T On T.TableID = C.TableID Where C.ArchiveID=@ArchiveID and T.TableType=@TableType ";

        /// <summary>
        /// Change is what was tendered beyond the net total, and never goes below zero. For
        /// example, cash 50 plus card 30 against a net total of 70 gives 10, while cash 50 against
        /// 70 gives 0.
        /// </summary>
        public void BuildReport()
        {
            using (IDataReader r = Read("Select Count(C.ID), Sum(C.GuestCount)" + CasesOfType))
                if (r.Read())
                {
                    OrderCounts = AConv.ToInt(r[0]);
                    GuestCount = AConv.ToInt(r[1]);
                }
            SubTotal = Sum("Select Sum(CE.Value) From CasesExpenses CE Inner Join CasesExpenseTypes CET On CET.CaseExpenseTypeID = CE.CaseExpenseTypeID Where CET.ItemType In (" + (int)LineItemType.SubTotalItem + ")");
            Taxes = Sum("Select Sum(CE.Value) From CasesExpenses CE Inner Join CasesExpenseTypes CET On CET.CaseExpenseTypeID = CE.CaseExpenseTypeID Where CET.ItemType In (" + (int)LineItemType.SalesTaxItem + "," + (int)LineItemType.TaxesItem + ")");
            NetTotal = Sum("Select Sum(CE.Value) From CasesExpenses CE Inner Join CasesExpenseTypes CET On CET.CaseExpenseTypeID = CE.CaseExpenseTypeID Where CET.ItemType In (" + (int)LineItemType.NetTotalItem + ")");
            CashPayment = Payments(PaymentOptionType.Cash);
            TipCash = Payments(PaymentOptionType.TipCash);
            TipCard = Payments(PaymentOptionType.TipCard);
            // Every payment kind other than cash and the three tip kinds is counted here as a card
            // payment.
            CCPayment = Sum("Select Sum(CP.Amount) From CasePayments CP Inner Join PaymentOptions PO On PO.PaymentOptionID = CP.PaymentOptionID Where PO.PaymentType Not In ("
                + (int)PaymentOptionType.Cash + "," + (int)PaymentOptionType.TipCash + "," + (int)PaymentOptionType.TipCard + "," + (int)PaymentOptionType.TipCheck + ")");
            // What was tendered over the net total went back as change.
            Change = Math.Max(0, CashPayment + CCPayment - NetTotal);
        }

        decimal Payments(PaymentOptionType type)
        {
            return Sum("Select Sum(CP.Amount) From CasePayments CP Inner Join PaymentOptions PO On PO.PaymentOptionID = CP.PaymentOptionID Where PO.PaymentType=" + (int)type);
        }

        /// <summary>
        /// Sums over the rows of this archive's cases of this table type.
        /// </summary>
        decimal Sum(string sql)
        {
            // Payment queries alias CasePayments as " CP ", and expense queries use CE. Any query
            // containing " CP " is filtered on CP.CaseID.
            string alias = sql.IndexOf(" CP ") > 0 ? "CP" : "CE";
            // The filter is joined with "and", so every query passed in must already end in a
            // Where clause.
            sql += " and " + alias + ".CaseID In (Select C.ID" + CasesOfType + ")";
            return AConv.ToDecimal(DbTools.ExecuteScaller(sql, Parms(), DataCon.ConnectionString));
        }

        IDataReader Read(string sql)
        {
            return DbTools.ExecuteReader(sql, Parms(), DataCon.ConnectionString);
        }

        IDataParameter[] Parms()
        {
            // A new array is built for each query, because a SqlParameter cannot be added to a
            // second command's parameter collection while another collection holds it.
            return new IDataParameter[] { new SqlParameter("ArchiveID", _archiveID), new SqlParameter("TableType", TableTypeID) };
        }
    }
}
