using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Common;

namespace Dramelio.Financial
{
    /// <summary>
    /// The members carry no explicit values, so inserting one in the middle renumbers every member
    /// after it.
    /// </summary>
    public enum TermType
    {
        InvoiceStandard,
        InvoiceDateDriver,
        CustomerMessage,
        PaymentTerm,
        ShippingTerm,
        // The accounting sync saves standard, date-driven and message terms under the Based_ names;
        // invoices and bills read their defaults as Invoice, Payable and CustomerMsg.
        Based_Days = InvoiceStandard, Based_DueDate = InvoiceDateDriver, Based_Expression = CustomerMessage,
        Invoice = InvoiceStandard, Payable = InvoiceStandard, CustomerMsg = CustomerMessage
    }

    /// <summary>
    /// A payment term or customer message (table Terms), as the accounting sync imports them.
    /// </summary>
    [Serializable]
    [XmlRoot("Term")]
    [DBTable("Terms", new string[] { "TermID" }, "TermID")]
    public class Term : TORVARABase
    {
        public Term() { Name = ""; }

        public Term(int TermID) : this()
        {
            LoadRow(Fill, null, "Select * from Terms where TermID=@ID", new SqlParameter("ID", TermID));
        }

        [DBField("TermID", SqlDbType.Int, false)]
        public virtual int TermID { get; set; }
        [DBField("Name", SqlDbType.VarChar, false)]
        public virtual string Name { get; set; }
        [DBField("TermType", SqlDbType.Int, false)]
        public virtual TermType TermType { get; set; }
        [DBField("IsDefault", SqlDbType.Bit, false)]
        public virtual bool IsDefault { get; set; }
        [DBField("SyncDate", SqlDbType.DateTime, false)]
        public virtual DateTime SyncDate { get; set; }

        public virtual int Save()
        {
            return base.Save(null);
        }

        /// <summary>
        /// Whether a term of that name and type is stored.
        /// </summary>
        public static bool IsExist(string Name, TermType Type)
        {
            return AConv.ToInt(DbTools.ExecuteScaller("Select Count(*) from Terms where Name=@Name and TermType=@Type", new IDataParameter[] { new SqlParameter("Name", Name), new SqlParameter("Type", (int)Type) }, DataCon.ConnectionString)) > 0;
        }

        /// <summary>
        /// The default term of the type (else its first one); null when none is stored.
        /// </summary>
        public static Term GetDefault(TermType Type)
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select * from Terms where TermType=@Type Order By IsDefault Desc, TermID", new IDataParameter[] { new SqlParameter("Type", (int)Type) }, DataCon.ConnectionString))
                if (reader.Read())
                {
                    Term term = new Term();
                    term.Fill(reader);
                    return term;
                }
            return null;
        }
    }
}
