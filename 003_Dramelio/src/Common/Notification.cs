#region Using Directives

using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using Dramelio.Data;

#endregion

namespace Dramelio.Common
{
	/// <summary>
	/// Represents a notification message
	/// </summary>
	[Serializable,System.Xml.Serialization.XmlRoot("Notifications")]
	[Dramelio.Data.Attributes.DBTable("Notifications",new string[]{"NotficationID"},"NotficationID","FillPricekey")]
    public class Notification : Dramelio.TORVARABase
    {
		// Holds the employee after the first read of Employee; it stays null until then.
		private Dramelio.Model.Employees.Employee _employee;
		private int _NotficationID;
		private bool _IsHtml;
		private int _EmployeeId;
		private int _TemplateId;
		private string _Subject;
		private string _SenderEmail;
		private ActionType _Action;
		private string _ObjectCode;
        #region Properties

        /// <summary>
        /// System generated number that is used to identify a notification message
        /// </summary>
        [Dramelio.Data.Attributes.DBField("NotficationID",SqlDbType.Int,false,false)]
		public virtual int NotficationID
        {
            get{return _NotficationID;}
            set{_NotficationID = value;}
        }
        /// <summary>
        /// Message type (plain/HTML)
        /// </summary>
        [Dramelio.Data.Attributes.DBField("IsHtml",SqlDbType.Bit,false,false)]
		public virtual bool IsHtml
        {
            get{return _IsHtml;}
            set{_IsHtml = value;}
        }
        /// <summary>
        /// Employee ID
        /// </summary>
        [Dramelio.Data.Attributes.DBField("EmployeeID",SqlDbType.Int,true)]
		public virtual int EmployeeID
        {
            get{return _EmployeeId;}
            set{_EmployeeId = value;}
        }
        /// <summary>
        /// Notification template ID
        /// </summary>
        [Dramelio.Data.Attributes.DBField("TemplateID",SqlDbType.Int,true)]
		public virtual int TemplateID
        {
            get{return _TemplateId;}
            set{_TemplateId = value;}
        }
        /// <summary>
        /// See the Dramelio.Model.Employees.Employee
        /// </summary>
		public virtual Dramelio.Model.Employees.Employee Employee {
			get {
				// Fetched only on the first read, from the EmployeeID at that moment, and then
				// cached. Changing EmployeeID later does not refresh the cached employee.
				_employee = _employee ?? new Dramelio.Model.Employees.Employee(EmployeeID,true);
				return _employee;
			}
			// Derived types can replace the cached employee here. Setting it to null makes the
			// next read fetch it again.
			protected set {
				_employee = value;
			}
		}
        /// <summary>
        /// Message subject
        /// </summary>
        [Dramelio.Data.Attributes.DBField("Subject",SqlDbType.Int,false,false)]
		public virtual string Subject
        {
            get{return _Subject;}
            set{_Subject = value;}
        }
        /// <summary>
        /// Sender's email
        /// </summary>
        [Dramelio.Data.Attributes.DBField("SenderEmail",SqlDbType.Int,false,false)]
		public virtual string SenderEmail
        {
            get{return _SenderEmail;}
            set{_SenderEmail = value;}
        }
        /// <summary>
        /// See the Dramelio.ActionType
        /// </summary>
        [Dramelio.Data.Attributes.DBField("Action",SqlDbType.Int,false,false)]
		public virtual ActionType Action
        {
            get{return _Action;}
            set{_Action = value;}
        }
        /// <summary>
        /// Object Code
        /// </summary>
        [Dramelio.Data.Attributes.DBField("ObjectCode",SqlDbType.Int,false,false)]
		public virtual string ObjectCode
        {
            get{return _ObjectCode;}
            set{_ObjectCode = value;}
        }
        #endregion

        #region Constructors

        /// <summary>
		/// Constructor
		/// </summary>
		public Notification():this(0)
		{
		}
        /// <summary>
        /// Constructor
        /// </summary>
        public Notification(int notficationID)
        {
            // Set before any load, so an instance that is never loaded still has an empty
            // ObjectCode rather than null.
            ObjectCode = ""; // default value
            // A zero or negative number skips the database, and all other fields keep their type
            // defaults.
            if (notficationID > 0)
                Load(notficationID);
        }
        #endregion

        #region Methods
		/// <summary>
		/// Load a Notification instance from the passed in Notification ID.
		/// </summary>
		/// <param name="NotificationID">Notification ID</param>
		/// <returns>Returns true if the passed ID is 0; otherwise the result of loading the Notification from the database.</returns>
		public virtual bool Load(int NotificationID)
		{
			// When the passed number is 0, this returns true without querying.
			// Otherwise the passed number is turned into a filter text and handed to the string
			// overload.
			return ((NotificationID == default(Int32)) ? true : Load(" notficationID=" + NotificationID));
		}
        #endregion

        #region Protected Methods

        /// <summary>
        /// Fills the current Notification instance with values from a DataReader object.
        /// </summary>
        /// <param name="reader">A valid DataReader object.</param>
        /// <param name="CloseReader">True to close the reader.</param>
        protected internal virtual void FillReader(IDataReader reader, bool CloseReader)
        {
            // Copies the reader's current row into this instance; CloseReader decides whether the
            // reader is closed afterwards.
            this.Fill(reader, CloseReader);
        }
        #endregion
    }
}
