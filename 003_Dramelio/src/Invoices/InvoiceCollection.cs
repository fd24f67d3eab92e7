/*
 * Holds the invoices of one job case and keeps their codes unique: Add(Invoice) refuses an invoice
 * while Locked or when one with the same Code is already present. New invoices get codes built
 * from the case ID and the current count. Invoices come in through CreateNewInvoice and Add,
 * through Load from the parent case's Bills rows, or through LoadUneSyncedInvoices, which gathers
 * invoices across every case still waiting for export. Save writes only when some invoice is
 * dirty. SendAdminMail mails the sync counts and log text, and records failures in LastError,
 * which is mirrored to the parent case.
 */
using System;
using System.Data;
using System.Text;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Logging;
using Dramelio.Model.Employees;
using Dramelio.Order;
using Dramelio.UserDefinedFields;

namespace Dramelio.Invoices
{
    [Serializable]
    [XmlRoot("Invoices")]
    public class InvoiceCollection : GList<Invoice>
    {
        public string CustomerMsg;
        public JobCase Parent;
        public string Term;
        public int CasesFailCount = 0;
        public int CasesSentCount = 0;
        internal bool Loaded = false;
        /// <summary>
        /// While true, Add(Invoice) refuses every invoice. The Load methods then drop their rows,
        /// and Add(DateTime, int, bool) returns null.
        /// </summary>
        public bool Locked = false;
        private string mAdminMail;
        private string mLastError = "";

        public InvoiceCollection(JobCase ParentCase)
        {
            Parent = ParentCase;
        }

        /// <summary>
        /// Linear search for the first invoice whose Code equals code, compared ordinally and
        /// case-sensitively. Returns null when none matches.
        /// </summary>
        public virtual Invoice this[string code]
        {
            get
            {
                foreach (Invoice item in this)
                {
                    if (item.Code == code)
                        return item;
                }
                return null;
            }
        }

        /// <summary>
        /// Setting this also copies the message to the parent case, so SendAdminMail errors surface
        /// on the JobCase too; with no parent, only the local copy changes.
        /// </summary>
        public virtual string LastError
        {
            get
            {
                return mLastError;
            }
            set
            {
                mLastError = value;

                if (Parent != null)
                {
                    Parent.LastError = value;
                }
            }
        }

        /// <summary>
        /// True as soon as any invoice is dirty. An empty collection is never dirty, so Save skips
        /// the database for it.
        /// </summary>
        public virtual bool Dirty
        {
            get
            {
                foreach (Invoice item in this)
                {
                    if (item.dirty)
                        return true;
                }
                return false;
            }
        }

        public virtual string AdminMail
        {
            get
            {
                return mAdminMail;
            }
            set
            {
                mAdminMail = value;
            }
        }

        public Invoice CreateNewInvoice()
        {
            return CreateNewInvoice(DateTime.Today, Parent.ID);
        }

        /// <summary>
        /// The invoice is dated today and owned by the current user. With a parent, it also gets
        /// the next code from CreateNewCode and a copy of each parent attribute's title and value.
        /// The invoice is not added to the collection.
        /// </summary>
        public Invoice CreateNewInvoice(DateTime InvDate, int CaseID, bool CheckCode = false)
        {
            var Nv = new Invoice(Parent)
            {
                InvDate = DateTime.Today,
                UserID = Services.CurrentUser.ID,
                CaseID = CaseID
            };

            if (Parent != null)
            {
                Nv.Code = CreateNewCode(CaseID);

                for (int i = 0; i <= Parent.Attributes.Count - 1; i++)
                {
                    UDFItem udfItem = Parent.Attributes[i];
                    Nv.Attributes.Add(udfItem.Title, udfItem.Value);
                }
            }

            return Nv;
        }

        /// <summary>
        /// Returns null when Add(Invoice) refuses the invoice, that is, while Locked or when its
        /// code already exists.
        /// </summary>
        public virtual Invoice Add(DateTime InvDate, int CaseID, bool CheckCode = false)
        {
            var Nv = this.CreateNewInvoice(InvDate, CaseID, CheckCode);

            if (Add(Nv))
            {
                return Nv;
            }
            else
            {
                return null;
            }
        }

