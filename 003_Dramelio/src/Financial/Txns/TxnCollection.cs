/*
 * Holds the transaction lines of a journal entry as a list of Txn. Load appends one Txn per
 * matching row of Txns in TxnID order and stamps each with the connection it was read on. NewTxn
 * builds an unsaved line. The extension methods find a line by account or by variant ID.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Financial.Txns
{
    [Serializable]
    [XmlRoot("Txns")]
    public class TxnCollection : List<Txn>
    {
        public TxnCollection() { }

        /// <summary>
        /// Loads the lines matching the condition, through dcon when one is given.
        /// </summary>
        public virtual void Load(string condition, DataCon dcon)
        {
            // The condition goes into the where clause whole, so it must be SQL over Txns columns.
            string sql = "Select * from Txns Where " + condition + " Order By TxnID";
            // With a dcon the read goes through it; otherwise only the connection string is given.
            IDataReader reader = dcon == null ? DbTools.ExecuteReader(sql, null, DataCon.ConnectionString)
                                              : DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, dcon);
            using (reader)
            {
                // Load never clears the list first, so loading twice appends the same rows again.
                while (reader.Read())
                {
                    Txn t = new Txn();
                    t.Fill(reader);
                    // Each line keeps the dcon it was read through, which is null when none was
                    // given.
                    t.DBContext = dcon;
                    Add(t);
                }
            }
        }

        internal static Txn NewTxn(int accountID, decimal credit, decimal debit, GADocumentType type, int variantID, DateTime date, int caseID)
        {
            Txn t = new Txn();
            t.AccountID = accountID;
            t.Credit = credit;
            t.Debit = debit;
            t.DocumentType = type;
            t.VariantID = variantID;
            // DateTime.MinValue stands for no date given and is replaced by the current time.
            t.TxnDate = date == DateTime.MinValue ? DateTime.Now : date;
            t.CaseID = caseID;
            return t;
        }
    }

    public static class TxnExtension
    {
        public static Txn GetTxn(this TxnCollection sender, int AccountID)
        {
            // Find returns the first line with that account, or the type's default when none has
            // it; later lines for the same account are not reached.
            return sender.Find(t => t.AccountID == AccountID);
        }

        public static Txn GetTxnByVariantID(this TxnCollection sender, int VariantID)
        {
            return sender.Find(t => t.VariantID == VariantID);
        }
    }
}
