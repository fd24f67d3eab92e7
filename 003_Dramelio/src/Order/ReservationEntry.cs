/*
 * Holds one table reservation whose DBField properties map to columns of Reservations. Fill loads
 * a row and marks the object clean. Save folds the Hour text into ReservationTime, fills a blank
 * name or phone from the guest's contact book, and writes the row and that book together.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Order
{
    /// <summary>
    /// A table booked for a party (table Reservations): when (ReservationTime, with the hour kept
    /// as "HH:mm" text), for how many, the deposit, and the guest's contact details.
    /// </summary>
    [Serializable]
    [XmlRoot("Reservations")]
    [DBTable("Reservations", new string[] { "ReservationID" }, "ReservationID")]
    public class ReservationEntry : CompanyBusinessObject
    {
        // Null until ContactInfo is first read, and again after Fill; Save writes contact details
        // only while it is set.
        private AddressBook _ContactInfo;

        public ReservationEntry()
        {
            MyType = CompanyObjectType.Reservation;
            Name = "";
            Phone = "";
            Comment = "";
            ReservationTime = DateTime.Now;
        }

        [DBField("ReservationID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int ReservationID { get; set; }

        [DBField("ClientID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int ClientID { get; set; }

        [DBField("Name", SqlDbType.VarChar, true)]
        public virtual string Name { get; set; }

        [DBField("Phone", SqlDbType.VarChar, true)]
        public virtual string Phone { get; set; }

        [DBField("PplCount", SqlDbType.Int, false)]
        public virtual int PplCount { get; set; }

        [DBField("Comment", SqlDbType.VarChar, true)]
        public virtual string Comment { get; set; }

        [DBField("Deposit", SqlDbType.Decimal, false)]
        public virtual decimal Deposit { get; set; }

        [DBField("ReservationTime", SqlDbType.DateTime, false)]
        public virtual DateTime ReservationTime { get; set; }

        [DBField("Hour", SqlDbType.VarChar, true)]
        public virtual string Hour { get; set; }

        [DBField("CompanyID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int CompanyID { get; set; }

        /// <summary>
        /// The guest's name and address.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual AddressBook ContactInfo
        {
            get { return _ContactInfo ?? (_ContactInfo = new AddressBook(ReservationID, ContactInfoType.ReservationClient, AddressType.General, CurrentConnection)); }
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            // Dropping the cached book makes the next ContactInfo read build one for the newly
            // filled ReservationID.
            _ContactInfo = null;
            MarkClean();
        }

        /// <summary>
        /// The time is the booked day at the Hour given; the guest's details are saved with it.
        /// </summary>
        public virtual int Save()
        {
            // Hour replaces the time of day: with Hour "19:30" and ReservationTime at 14:00, the
            // saved time is 19:30 on that same date. Text that TimeSpan cannot parse leaves
            // ReservationTime as it was.
            TimeSpan hour;
            if (!string.IsNullOrEmpty(Hour) && TimeSpan.TryParse(Hour, out hour))
                ReservationTime = ReservationTime.Date.Add(hour);
            if (CompanyID == 0) CompanyID = Services.CurrentCompanyID;
            // A blank name or phone is taken from the contact book only when the book has already
            // been loaded, so a ContactInfo that was never read adds nothing.
            if (string.IsNullOrEmpty(Name) && _ContactInfo != null) Name = (_ContactInfo.FullName ?? "").Trim();
            if (string.IsNullOrEmpty(Phone) && _ContactInfo != null) Phone = _ContactInfo.Phone;
            // The row and the contact details are saved on one connection, the row first, so the
            // book is saved under the row's ReservationID.
            OnConnection(null, dcon =>
            {
                base.Save(dcon);
                if (_ContactInfo != null) _ContactInfo.Save(ReservationID, ContactInfoType.ReservationClient, AddressType.General, dcon);
            });
            return 1;
        }

        public virtual void Delete()
        {
            Delete(null, "");
        }
    }
}