        /// <summary>
        /// The suffix depends only on the current Count: zero invoices give the bare case ID, one
        /// to ten give -A to -J, and more than ten give -AAA. For case 512 holding two invoices the
        /// code is 512-B; from eleven on, every call yields 512-AAA, so Add accepts only the first
        /// of those.
        /// </summary>
        public string CreateNewCode(int CaseID)
        {
            string RetVal = "-AAA";
            switch (Count)
            {
                case 0:
                    RetVal = "";
                    break;

                case 1:
                    RetVal = "-A";
                    break;

                case 2:
                    RetVal = "-B";
                    break;

                case 3:
                    RetVal = "-C";
                    break;

                case 4:
                    RetVal = "-D";
                    break;

                case 5:
                    RetVal = "-E";
                    break;

                case 6:
                    RetVal = "-F";
                    break;

                case 7:
                    RetVal = "-G";
                    break;

                case 8:
                    RetVal = "-H";
                    break;

                case 9:
                    RetVal = "-I";
                    break;

                case 10:
                    RetVal = "-J";
                    break;
            }
            return CaseID + RetVal;
        }

        /// <summary>
        /// A duplicate code or a locked collection returns false and leaves the list unchanged.
        /// </summary>
        public virtual bool Add(Invoice Inv)
        {
            if (Locked)
            {
                return false;
            }
            foreach (Invoice item in this)
            {
                if (item.Code == Inv.Code)
                {
                    return false;
                }
            }
            base.Add(Inv);
            return true;
        }

        /// <summary>
        /// When nothing is dirty, it writes nothing and reports success. Otherwise it calls Save on
        /// every invoice and on its attributes, not only on the dirty ones, so the shown paths only
        /// ever return true.
        /// </summary>
        internal bool Save(DataCon DbHandler)
        {
            if (!Dirty)
                return true;
            foreach (Invoice I in this)
            {
                I.Save(DbHandler);
                I.Attributes.Save(DbHandler);
            }
            Loaded = true;
            return true;
        }

        /// <summary>
        /// Blind-copies the counts and the AdminMail log to each notify-error employee whose
        /// trimmed address contains both "@" and a dot. On a blank host or a send exception it
        /// returns false, sets LastError and writes an event-log entry; a null host throws inside
        /// the try and is handled the same way.
        /// </summary>
        public virtual bool SendAdminMail()
        {
            var body = new StringBuilder();
            body.Append("Northbay Invoice Notification");
            body.Append("\n");
            body.Append("\n");
            body.Append("Cases Synced : " + CasesSentCount + "\n"
                + " Cases Not Synced : " + CasesFailCount);
            body.Append("\n");
            body.Append("\n");
            body.Append("Log: ");
            body.Append("\n");
            body.Append(mAdminMail);
            var MMsg = new System.Net.Mail.MailMessage("invoicesync@northbay.example", "support@vendor.example");
            var EmployeerCollection = EmployeeCollection.NotifyErrorUsers();
            foreach (Employee user in EmployeerCollection)
            {
                if (user.Email.Trim().IndexOf("@", StringComparison.Ordinal) != -1 && user.Email.Trim().IndexOf(".", StringComparison.Ordinal) != -1)
                {
                    MMsg.Bcc.Add(new System.Net.Mail.MailAddress(user.Email));
                }
            }

            MMsg.Subject = "Northbay Invoice Sync Error Notification From " + Environment.MachineName;
            MMsg.Body = body.ToString();
            try
            {
                string Host;
                Host = Services.GetMailHost();
                if (string.IsNullOrEmpty(Host.Trim()))
                {
                    LastError = "You have to set the mail host of your server , you can do this in the quickbooks setting page";
                    Services.WriteToEventLog(LastError, System.Diagnostics.EventLogEntryType.Error, "Application");
                    return false;
                }
                var SMTPClient = new System.Net.Mail.SmtpClient(Host);
                SMTPClient.Send(MMsg);
            }
            catch (Exception ex)
            {
                LastError = "The following problem occurred when attempting to send your email: " + ex.Message;
                Services.WriteToEventLog(LastError, System.Diagnostics.EventLogEntryType.Error, "Application");
                return false;
            }

            return true;
        }

        /// <summary>
        /// Replaces the contents with one clean invoice per row that has an InvoiceCode; rows with
        /// a null code are skipped. An invoice whose Items list is empty is passed to DeleteMe
        /// instead of joining the collection.
        /// </summary>
        internal void Load(System.Data.DataTable Dt)
        {
            Clear();
            Invoice Bl = null;
            foreach (System.Data.DataRow Ri in Dt.Rows)
            {
                if (!(AConv.IsDBNull(Ri["InvoiceCode"])))
                {
                    Bl = new Invoice(Parent)
                    {
                        Code = (string)Ri["InvoiceCode"],
                        CaseID = (int)Ri["InvoiceCaseID"],
                        ID = (int)Ri["InvID"],
                        InvDate = (DateTime)Ri["InvDate"],
                        UserID = (int)Ri["InvUserID"],
                        dirty = false,
                    };
                    if (Bl.Items.Count == 0)
                        Bl.DeleteMe("All items has been deleted ");
                    else
                        this.Add(Bl);
                }
            }
            Loaded = true;
        }

        /// <summary>
        /// Filters on Parent.ID, so Parent must be set, and creates its own DataCon when none is
        /// given. Always returns true.
        /// </summary>
        public bool Load(int CaseID, DataCon DbHandler = null)
        {
            if (DbHandler == null)
            {
                DbHandler = new DataCon(DataCon.ConnectionString);
            }
            var Dt = new DataTable();

            string SQLStr = "Select Bi.CaseID InvoiceCaseID ,Bi.Code InvoiceCode , Bi.InvDate ,Bi.ID  InvID , Bi.UserID InvUserID ";
            SQLStr += " from Bills Bi where caseid=" + Parent.ID; 

            DbTools.Fill(ref Dt, SQLStr, DataCon.ConnectionString, null, DbHandler);
            Clear();
            Load(Dt);
            return true;
        }

        /// <summary>
        /// Returns the count of invoices whose cases do not come from the website
        /// and are not ready to call, invoiced or waiting for review.
        /// </summary>
        /// <returns></returns>
        public static int GetUnExportedInvoicesCount(DataCon DBHandler = null)
        {
            // The filter matches LoadUneSyncedInvoices, but the loader also drops invoices with a
            // zero item subtotal, so the two results can differ.
            string SQLStr = " SELECT Count (Bills.ID) from Bills ";
            SQLStr += " Inner Join Cases On Bills.CaseID = cases.ID ";
            SQLStr += " where Source <>" + (int)CaseSource.Website + "  ";
            
            SQLStr +=" And status not in ("+ (int)CaseStatus.ReadyToCallPhone +"," + (int)CaseStatus.ReadyToCallCustomer + "," + (int)CaseStatus.Invoiced +","+(int)CaseStatus.WaitingForReview+")";
            var CountRes = DbTools.ExecuteScaller(SQLStr, null, DataCon.ConnectionString);
            // A null or DBNull result counts as zero; any other value is unboxed as an int.
            if (CountRes != null && !Convert.IsDBNull(CountRes))
            {
                return (int)CountRes;
            }
            return 0;
        }
        /// <summary>
        /// Records the start time in Services._StartTime, then fills the collection in code order
        /// with parentless invoices. Invoices with a zero item subtotal are left out, and Add
        /// rejects a repeated code.
        /// </summary>
        public void LoadUneSyncedInvoices(DataCon DBHandler = null)
        {
            this.Clear();
            Services._StartTime = DateTime.Now;
            string SQLStr = Invoice.BaseSelSql;
            SQLStr += " Inner Join Cases On Bills.CaseID = cases.ID ";
            SQLStr += " where  Source <>" + (int)CaseSource.Website + "  ";
            SQLStr += " And status not in (" + (int)CaseStatus.ReadyToCallPhone + "," + (int)CaseStatus.ReadyToCallCustomer + "," + (int)CaseStatus.Invoiced + "," + (int)CaseStatus.WaitingForReview + ")";
            SQLStr += " Order BY Bills.Code";
            using (var Result = DbTools.ExecuteReader(SQLStr, null, DataCon.ConnectionString))
            {
                while (Result.Read())
                {
                    var CurInvoice = new Invoice();
                    CurInvoice.Fill(Result);
                    if (CurInvoice.Items.SubTotal != 0)
                    {
                        this.Add(CurInvoice);
                    }
                }
            }
        }

        /// <summary>
        /// The collection has no parent, so CreateNewInvoice() cannot be used on it and LastError
        /// stays local.
        /// </summary>
        public static InvoiceCollection GetUnExportedInvoices(DataCon DBHandler = null)
        {
            var Invoices = new InvoiceCollection(null);
            Invoices.LoadUneSyncedInvoices();
            return Invoices;
        }
    }
}
